/*
 * Wraps the habilitations SOAP client for one operation, setting an authorization, with a VIHF
 * header built on each call with the setAuthorization action.
 */
using DMPLibrary.HabilitationService;
using DMPLibrary.VIHF;
using System.Security.Cryptography.X509Certificates;
using System.Web.Services.Protocols;

namespace DMPLibrary.SoapService
{
    class HabilitationSoapService : SoapServiceBase
    {

        #region Properties

        private HabilitationsEndPointImplService service;

        #endregion Properties
        #region Contructors

        public HabilitationSoapService(X509Certificate2 clientCertificate)
        {
            service = new HabilitationsEndPointImplService();
            initialiserService(clientCertificate, service, "habilitations");
        }

        #endregion Contructor
        #region Public Methods 

        public WebServiceResponse setAuthorization(actionType type, roleType role, bool defineRole, X509Certificate2 signatureCertificate, VIHF.VIHF vihf, bool signVIHF, bool useCPS)
        {
            SoapUnknownHeader[] header = SoapServiceBase.createHeader("urn:si-dmp-habilitations:HabilitationsEndPoint:setAuthorization", vihf, signatureCertificate, signVIHF, useCPS);
            service.defineVihf(header);
            // The second argument to the client is always true, whatever the caller wants; type,
            // role and defineRole are passed on unchanged.
            return service.setAuthorization(type, true, role, defineRole);
        }

        #endregion Public Methods 
    }
}
