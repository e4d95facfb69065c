/*
 * Holds the state shared by DMP service calls: the professional's card certificates and the
 * identity read from them, patient and document data, and fixed software identifiers. Callers
 * first fill the fields, either through loadCertificates, which picks certificates from the
 * Windows store or from fixed PKCS#12 files and then parses the signature certificate into the
 * professional's identity, or through Load_XML, which reads a request file next to the program.
 * getVIHF then builds an identity header from those fields and resolves role codes with
 * creerRoleDeTableEtCode from code tables on disk. getPatientXDSId and getSourcePatientXDSId
 * format patient identifiers in the HL7 CX layout used by XDS.
 */
using System;
using System.Text;
using System.IO;
using System.Windows.Forms;
using System.Xml;
using System.Security.Cryptography.X509Certificates;
using Microsoft.Web.Services3;
using DMPLibrary.VIHF;
using System.Diagnostics;

namespace DMPLibrary.ServicesDMP
{
    public partial class BaseService
    {
        /// <summary>
        /// Filled by Load_XML from a comma-separated visibiliteDocument element. Each item is kept
        /// untrimmed, so "a, b" gives "a" and " b".
        /// </summary>
        public string[] visibiliteDocument;
        public string instanceLogiciel;

        /// <summary>
        /// Static, so one value is shared by every instance.
        /// </summary>
        static public string hl7Uri = "urn:hl7-org:v3";
        /// <summary>
        /// Static root used by getPatientXDSId as the assigning authority of the patient INS.
        /// </summary>
        static public string oidINSC_Prod = "1.2.250.1.213.1.4.2";
        public string oidINSC_Test = "1.2.250.1.213.1.4.6";

        public static string oidOrganisation = "1.2.250.1.71.4.2.2";
        public string oidGestionDePersonnes = "1.2.250.1.71.4.2.1";

        /// <summary>
        /// Set by loadCertificates, either from the Windows store or from a PKCS#12 file, and stays
        /// null until then.
        /// </summary>
        public X509Certificate2 authCertificate = null;
        /// <summary>
        /// Set together with authCertificate. In the store path it must come from the same issuer
        /// as the authentication certificate and carry the NonRepudiation key usage.
        /// </summary>
        public X509Certificate2 signatureCertificate = null;

        /// <summary>
        /// Copied into the VIHF as its purpose of use by getVIHF.
        /// </summary>
        public VIHF.tPurposeOfUse purposeOfUseDMP = VIHF.tPurposeOfUse.Normal;
        public string modeAccesRaison = "";
        /// <summary>
        /// Patient INS, taken from the insPatient element by Load_XML. It is the first component of
        /// both forms returned by getPatientXDSId.
        /// </summary>
        public string patientIns = "";
        /// <summary>
        /// Defaults to "F" until Load_XML reads a sexe element.
        /// </summary>
        public string sexePatient = "F";

        /// <summary>
        /// Default structure identifier. chargerInformationsMedecinDeCertificat replaces it with a
        /// numeric certificate OU, and Load_XML replaces it with an identifiant_structure element.
        /// </summary>
        public string identifiant_structure = "499900053986009";
        /// <summary>
        /// Looked up in the healthcare facility type table by getVIHF when useCPS is true.
        /// </summary>
        public string secteurActiviteRPPS = "SA07";
        /// <summary>
        /// Replaced from a certificate extension by chargerInformationsMedecinDeCertificat, or from
        /// XML. getVIHF uses it as the first role code.
        /// </summary>
        public string profession = "10";
        /// <summary>
        /// Replaced from a certificate extension or from XML, and used by getVIHF as the second
        /// role code.
        /// </summary>
        public string savoirFaireRPPS = "SM26";
        public string nomStructure = "";
        /// <summary>
        /// Set to true by Load_XML when id_National starts with "99". It is never reset to false
        /// here.
        /// </summary>
        public bool carteDeTest = false;
        public string titreDocument = "";
        public string commentaireDocument = "";
        public string classeDocument = "";
        public string codeTypeDocument = "";
        public string codeMaladieCIM10 = "";
        public string libelleMaladieCIM10 = "";
        public string industryClassCode = "";
        public string typeActivite = "";

