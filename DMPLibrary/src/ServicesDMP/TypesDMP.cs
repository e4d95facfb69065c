using System;

namespace DMPLibrary.ServicesDMP
{
    /// <summary>
    /// Outcome of a DMP call: "DMPOk", "DMPSystemError" or the error code the DMP returned, with
    /// its text.
    /// </summary>
    public class tErreursDMP
    {
        public string CodeErreur = "";
        public string LibelleErreur = "";
    }

    /// <summary>
    /// State of a patient's record as the program shows it. The first three values line up with
    /// CreationPatient.tStatutDMP (ACTIF, SUPPRIME, NON_EXISTE) so that its texts apply to them.
    /// </summary>
    public enum tStatutDMP
    {
        dmpAutorise = 0,
        Active = 0,
        Actif = 0,
        dmpNonAutorise = 1,
        Ferme = 1,
        dmpNonCree = 2,
        Masque = 3,
    }

    /// <summary>
    /// The practitioner's authorisation on the record. The values line up with
    /// CreationPatient.tStatutAutorisation (VALIDE, EXPIRE, INTERDIT, NON_EXISTE).
    /// </summary>
    public enum tStatutAutorisation
    {
        en_vigueur = 0,
        actif = 0,
        expire = 1,
        restreindre = 2,
        non_existe = 3,
    }

    /// <summary>
    /// Closing date and reason of a closed record.
    /// </summary>
    public struct tFermeture
    {
        public string dateFermeture;
        public string raisonFermeture;
        public string detailRaisonFermeture;
    }

    /// <summary>
    /// Status of a patient's record and of the practitioner's authorisation on it.
    /// </summary>
    public struct tInfosDMP
    {
        public tErreursDMP erreur;
        public tStatutDMP statutDMP;
        public tFermeture infosFermeture;
        public tStatutAutorisation statutAutorisation;
        public Boolean autorisationMedecinTraitant;

        /// <summary>
        /// The answer of CreationPatient.getInfosPatient in the program's terms.
        /// </summary>
        public static implicit operator tInfosDMP(CreationPatient.tInfosDMP infos)
        {
            tInfosDMP retour = new tInfosDMP();
            retour.erreur = infos.erreur;
            retour.statutDMP = (tStatutDMP)infos.statutDMP;
            retour.statutAutorisation = (tStatutAutorisation)infos.statutAutorisation;
            retour.autorisationMedecinTraitant = infos.autorisationMedecinTraitant;
            retour.infosFermeture.dateFermeture = infos.infosFermeture.dateFermeture;
            retour.infosFermeture.raisonFermeture = infos.infosFermeture.raisonFermeture;
            return retour;
        }
    }
}
