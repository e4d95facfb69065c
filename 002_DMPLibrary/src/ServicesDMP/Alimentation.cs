using System;

namespace DMPLibrary.ServicesDMP
{
    /// <summary>
    /// Feeding of a patient's record: the service that builds the CDA document of a file or a
    /// summary and prepares its submission.
    /// </summary>
    public class Alimentation : XDSDocumentBaseService
    {
        /// <summary>
        /// Prepares the submission of the document described by infos (a new one, or the
        /// replacement of infos.oid): loads the practitioner's certificates and sets the XDS
        /// identifiers. Failures come back in the result, not as exceptions.
        /// </summary>
        public tErreursDMP initialiserService(tDocumentInfos infos)
        {
            tErreursDMP erreur = new tErreursDMP();
            erreur.CodeErreur = "DMPOk";
            try
            {
                infosDocument = infos;
                loadCertificates(useCPS);
                initialiserVariablesXDS(useCPS);
            }
            catch (Exception e)
            {
                erreur.CodeErreur = "DMPSystemError";
                erreur.LibelleErreur = e.Message;
            }
            return erreur;
        }
    }
}