        //Attribut servant pour des tests 

        public string documentPath = "";
        /// <summary>
        /// Read from the session section of the request file by Load_XML.
        /// </summary>
        private bool forcerAppelDuService = false;

        //Variables propres au XML
        public bool useCPS = true;
        /// <summary>
        /// Parsed from the useVitale element with Convert.ToBoolean, so only "true" or "false", in
        /// any letter case, are accepted.
        /// </summary>
        private bool useVitale = false;
        private bool directCall = false;
        private string nature = null;
        private string numserie = null;
        /// <summary>
        /// Static, so loading a request file in any instance overwrites the value seen by all
        /// instances.
        /// </summary>
        public static string NIR_Assure = null;
        private string cle_NIR_Assure = null;
        /// <summary>
        /// Starts as an empty string, not null. Load_XML matches date_Certification_NIR twice in
        /// the same loop, so either match yields the same text.
        /// </summary>
        private string date_Certification_NIR = "";
        private string code_Regime = null;
        private string code_Caisse = null;
        private string code_Centre = null;
        public string nom_Usuel = null;
        public string nom_Famille = null;
        public string prenom_Beneficiaire = null;
        private string NIR_Beneficiaire = null;
        private string cle_NIR_Beneficiaire = null;
        /// <summary>
        /// Static like NIR_Assure: the last Load_XML in any instance sets it for every instance.
        /// </summary>
        public static string date_Naissance = null;
        private string rang = null;
        public string nom_Patronymique_medecin = null;
        public string prenom_Usuel_medecin = null;
        private string identifiant_Type = null;
        public string code_specialite = null;
        private string cle_Identifiant_Type = null;
        private string type_Carte = null;
        /// <summary>
        /// Single character taken from the front of the certificate CN, or the XML
        /// type_Id_National. getVIHF prefixes id_National with it to build NameId.
        /// </summary>
        public string type_Id_National = null;
        /// <summary>
        /// The rest of the certificate CN after its first character, or the XML id_National.
        /// </summary>
        public string id_National = null;
        public string cle_Id_National = null;

        /* Informations sur le certificat client utilisé */
        public string certificateSubject = "";
        /// <summary>
        /// Set by chargerInformationsMedecinDeCertificat from type_Id_National. It stays true by
        /// default when only Load_XML has run.
        /// </summary>
        public bool estMedecin = true;

        /* Informations concernant l'instance du LPS */
        public string lps_nom = "IXRANIX";
        /// <summary>
        /// Static identifier of the software instance, used as the assigning authority in
        /// getSourcePatientXDSId and as LPS_ID in the VIHF.
        /// </summary>
        public static string lps_oid = "2.25.118470043871845314596508442091215766811.1.1.1";
        public string lps_version = "8.04";
        /// <summary>
        /// Sent to the DMP as LPS_ID_HOMOLOGATION_DMP in the VIHF.
        /// </summary>
        public string lps_homologation = "<LPS_HOMOLOGATION_ID>";

        /// <summary>
        /// Local patient number that getSourcePatientXDSId places after the instance prefix.
        /// </summary>
        public string patient_id = "0456789999";//id du patient
        public string documentOid = "5379.1.10.3"; //oid du reseau de sante cf cr2014
        public string ancienneInstanceDocumentId = "";
        public string instanceDocumentId = "311217235959";

