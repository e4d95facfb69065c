using System.Collections.Generic;

namespace DMPLibrary.ServicesDMP
{
    /// <summary>
    /// The patient, practitioner and document fields that the document builders
    /// (XDSDocumentBaseService) and the program use.
    /// </summary>
    public partial class BaseService
    {
        /// <summary>
        /// What a CDA document is built for; some templates differ with it.
        /// </summary>
        public enum butCDA
        {
            standard,
            pourSynthese,
            pourIPS,
            pourTROD,
            pourVaccin
        }

        public butCDA _butCDA = butCDA.standard;

        /// <summary>
        /// Numbering of the references between the narrative text and the entries of a structured
        /// document; restarts at 1 for every document.
        /// </summary>
        public int indexReferenceText = 1;

        // OIDs of the national health identifiers: NIR (social security number) and NIA
        // (temporary number), in production.
        public static string oidNIR_Prod = "1.2.250.1.213.1.4.8";
        public static string oidNIA_Prod = "1.2.250.1.213.1.4.9";
        public static string oidNIR = oidNIR_Prod;

        /// <summary>
        /// Root of the patient's INS when it is not a NIR (a NIA); empty for the default.
        /// </summary>
        public static string _oidNIRPatient = "";

        // Patient's address and contacts
        public static string numeroRue = "";
        public static string rue = "";
        public static string codePostal = "";
        public static string ville = "";
        public List<string> telsPatient = new List<string>();

        // Patient's birth place
        public string villeNaissance = "";
        public string codePostalNaissance = "";
        public string codeLieuDeNaissance = "";

        /// <summary>
        /// Former INS of the patient, sent along with the current one when the identity changed.
        /// </summary>
        public string patientInsOld = "";

        // Practitioner who performed the act, when the user is not that practitioner (a secretary)
        public static string ident_medecin_effectuant_acte = "";
        public string nom_medecin_effectuant_acte = "";
        public string prenom_medecin_effectuant_acte = "";
        public string adresseMedecin = "";
        public string telMedecin = "";

        /// <summary>
        /// Version of the document; 0 for none (the header then has no versionNumber).
        /// </summary>
        public int numeroVersion = 0;

        /// <summary>
        /// XDS format code to use instead of the one from the file's extension; empty for none.
        /// </summary>
        public string xdsTypeDocumentForce = "";
    }
}
