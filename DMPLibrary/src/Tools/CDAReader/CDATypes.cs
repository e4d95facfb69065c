using System.Collections.Generic;

namespace DMPLibrary.Tools.CDAReader
{
    /// <summary>
    /// A health professional or structure of the directory (annuaire santé), as addressee of a
    /// document or message.
    /// </summary>
    public class annuaireSante
    {
        public string idNational = "";
        public string typeIdNational = "";
        public string nom = "";
        public string prenom = "";
        public string titre = "";
        public string mailMsSante = "";
        // Profession (specialite), know-how and category of the professional
        public string specialite = "";
        public string savoirFaire = "";
        public string categorie = "";
        // Practice place
        public string identifiantStructure = "";
        public string raisonSociale = "";
        public string secteurActivite = "";
        public string adresse = "";
        public string rue = "";
        public string cp = "";
        public string ville = "";
        public string tel = "";
        public string tel2 = "";
    }

    /// <summary>
    /// One coded item of a summary: a pathology, an allergy, a vital sign... with its state or
    /// value.
    /// </summary>
    public class clUnePathologie
    {
        public string codePatho = "";
        public string nomPatho = "";
        public string etat = "";
    }

    /// <summary>
    /// A long-term treatment or a vaccination.
    /// </summary>
    public class clTraitementAuLongCours
    {
        public string medicament = "";
        public string code = "";
        public string codeForme = "";
        public string codeATC = "";
        public string dateDebut = "";
        public string lotNumber = "";
        public double quantiteMin = 0;
        public int rangVaccination = 0;
        public string route = "";
        public string regionAdministration = "";
        public string reactionEventuelle = "";
    }

    /// <summary>
    /// A rapid diagnostic test (TROD) and its result.
    /// </summary>
    public class clTROD
    {
        public string code = "";
        public string libelle = "";
        public string resultat = "";
        public string date = "";
    }

    /// <summary>
    /// The medical summary of a patient: pathologies, allergies, treatments and vital signs.
    /// </summary>
    public class clPathologies
    {
        public List<clUnePathologie> pathologies = new List<clUnePathologie>();
        public List<clUnePathologie> allergies = new List<clUnePathologie>();
        public List<clTraitementAuLongCours> traitements = new List<clTraitementAuLongCours>();
        public List<clUnePathologie> signesVitaux = new List<clUnePathologie>();
    }
}