        /* Charge les certificats CPS ou les certificats par défaut en
         * fonction de la variable useCPS */
        public void loadCertificates(bool useCPS)
        {
            // Both branches end by parsing the signature certificate, so either branch must leave
            // signatureCertificate set.
            if (useCPS)
            {
                // Store lookup; loadPkcs11Certificates throws when no suitable pair is found or
                // when a certificate has expired.
                Program.ts.TraceEvent(TraceEventType.Information, 0, "Selection des certificats Pkcs11.");
                loadPkcs11Certificates();
            }
            else
            {
                Program.ts.TraceEvent(TraceEventType.Information, 0, "Selection des certificats Pkcs12.");

                // Fixed files and password. The constructor fails if a file is missing or the
                // password does not match, and in that case neither certificate field changes.
                authCertificate = new X509Certificate2("C:/certificats/authentification.p12", "<P12_PASSWORD>");
                signatureCertificate = new X509Certificate2("C:/certificats/signature.p12", "<P12_PASSWORD>");

            }

            // The professional's identity, profession and skill codes are read from the signature
            // certificate, not from the authentication certificate.
            chargerInformationsMedecinDeCertificat(signatureCertificate);
            // The MSSanté sending (SMTPUtil) presents the card's authentication certificate from here.
            AuthentificationUtil.AuthentificationUtil_instance.authCertificate = authCertificate;
        }

        /// <summary>
        /// Builds the patient INS as an HL7 CX value. For example, patientIns "123" gives
        /// "123^^^&amp;1.2.250.1.213.1.4.2&amp;ISO^INS-C^^", and the short form ends at "INS-C".
        /// getVIHF uses the short form as Ressource_Id.
        /// </summary>
        public string getPatientXDSId(bool shortVersion = false)
        {
            string o = patientIns + "^^^&" + oidINSC_Prod + "&ISO^INS-C";
            if (!shortVersion)
            {
                // Appends two empty trailing CX components for callers that want the long form.
                o += "^^";
            }
            return o;
        }

        /// <summary>
        /// Builds the local patient identifier as a CX value. For example, instanceLogiciel "X" and
        /// the default patient_id give "X.2.0456789999^^^&amp;" followed by lps_oid and
        /// "&amp;ISO^PI".
        /// </summary>
        public string getSourcePatientXDSId()
        {
            return instanceLogiciel + ".2." + patient_id + "^^^&" + lps_oid + "&ISO^PI";
        }


        /* Charge les certificats des cartes CPS à partir de X509Store */
        public void loadPkcs11Certificates()
        {
            // The current user's personal store, where the card's certificates are expected.
            X509Store store = new X509Store(StoreName.My, StoreLocation.CurrentUser);
            store.Open(OpenFlags.ReadWrite);

            bool hasClientAuthentication = false, hasSmartCardLogon = false;
            string authCertificatesIssuer = null;
            // typeCertificat resets both flags for each certificate, so a match means that one
            // certificate has both usages. When several certificates match, the last one in store
            // order wins.
            foreach (X509Certificate2 certif in store.Certificates)
            {

                typeCertificat(certif, ref hasClientAuthentication, ref hasSmartCardLogon);


                if (hasSmartCardLogon && hasClientAuthentication)
                {
                    authCertificate = certif;
                    authCertificatesIssuer = certif.Issuer;
                }
            }
            // Second pass: a signature certificate is accepted only if its issuer equals that of
            // the chosen authentication certificate. When no authentication certificate was found,
            // the issuer stays null and nothing matches.
            foreach (X509Certificate2 certif in store.Certificates)
            {
                if (certif.Issuer.Equals(authCertificatesIssuer))
                {
                    foreach (X509Extension extension in certif.Extensions)
                    {

                        if (extension is X509KeyUsageExtension)
                        {
                            X509KeyUsageFlags flags = ((X509KeyUsageExtension)extension).KeyUsages;

                            // Any certificate from that issuer with NonRepudiation qualifies, and
                            // the last one found overwrites earlier ones.
                            if ((flags & X509KeyUsageFlags.NonRepudiation) == X509KeyUsageFlags.NonRepudiation)
                                signatureCertificate = certif;
                        }
                    }
                }
            }


            // Both certificates are required; a missing one is reported as a card that is not
            // inserted.
            if (authCertificate == null || signatureCertificate == null)
                throw new Exception("Impossible de charger les certificats de la carte CPS, Votre Carte CPS est-elle bien insérée dans le lecteur ?");


            // Expiry is checked against local time, so a certificate whose NotAfter has already
            // passed is rejected with its end date in dd/MM/yyyy.
            if (authCertificate.NotAfter < DateTime.Now)
            {
                throw new Exception("Votre carte CPS est expirée depuis le " + authCertificate.NotAfter.ToString("dd/MM/yyyy"));
            }
            if (signatureCertificate.NotAfter < DateTime.Now)
            {
                throw new Exception("Votre carte CPS est expirée depuis le " + signatureCertificate.NotAfter.ToString("dd/MM/yyyy"));
            }
        }
        /// <summary>
        /// Reports through the ref flags whether one certificate lists both the client
        /// authentication and the smart card logon enhanced key usages. Both flags are cleared
        /// first, so values from an earlier certificate never carry over.
        /// </summary>
        private void typeCertificat(X509Certificate2 certif, ref bool hasClientAuthentication, ref bool hasSmartCardLogon)
        {
            string szOID_PKIX_KP_CLIENT_AUTH = "1.3.6.1.5.5.7.3.2";
            string szOID_KP_SMARTCARD_LOGON = "1.3.6.1.4.1.311.20.2.2";
            hasClientAuthentication = false;
            hasSmartCardLogon = false;
            foreach (X509Extension extension in certif.Extensions)
            {
                X509EnhancedKeyUsageExtension ext = extension as X509EnhancedKeyUsageExtension;
                if (ext != null)
                {
                    foreach (System.Security.Cryptography.Oid oid in ext.EnhancedKeyUsages)
                    {
                        if (oid.Value == szOID_PKIX_KP_CLIENT_AUTH)
                        {
                            hasClientAuthentication = true;
                        }
                        if (oid.Value == szOID_KP_SMARTCARD_LOGON)
                        {
                            hasSmartCardLogon = true;
                        }
                    }
                }
            }
        }


