using System;

namespace DMPLibrary.Tools
{
    /// <summary>
    /// A random (version 4) UUID, as the message identifiers of the HL7 v3 messages use it.
    /// </summary>
    public class UUID
    {
        private readonly Guid valeur;

        private UUID(Guid valeur)
        {
            this.valeur = valeur;
        }

        public static UUID randomUUID()
        {
            return new UUID(Guid.NewGuid());
        }

        /// <summary>
        /// The usual lower-case 8-4-4-4-12 text form.
        /// </summary>
        public string getValue()
        {
            return valeur.ToString();
        }
    }
}
