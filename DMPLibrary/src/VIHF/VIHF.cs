/*
 * Models the identity and authorisation token as plain public fields, and turns it into a SAML 2.0
 * assertion element on request. PurposeOfUse maps its enum value to the code that is sent. Role
 * carries one coded value. VIHF collects the string fields and a list of roles, then getAssertion
 * builds a new Assertion in the caller's XmlDocument. The assertion holds an Issuer, a Subject, a
 * one-hour validity window, an authentication statement and an attribute statement, and leaves out
 * attributes whose values are empty. The caller must append the returned element itself, and each
 * call gets a fresh ID and timestamp.
 */
using System;
using System.Collections.Generic;
using System.Xml;

namespace DMPLibrary.VIHF
{
    /// <summary>
    /// Reason given for an access to the patient's record: normal access, emergency access
    /// ("bris de glace"), or none to send.
    /// </summary>
    public enum tPurposeOfUse
    {
        /// <summary>
        /// NON_DEFINI and DEFAULT_VALUE_SANSOBJET both reach the default branch of
        /// PurposeOfUse.code, so they produce an empty code, and getAssertion then leaves out the
        /// purpose-of-use attribute.
        /// </summary>
        NON_DEFINI,
        Normal,
        BrizDeGlace,
        DEFAULT_VALUE_SANSOBJET
    }

    /// <summary>
    /// A coded value (code, display name, code system) read from a value-set table: a role,
    /// a document type, a speciality...
    /// </summary>
    public class Role
    {
        public string code;
        public string displayName;
        public string codeSystem;

        /// <summary>
        /// Leaves all three fields null until the caller sets them.
        /// </summary>
        public Role()
        {
        }

        public Role(string code, string displayName, string codeSystem)
        {
            this.code = code;
            this.displayName = displayName;
            this.codeSystem = codeSystem;
        }
    }

    /// <summary>
    /// The purpose of use sent in the token, as its code in the DMP's code system.
    /// </summary>
    public class PurposeOfUse
    {
        public tPurposeOfUse valeur;

        public PurposeOfUse(tPurposeOfUse valeur)
        {
            this.valeur = valeur;
        }

        /// <summary>
        /// Code sent for this purpose; empty when nothing is to be sent.
        /// </summary>
        public string code
        {
            get
            {
                // Only Normal and BrizDeGlace have a code; any other value, including one cast
                // from an undefined integer, gives an empty string rather than an exception.
                switch (valeur)
                {
                    case tPurposeOfUse.Normal:
                        return "normal";
                    case tPurposeOfUse.BrizDeGlace:
                        return "BRIS_DE_GLACE";
                    default:
                        return "";
                }
            }
        }
    }

    /// <summary>
    /// The identity and authorisation token (VIHF) sent in the security header of every DMP call:
    /// a SAML 2.0 assertion naming the user, their structure, roles, the software and the patient
    /// resource accessed.
    /// </summary>
    public class VIHF
    {
        public const string samlUri = "urn:oasis:names:tc:SAML:2.0:assertion";

        public string Identite_Utilisateur = "";
        public string NameId = "";
        public string Secteur_Activite = "";
        public string Identifiant_Structure = "";
        public string Issuer = "";
        public string LPS_Version = "";
        public string LPS_ID = "";
        public string LPS_ID_HOMOLOGATION_DMP = "";
        public string LPS_Nom = "";
        /// <summary>
        /// Starts as NON_DEFINI, so no purpose of use is sent unless the caller replaces this
        /// object.
        /// </summary>
        public PurposeOfUse purposeOfuse = new PurposeOfUse(tPurposeOfUse.NON_DEFINI);
        public string modeAccesRaison = "";
        public string Ressource_Id = "";
        public string Ressource_URN = "";
        /// <summary>
        /// These two defaults are always sent unless cleared; setting either to empty or null drops
        /// its attribute, because ajouterAttribut skips empty values.
        /// </summary>
        public string VIHF_Version = "3.0";
        public string Authentification_Mode = "INDIRECTE_RENFORCEE";

        /// <summary>
        /// Kept in insertion order, with no duplicate check; getAssertion writes each entry as one
        /// AttributeValue under a single role Attribute.
        /// </summary>
        private List<Role> roles = new List<Role>();

        public void addRole(Role r)
        {
            roles.Add(r);
        }

        /// <summary>
        /// ToArray returns a new array, so changing the array does not change the token's list,
        /// though the Role objects are shared.
        /// </summary>
        public Role[] getRoles()
        {
            return roles.ToArray();
        }