        //Charge les info de X509Certificate2 particulière du certificat CPS
        public void chargerInformationsMedecinDeCertificat(X509Certificate2 certificate)
        {
            // Kept in full because getVIHF derives the VIHF Issuer from it.
            certificateSubject = certificate.Subject;
            // Splitting on both ',' and '+' also separates the parts of multi-valued relative
            // names.
            string[] split = certificate.Subject.Split(new char[] { ',', '+' });


            Program.ts.TraceEvent(TraceEventType.Verbose, 0, "Certificat client utilisé : " + certificate.ToString());
            for (short i = 0; i < certificate.Extensions.Count; i++)
            {
                X509Extension extension = certificate.Extensions[i];
                // The profession is the decimal text of the byte at RawData[2]. For example, a
                // byte of 10 gives "10".
                if (extension.Oid.Value == "1.2.250.1.71.1.2.7")
                {
                    this.profession = "";
                    short a = (short)extension.RawData[2];
                    this.profession += a.ToString();
                }
                else if (extension.Oid.Value == "1.2.250.1.71.4.2.5")
                {
                    // RawData[3] holds the length of the code, and that many bytes from offset 4
                    // are read as characters. For example, a length of 4 followed by the bytes of
                    // "SM26" gives "SM26".
                    this.savoirFaireRPPS = "";
                    short numberOf = (short)extension.RawData[3];
                    for (short j = 0; j < numberOf; j++)
                    {
                        char a = (char)extension.RawData[j + 4];
                        this.savoirFaireRPPS += a.ToString();
                    }
                }
            }


            //infomation personnelle médecin
            string CN = "";
            string SNomPatro = "";
            string GPrenomUsu = "";
            string OU = "";
            string T = "";
            // Each part is trimmed and split on '='. Only the text between the first and second
            // '=' is kept, so a value that contains '=' is cut there, and a later duplicate key
            // overwrites an earlier one.
            foreach (string split_line in split)
            {
                if (split_line.Trim().StartsWith("CN="))
                    CN = split_line.Trim().Split(new char[] { '=' })[1];

                if (split_line.Trim().StartsWith("SN="))
                    SNomPatro = split_line.Trim().Split(new char[] { '=' })[1];

                if (split_line.Trim().StartsWith("G="))
                    GPrenomUsu = split_line.Trim().Split(new char[] { '=' })[1];

                if (split_line.Trim().StartsWith("OU="))
                    OU = split_line.Trim().Split(new char[] { '=' })[1];

                if (split_line.Trim().StartsWith("T="))
                    T = split_line.Trim().Split(new char[] { '=' })[1];
            }

            //identitifiant Structure = OU
            int iResult;
            // The OU replaces the structure identifier only when int.TryParse accepts it, that is
            // an all-digit value within the Int32 range. Otherwise the current value stays.
            if (OU.Length > 0 && int.TryParse(OU, out iResult))
            {
                identifiant_structure = OU;
            }

            this.nom_Patronymique_medecin = SNomPatro;
            this.prenom_Usuel_medecin = GPrenomUsu;

            // The CN is expected to start with a one-character identifier type. For example, CN
            // "810001234567" gives type "8" and id "10001234567". An empty CN makes Substring
            // throw.
            this.type_Id_National = CN.Substring(0, 1);
            // Only the types 0, 8, 2 and 9 mark the holder as a physician; every other type leaves
            // estMedecin false.
            estMedecin = false;
            if (type_Id_National == "0" || type_Id_National == "8")
            {
                estMedecin = true;
            }
            if (type_Id_National == "2" || type_Id_National == "9")
            {
                estMedecin = true;
            }
            this.id_National = CN.Substring(1, CN.Length - 1);

        }

