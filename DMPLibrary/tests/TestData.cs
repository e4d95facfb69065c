/*
 * Prepares what the document builders need. It writes the value-set tables into a tables folder
 * next to the test binaries. It also fills the shared AuthentificationUtil singleton, the static
 * BaseService fields and a new Alimentation with one fixed patient, author and document. The
 * singleton and static fields are process-wide, so every test using this data sees the same author
 * and patient.
 */
using System;
using System.IO;
using DMPLibrary.ServicesDMP;

namespace DMPLibrary.Tests
{
    /// <summary>
    /// Value-set tables and a document service filled as the program fills it before a submission.
    /// </summary>
    internal static class TestData
    {
        /// <summary>
        /// The file writing is locked because xUnit runs test classes in parallel by default and
        /// several of them write the same table files.
        /// </summary>
        private static readonly object verrou = new object();

        /// <summary>
        /// Writes the .xml value sets (Sharing Value Sets layout) the builders look codes up in.
        /// </summary>
        public static void ecrireTables()
        {
            lock (verrou)
            {
                // The folder is created next to the test binaries, where the builders read it.
                string dossier = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tables");
                Directory.CreateDirectory(dossier);
                // Each table gets triples of code, display name and code system; this key joins
                // profession "10" and savoir-faire "SM54".
                table(dossier, "JDV_J56-AuthorSpecialty-DMP.xml", "G15_10/SM54", "Médecine générale (SM)", "1.2.250.1.213.1.1.4.5");
                table(dossier, "JDV_J57-ClassCode-DMP.xml", "11", "Compte rendu", "1.2.250.1.213.1.1.4.1");
                // Two concepts, so both N and MASQUE_PS can be looked up.
                table(dossier, "JDV_J58-ConfidentialityCode-DMP.xml", "N", "Normal", "2.16.840.1.113883.5.25",
                    "MASQUE_PS", "Masqué aux professionnels de santé", "1.2.250.1.213.1.1.4.13");
                table(dossier, "JDV_J59-ContentTypeCode-DMP.xml", "04", "Hospitalisation de jour", "1.2.250.1.213.1.1.4.2");
                table(dossier, "JDV_J60-FormatCode-DMP.xml", "urn:ihe:iti:xds-sd:text:2008", "Document à corps non structuré en texte", "1.3.6.1.4.1.19376.1.2.3");
                table(dossier, "JDV_J61-HealthcareFacilityTypeCode-DMP.xml", "SA07", "Cabinet individuel", "1.2.250.1.71.4.2.4");
                table(dossier, "JDV_J62-PracticeSettingCode-DMP.xml", "AMBULATOIRE", "Ambulatoire", "1.2.250.1.213.1.1.4.9");
                table(dossier, "JDV_J66-TypeCode-DMP.xml", "11488-4", "Compte rendu de consultation", "2.16.840.1.113883.6.1");
            }
        }

        /// <summary>
        /// The concepts are read three at a time, so their count must be a multiple of three or
        /// concepts[i + 2] runs past the end.
        /// </summary>
        private static void table(string dossier, string nom, params string[] concepts)
        {
            string xml = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><RetrieveValueSetResponse xmlns=\"urn:ihe:iti:svs:2008\"><ValueSet id=\"1.2.3\" displayName=\""
                + Path.GetFileNameWithoutExtension(nom) + "\"><ConceptList>";
            for (int i = 0; i < concepts.Length; i += 3)
                xml += "<Concept code=\"" + concepts[i] + "\" displayName=\"" + concepts[i + 1] + "\" codeSystem=\"" + concepts[i + 2] + "\"/>";
            File.WriteAllText(Path.Combine(dossier, nom), xml + "</ConceptList></ValueSet></RetrieveValueSetResponse>");
        }

        /// <summary>
        /// A service for patient MARTIN Lucie, author Dr DURAND Paul (RPPS 810001234567).
        /// </summary>
        public static Alimentation creerAlimentation(string documentPath)
        {
            ecrireTables();
            // Sets the process-wide singleton, so any test that later reads it sees this author.
            AuthentificationUtil.AuthentificationUtil_instance.estMedecin = true;
            AuthentificationUtil.AuthentificationUtil_instance.profession = "10";
            AuthentificationUtil.AuthentificationUtil_instance.prenom_Usuel_medecin = "Paul";
            AuthentificationUtil.AuthentificationUtil_instance.nom_Patronymique_medecin = "DURAND";

            Alimentation alim = new Alimentation();
            alim.patientIns = "2800175123456";
            // These are static, so they are shared by all services and not only this one.
            BaseService.NIR_Assure = "2800175123456";
            alim.nom_Usuel = "MARTIN";
            alim.prenom_Beneficiaire = "Lucie";
            alim.sexePatient = "F";
            BaseService.date_Naissance = "19800115";
            alim.patient_id = "42";
            alim.instanceLogiciel = "7";

            alim.type_Id_National = "8";
            alim.id_National = "10001234567";
            alim.prenom_Usuel_medecin = "Paul";
            alim.nom_Patronymique_medecin = "DURAND";
            alim.profession = "10";
            alim.savoirFaireRPPS = "SM54";
            alim.identifiant_structure = "123456789";
            alim.nomStructure = "Cabinet DURAND";
            alim.secteurActiviteRPPS = "SA07";
            alim.industryClassCode = "AMBULATOIRE";

            alim.documentPath = documentPath;
            alim.titreDocument = "Consultation du 14/12";
            alim.codeTypeDocument = "11488-4";
            alim.classeDocument = "11";
            alim.typeActivite = "04";
            alim.instanceDocumentId = "1234";
            // An array, so several visibility codes can be given; only MASQUE_PS is set here.
            alim.visibiliteDocument = new string[] { "MASQUE_PS" };
            return alim;
        }

        public static string ecrireFichier(string nom, string contenu)
        {
            string chemin = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, nom);
            File.WriteAllText(chemin, contenu);
            return chemin;
        }
    }
}
