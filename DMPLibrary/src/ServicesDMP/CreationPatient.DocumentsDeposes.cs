using System;
using System.Diagnostics;
using DMPLibrary.PatientsSpecificService;
using DMPLibrary.SoapService;

namespace DMPLibrary.ServicesDMP
{
    /// <summary>
    /// The list of the practitioner's patients whose record changed since a date.
    /// </summary>
    public partial class CreationPatient : BaseService
    {
        /// <summary>
        /// Fills listePatients with the patients whose record got a document (or, with
        /// LAST_AUTO_UPDATE_DATE, was updated) since date (yyyyMMddHHmmss). Failures come back in
        /// the result and leave listePatients as it was.
        /// </summary>
        public tErreursDMP getListePatientDocDeposeDepuisDateDate(Boolean useCPS, string date, ref PatientListData[] listePatients, dateTypeEnum typeDate)
        {
            tErreursDMP erreur = new tErreursDMP();
            erreur.CodeErreur = "DMPOk";
            try
            {
                loadCertificates(useCPS);
                VIHF.VIHF vihf = getVIHF();
                PatientsSpecificEndPointImplService service = new PatientsSpecificEndPointImplService();
                SoapServiceBase.initialiserProxy(authCertificate, service, "patientsSpecific");
                service.defineVihf(SoapServiceBase.createHeader("urn:si-dmp-patients-specific:PatientsSpecificEndPoint:listPatients", vihf, signatureCertificate, useCPS == false, useCPS));
                listePatients = service.listPatients(date, typeDate) ?? new PatientListData[0];
            }
            catch (Exception e)
            {
                erreur.CodeErreur = "DMPSystemError";
                erreur.LibelleErreur = e.InnerException != null ? e.Message + " : " + e.InnerException.Message : e.Message;
                Program.ts.TraceEvent(TraceEventType.Error, 0, erreur.LibelleErreur);
            }
            return erreur;
        }
    }
}