        /// <summary>
        /// Reads the fields filled earlier by loadCertificates or Load_XML, so one of them must run
        /// first. The result carries the user identity, the structure, the software identifiers,
        /// the access purpose, the patient resource and the roles.
        /// </summary>
        public VIHF.VIHF getVIHF()
        {
            Program.ts.TraceEvent(TraceEventType.Information, 0, "Création du VIHF");


            VIHF.VIHF vihf = new VIHF.VIHF();
            if (useCPS)
            {
                // With a card, the user identity and the activity sector come from the certificate
                // data. The sector is sent as code^codeSystem after a lookup in the facility type
                // table.
                vihf.Identite_Utilisateur = prenom_Usuel_medecin + " " + nom_Patronymique_medecin;
                vihf.NameId = type_Id_National + id_National;
                VIHF.Role r2 = creerRoleDeTableEtCode("JDV_J61-HealthcareFacilityTypeCode-DMP.jv", this.secteurActiviteRPPS);
                vihf.Secteur_Activite = r2.code + "^" + r2.codeSystem;
            }
            else
            {
                // Without a card, a fixed user name and a fixed sector are sent, while NameId
                // still comes from whatever type_Id_National and id_National hold.
                vihf.Identite_Utilisateur = "JEAN DUPONT";
                vihf.NameId = type_Id_National + id_National;
                vihf.Secteur_Activite = "SA05^1.2.250.1.71.4.2.4";
            }


            vihf.Identifiant_Structure = identifiant_structure;
            // The certificate subject is rewritten so that "G=" becomes "GN=" and "S=" becomes
            // "ST=". Doing the G replacement first keeps the new "GN=" from being touched by the
            // second replacement.
            vihf.Issuer = certificateSubject.Replace("G=", "GN=");
            vihf.Issuer = vihf.Issuer.Replace("S=", "ST=");
            Program.ts.TraceEvent(TraceEventType.Verbose, 0, "Issuer du VIHF fourni au SI DMP : " + vihf.Issuer);
            vihf.LPS_Version = lps_version;
            vihf.LPS_ID = lps_oid;
            vihf.LPS_ID_HOMOLOGATION_DMP = lps_homologation;
            vihf.LPS_Nom = lps_nom;
            vihf.purposeOfuse = new VIHF.PurposeOfUse(purposeOfUseDMP);
            vihf.modeAccesRaison = modeAccesRaison;
            // The short INS form is used, without the trailing "^^".
            vihf.Ressource_Id = getPatientXDSId(true);
            vihf.Ressource_URN = "urn:dmp";


            // A certificate surname of exactly "EMPLOYE" yields a single secretariat role. Any
            // other surname yields two roles, the profession code and then the skill code, both
            // from the subject role table.
            if (nom_Patronymique_medecin == "EMPLOYE")
            {
                VIHF.Role r = creerRoleDeTableEtCode("JDV_J65-SubjectRole-DMP.jv", "SECRETARIAT_MEDICAL");
                vihf.addRole(r);
            }
            else
            {
                VIHF.Role r1 = creerRoleDeTableEtCode("JDV_J65-SubjectRole-DMP.jv", profession);
                VIHF.Role r2 = creerRoleDeTableEtCode("JDV_J65-SubjectRole-DMP.jv", this.savoirFaireRPPS);

                vihf.addRole(r1);
                vihf.addRole(r2);

            }

            return vihf;
        }

