using System.Security.Cryptography.X509Certificates;

namespace DMPLibrary
{
    /// <summary>
    /// The practitioner signed in to the program (from the CPS card or the ini file's licence
    /// section), shared by every DMP and messaging service through AuthentificationUtil_instance.
    /// </summary>
    public class AuthentificationUtil
    {
        public static AuthentificationUtil AuthentificationUtil_instance = new AuthentificationUtil();

        public string nom_Patronymique_medecin = "";
        public string prenom_Usuel_medecin = "";
        public string type_Id_National = "";
        public string id_National = "";
        public bool estMedecin = true;
        public string profession = "";
        public string savoirFaireRPPS = "";
        public string secteurActiviteRPPS = "";
        public string nomStructure = "";
        public string identifiant_structure = "";
        public string identifiant_facturation = "";

        public X509Certificate2 authCertificate = null;
    }
}