        /// <summary>
        /// Builds the assertion in the given document (not appended to it).
        /// </summary>
        public XmlElement getAssertion(XmlDocument doc)
        {
            // One instant drives IssueInstant, the window and AuthnInstant so they agree; for
            // example, 10:00:00.000 UTC gives NotBefore 09:59:00.000 and NotOnOrAfter
            // 11:00:00.000.
            DateTime now = DateTime.UtcNow;
            XmlElement assertion = doc.CreateElement("saml2", "Assertion", samlUri);
            // An XML ID must be a name, which cannot start with a digit as a GUID may, so the
            // underscore prefix keeps it valid.
            assertion.SetAttribute("ID", "_" + Guid.NewGuid().ToString());
            // The trailing Z is written literally, which is correct only because now comes from
            // UtcNow.
            assertion.SetAttribute("IssueInstant", now.ToString("yyyy-MM-ddTHH:mm:ss.fffZ"));
            assertion.SetAttribute("Version", "2.0");

            // Unlike the attributes, Issuer and NameID are written even when their text is empty.
            XmlElement issuer = doc.CreateElement("saml2", "Issuer", samlUri);
            issuer.SetAttribute("Format", "urn:oasis:names:tc:SAML:1.1:nameid-format:X509SubjectName");
            issuer.InnerText = Issuer;
            assertion.AppendChild(issuer);

            XmlElement subject = doc.CreateElement("saml2", "Subject", samlUri);
            XmlElement nameId = doc.CreateElement("saml2", "NameID", samlUri);
            nameId.SetAttribute("Format", "urn:oasis:names:tc:SAML:1.1:nameid-format:unspecified");
            nameId.InnerText = NameId;
            subject.AppendChild(nameId);
            assertion.AppendChild(subject);

            XmlElement conditions = doc.CreateElement("saml2", "Conditions", samlUri);
            conditions.SetAttribute("NotBefore", now.AddMinutes(-1).ToString("yyyy-MM-ddTHH:mm:ss.fffZ"));
            conditions.SetAttribute("NotOnOrAfter", now.AddHours(1).ToString("yyyy-MM-ddTHH:mm:ss.fffZ"));
            assertion.AppendChild(conditions);

            XmlElement authn = doc.CreateElement("saml2", "AuthnStatement", samlUri);
            authn.SetAttribute("AuthnInstant", now.ToString("yyyy-MM-ddTHH:mm:ss.fffZ"));
            XmlElement authnContext = doc.CreateElement("saml2", "AuthnContext", samlUri);
            XmlElement classRef = doc.CreateElement("saml2", "AuthnContextClassRef", samlUri);
            classRef.InnerText = "urn:oasis:names:tc:SAML:2.0:ac:classes:TLSClient";
            authnContext.AppendChild(classRef);
            authn.AppendChild(authnContext);
            assertion.AppendChild(authn);

            XmlElement attributes = doc.CreateElement("saml2", "AttributeStatement", samlUri);
            ajouterAttribut(doc, attributes, "Identifiant_Structure", Identifiant_Structure);
            ajouterAttribut(doc, attributes, "Secteur_Activite", Secteur_Activite);
            ajouterAttribut(doc, attributes, "urn:oasis:names:tc:xspa:1.0:subject:subject-id", Identite_Utilisateur);
            // The role attribute is written only when at least one role was added; without roles
            // it is absent rather than empty.
            if (roles.Count > 0)
            {
                XmlElement attr = creerAttribut(doc, "urn:oasis:names:tc:xacml:2.0:subject:role");
                foreach (Role r in roles)
                {
                    XmlElement value = doc.CreateElement("saml2", "AttributeValue", samlUri);
                    // This overload creates the element in the HL7 v3 namespace with no prefix, so
                    // it sits unprefixed inside the saml2 AttributeValue.
                    XmlElement role = doc.CreateElement("Role", "urn:hl7-org:v3");
                    role.SetAttribute("code", r.code);
                    role.SetAttribute("codeSystem", r.codeSystem);
                    role.SetAttribute("displayName", r.displayName);
                    value.AppendChild(role);
                    attr.AppendChild(value);
                }
                attributes.AppendChild(attr);
            }
            // Both checks are needed: the field is public and can be set to null, and an empty
            // code means nothing is to be sent.
            if (purposeOfuse != null && purposeOfuse.code.Length > 0)
            {
                XmlElement attr = creerAttribut(doc, "urn:oasis:names:tc:xspa:1.0:subject:purposeofuse");
                XmlElement value = doc.CreateElement("saml2", "AttributeValue", samlUri);
                XmlElement pou = doc.CreateElement("PurposeOfUse", "urn:hl7-org:v3");
                pou.SetAttribute("code", purposeOfuse.code);
                pou.SetAttribute("codeSystem", "1.2.250.1.213.1.1.4.248");
                value.AppendChild(pou);
                attr.AppendChild(value);
                attributes.AppendChild(attr);
            }
            // The order of these calls fixes the order of the attributes in the statement.
            ajouterAttribut(doc, attributes, "Mode_Acces_Raison", modeAccesRaison);
            ajouterAttribut(doc, attributes, "VIHF_Version", VIHF_Version);
            ajouterAttribut(doc, attributes, "Authentification_Mode", Authentification_Mode);
            ajouterAttribut(doc, attributes, "Ressource_URN", Ressource_URN);
            ajouterAttribut(doc, attributes, "urn:oasis:names:tc:xacml:2.0:resource:resource-id", Ressource_Id);
            ajouterAttribut(doc, attributes, "LPS_Nom", LPS_Nom);
            ajouterAttribut(doc, attributes, "LPS_Version", LPS_Version);
            ajouterAttribut(doc, attributes, "LPS_ID", LPS_ID);
            ajouterAttribut(doc, attributes, "LPS_ID_HOMOLOGATION_DMP", LPS_ID_HOMOLOGATION_DMP);
            assertion.AppendChild(attributes);
            return assertion;
        }

        /// <summary>
        /// Sets only the Name; callers add the AttributeValue children and append the result
        /// themselves.
        /// </summary>
        private static XmlElement creerAttribut(XmlDocument doc, string name)
        {
            XmlElement attr = doc.CreateElement("saml2", "Attribute", samlUri);
            attr.SetAttribute("Name", name);
            return attr;
        }

        /// <summary>
        /// Empty values are not sent.
        /// </summary>
        private static void ajouterAttribut(XmlDocument doc, XmlElement parent, string name, string valeur)
        {
            // Both null and "" are skipped, so such an attribute is absent from the token rather
            // than sent empty.
            if (string.IsNullOrEmpty(valeur))
                return;
            XmlElement attr = creerAttribut(doc, name);
            XmlElement value = doc.CreateElement("saml2", "AttributeValue", samlUri);
            value.InnerText = valeur;
            attr.AppendChild(value);
            parent.AppendChild(attr);
        }
    }
}