        /// <summary>
        /// Resolves a code to a Role with its display name and code system. An .xml table is
        /// handled by Tools.Tables; any other table is read as text, one entry per line in the form
        /// displayName;code;codeSystem. If no line matches, the Role carries the code with an empty
        /// display name and code system.
        /// </summary>
        public static VIHF.Role creerRoleDeTableEtCode(string table, string code)
        {
            // Value sets in .xml files (Sharing Value Sets layout) are read by Tools.Tables.
            if (table.EndsWith(".xml"))
                return Tools.Tables.getRole(table, code);
            // Tables are read from the "tables" folder next to the program (as Tools.Tables reads
            // the .xml ones). A missing file throws.
            FileStream fs = File.Open(Tools.Tables.cheminTable(table), FileMode.Open, FileAccess.Read);

            // The whole file is read into memory before it is decoded, so the encoding can be
            // chosen from its first bytes.
            byte[] bs = BaseService.getBytesFromStream(fs);
            fs.Close();
            string lignesTables;


            // A UTF-8 byte order mark selects UTF-8 and is skipped; without one, the file is
            // decoded as ISO-8859-1. The first three bytes are read without a length check, so the
            // file must hold at least three bytes.
            if (bs[0] == 0xef && bs[1] == 0xbb && bs[2] == 0xbf)
            {
                lignesTables = System.Text.Encoding.UTF8.GetString(bs, 3, bs.Length - 3);
            }
            else
            {
                System.Text.Encoding enc = System.Text.Encoding.GetEncoding("iso8859-1");
                lignesTables = enc.GetString(bs);
            }

            char[] separator = { '\n' };
            // Lines are split on '\n' only, so a Windows line ending leaves a '\r' on the last
            // field, which is removed below.
            string[] lignesTableSplit = lignesTables.Split(separator);


            // The same array is reused for the field separator; Split has already read it, so
            // changing it does not affect the lines above.
            separator[0] = ';';
            string displayName = "";
            string codeSystem = "";

            for (int i = 0; i < lignesTableSplit.Length; i++)
            {
                string[] codeAndCodeSystem = lignesTableSplit[i].Split(separator);

                if (codeAndCodeSystem.Length < 3)//Check that there is at least three elements
                    continue;
                // Codes are compared exactly, with case, against the second field. The first
                // matching line wins, and fields after the third are ignored. For example,
                // "Label;SA07;sys\r" gives display "Label" and code system "sys".
                if (codeAndCodeSystem[1] == code)
                {
                    displayName = codeAndCodeSystem[0];
                    codeSystem = codeAndCodeSystem[2];
                    if (codeSystem.Length > 0)
                    {
                        if (codeSystem[codeSystem.Length - 1] == (char)0x0d)//delete MacOS/Dos character at the end of the line
                        {
                            codeSystem = codeSystem.Substring(0, (codeSystem.Length - 1));
                        }
                    }
                    break;
                }
            }
            return new VIHF.Role(code, displayName, codeSystem);
        }

        /// <summary>
        /// Reads the stream from its current position into a buffer sized by its Length, so the
        /// stream must support Length. It loops because one Read may return fewer bytes than asked.
        /// </summary>
        protected static byte[] getBytesFromStream(Stream ms)
        {
            byte[] buffer = new byte[ms.Length]; //declare arraysize
            int restant = (int)ms.Length;
            int position = 0;
            while (restant > 0)
            {
                int m = ms.Read(buffer, position, restant);
                // If the stream ends early, the loop stops and the rest of the buffer stays zero.
                if (m == 0)
                    break;
                position += m;
                restant -= m;
            }
            restant = buffer.Length;
            return buffer;
        }

