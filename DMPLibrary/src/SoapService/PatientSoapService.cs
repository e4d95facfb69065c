/*
 * Wraps the patients SOAP client for two HL7 exchanges: adding a patient and fetching demographic
 * information. Each call builds a VIHF header whose action is the HL7 interaction id of the
 * outgoing message, sets it on the shared client and then sends. Only getInfosDMP also saves its
 * request to a local XML file.
 */
using System.Security.Cryptography.X509Certificates;
using System.Web.Services.Protocols;
using DMPLibrary.PatientsService;

namespace DMPLibrary.SoapService
{
    class PatientSoapService : SoapServiceBase
    {
        
        #region Properties

        private GDP_Service service;

        #endregion Properties
        #region Contructors

        /// <summary>
        /// Takes an X509Certificate rather than the X509Certificate2 the other wrappers take, and
        /// passes it to initialiserService with the name "patients".
        /// </summary>
        public PatientSoapService(X509Certificate clientCertificate)
        {
            service = new GDP_Service();
            initialiserService(clientCertificate, service, "patients");
        }

        #region Public Methods

        public PatientsService.PRPA_IN201311UV02_ResponseType addPatient(PatientsService.PRPA_IN201311UV02 hl7creationMessage, VIHF.VIHF vihf, X509Certificate2 signatureCertificate, bool signVIHF, bool useCPS)
        {
            service.defineVihf(SoapServiceBase.createHeader("urn:hl7-org:v3:PRPA_IN201311UV02", vihf, signatureCertificate, signVIHF, useCPS));

            return service.PatientAdd_PRPA_IN201311UV02(hl7creationMessage);
        }

        
        public PatientsService.PRPA_IN201308UV02 getInfosDMP(PatientsService.PRPA_IN201307UV02 hl7creationMessage, VIHF.VIHF vihf, X509Certificate2 signatureCertificate, bool signVIHF, bool useCPS)
        {
            service.defineVihf(SoapServiceBase.createHeader("urn:hl7-org:v3:PRPA_IN201307UV02", vihf, signatureCertificate, signVIHF, useCPS));

            //Serialisation de la requête et sauvegarde pour host en http post
            System.Xml.Serialization.XmlSerializer serializer = new System.Xml.Serialization.XmlSerializer(typeof(PatientsService.PRPA_IN201307UV02));
            // Written relative to the current working directory and overwritten on each call,
            // before the request is sent.
            using (System.IO.StreamWriter writer = new System.IO.StreamWriter(@"requestGetInfos.xml"))
            {
                serializer.Serialize(writer, hl7creationMessage);
            }
            return service.PatientGetDemographics_PRPA_IN201307UV02(hl7creationMessage);
        }
        #endregion Public Methods 

       #endregion Contructors
    }
}