        #region XML

        /// <summary>
        /// Fills the patient, session, professional and document fields from the request file next
        /// to the executable. Elements are matched by LocalName, so namespace prefixes do not
        /// matter, and a repeated element overwrites earlier ones. Elements that are absent leave
        /// their fields unchanged.
        /// </summary>
        protected void Load_XML()
        {
            XmlDocument doc = new XmlDocument();
            // With no resolver, external DTDs and entities referenced by the file are not fetched.
            doc.XmlResolver = null;
            String path = Application.StartupPath + "\\BriroLin.XML";
            // Load throws if the file is missing or is not well-formed XML.
            doc.Load(path);

            XmlNodeList nodes = null;
            nodes = doc.DocumentElement.GetElementsByTagName("request");

            //Boucle principale		
            foreach (XmlNode noderequest in nodes)
            {
                //Boucle sur le CDA
                foreach (XmlNode childnode in noderequest.ChildNodes)
                {
                    if (childnode.LocalName == "donnees_Vitale")
                    {
                        foreach (XmlNode node in childnode.ChildNodes)
                        {
                            if (node.LocalName == "nature")
                            {
                                nature = node.InnerText;
                            }

                            if (node.LocalName == "numserie")
                            {
                                numserie = node.InnerText;

                            }

                            if (node.LocalName == "NIR_Assure")
                            {
                                NIR_Assure = node.InnerText;

                            }

                            if (node.LocalName == "cle_NIR_Assure")
                            {
                                cle_NIR_Assure = node.InnerText;

                            }
                            if (node.LocalName == "date_Certification_NIR")
                            {
                                date_Certification_NIR = node.InnerText;

                            }

                            if (node.LocalName == "code_Regime")
                            {
                                code_Regime = node.InnerText;

                            }

                            if (node.LocalName == "code_Caisse")
                            {
                                code_Caisse = node.InnerText;

                            }

                            if (node.LocalName == "code_Centre")
                            {
                                code_Centre = node.InnerText;

                            }

                            if (node.LocalName == "nom_Usuel")
                            {
                                nom_Usuel = node.InnerText;

                            }

                            if (node.LocalName == "nom_Famille")
                            {
                                nom_Famille = node.InnerText;

                            }

                            if (node.LocalName == "prenom")
                            {
                                prenom_Beneficiaire = node.InnerText;

                            }

                            if (node.LocalName == "NIR_Beneficiaire")
                            {
                                NIR_Beneficiaire = node.InnerText;

                            }

                            if (node.LocalName == "cle_NIR_Beneficiaire")
                            {
                                cle_NIR_Beneficiaire = node.InnerText;

                            }

                            if (node.LocalName == "date_Certification_NIR")
                            {
                                date_Certification_NIR = node.InnerText;

                            }

                            if (node.LocalName == "date_Naissance")
                            {
                                date_Naissance = node.InnerText;

                            }

                            if (node.LocalName == "rang")
                            {
                                rang = node.InnerText;

                            }

                            if (node.LocalName == "date_Reference")
                            {
                            }
                            if (node.LocalName == "insPatient")
                            {
                                patientIns = node.InnerText;

                            }
                            if (node.LocalName == "sexe")
                            {
                                sexePatient = node.InnerText;

                            }
                        }
                    }

                    if (childnode.LocalName == "donnees_Session")
                    {
                        foreach (XmlNode node in childnode.ChildNodes)
                        {

                            if (node.LocalName == "useVitale")
                            {
                                // Convert.ToBoolean throws a FormatException for any text other
                                // than "true" or "false", in any letter case.
                                useVitale = Convert.ToBoolean(node.InnerText);
                            }

                            if (node.LocalName == "compteur")
                            {

                            }

                            if (node.LocalName == "resCPS")
                            {

                            }

                            if (node.LocalName == "resvitale")
                            {

                            }

                            if (node.LocalName == "versionTC")
                            {

                            }

                            if (node.LocalName == "numeroDInstanceLps")
                            {

                            }

                            if (node.LocalName == "pointini")
                            {

                            }


                            if (node.LocalName == "directCall")
                            {
                                directCall = Convert.ToBoolean(node.InnerText);
                            }

                            if (node.LocalName == "forcerAppelDuService")
                            {
                                forcerAppelDuService = Convert.ToBoolean(node.InnerText);
                            }

                        }
                    }

                    if (childnode.LocalName == "donnees_Medecin")
                    {
                        foreach (XmlNode node in childnode.ChildNodes)
                        {

                            if (node.LocalName == "type_Carte")
                            {
                                type_Carte = node.InnerText;

                            }

                            if (node.LocalName == "type_Id_National")
                            {
                                type_Id_National = node.InnerText;

                            }

                            if (node.LocalName == "id_National")
                            {
                                id_National = node.InnerText;
                                // id_National must have at least two characters here, because
                                // Substring(0, 2) throws on a shorter value.
                                if (id_National.Substring(0, 2) == "99")
                                {
                                    this.carteDeTest = true;
                                }
                            }

                            if (node.LocalName == "cle_Id_National")
                            {
                                cle_Id_National = node.InnerText;

                            }

                            if (node.LocalName == "nom_Patronymique")
                            {
                                nom_Patronymique_medecin = node.InnerText;

                            }

                            if (node.LocalName == "prenom_Usuel")
                            {
                                prenom_Usuel_medecin = node.InnerText;

                            }

                            if (node.LocalName == "identifiant_Type")
                            {
                                identifiant_Type = node.InnerText;

                            }

                            if (node.LocalName == "cle_Identifiant_Type")
                            {
                                cle_Identifiant_Type = node.InnerText;

                            }

                            if (node.LocalName == "code_specialite")
                            {
                                code_specialite = node.InnerText;

                            }

                            if (node.LocalName == "identifiant_structure")
                            {
                                identifiant_structure = node.InnerText;

                            }

                            if (node.LocalName == "secteurActiviteRPPS")
                            {
                                secteurActiviteRPPS = node.InnerText;
                            }
                            if (node.LocalName == "profession")
                            {
                                profession = node.InnerText;
                            }
                            if (node.LocalName == "savoirFaireRPPS")
                            {
                                savoirFaireRPPS = node.InnerText;
                            }
                            if (node.LocalName == "nomStructure")
                            {
                                nomStructure = node.InnerText;
                            }
                            if (node.LocalName == "industryClassCode")
                            {
                                industryClassCode = node.InnerText;
                            }
                            if (node.LocalName == "typeActivite")
                            {
                                typeActivite = node.InnerText;
                            }


                        }
                    }
                    if (childnode.LocalName == "donnees_Fonction")
                    {
                        foreach (XmlNode node in childnode.ChildNodes)
                        {

                            if (node.LocalName == "document")
                            {
                                this.documentPath = node.InnerText;
                            }
                            if (node.LocalName == "titreDocument")
                            {
                                this.titreDocument = node.InnerText;
                            }
                            if (node.LocalName == "commentaireDocument")
                            {
                                this.commentaireDocument = node.InnerText;
                            }
                            if (node.LocalName == "classeDocument")
                            {
                                this.classeDocument = node.InnerText;
                            }
                            if (node.LocalName == "codeTypeDocument")
                            {
                                this.codeTypeDocument = node.InnerText;
                            }
                            if (node.LocalName == "codeMaladieCIM10")
                            {
                                this.codeMaladieCIM10 = node.InnerText;
                            }
                            if (node.LocalName == "libelleMaladieCIM10")
                            {
                                this.libelleMaladieCIM10 = node.InnerText;
                            }
                            if (node.LocalName == "visibiliteDocument")
                            {
                                // The element text is split on commas as is, with empty items
                                // kept, so "a,,b" gives three entries.
                                visibiliteDocument = node.InnerText.Split(new char[] { ',' });
                            }

                        }
                    }
                }

                // Only the first request element is processed; any later ones are skipped.
                break;
            }
        }

        #endregion

        /// <summary>
        /// Static, so the flag holds one value for all instances.
        /// </summary>
        public static bool debugMode = false;
    }
}
