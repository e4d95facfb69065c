// Stand-in for Microsoft.Web.Services3 (Web Services Enhancements 3.0), which is not to be had.
// Only what DMPLibrary's generated proxies use: the WebServicesClientProtocol base class with its
// RequireMtom switch. Calls go out through the plain SOAP client of System.Web.Services.
namespace Microsoft.Web.Services3
{
    public class WebServicesClientProtocol : System.Web.Services.Protocols.SoapHttpClientProtocol
    {
        private bool requireMtom;

        /// <summary>
        /// Asks for MTOM-encoded messages. The plain SOAP client sends documents inline (base64),
        /// which the services accept as well; the value is kept so callers can read it back.
        /// </summary>
        public bool RequireMtom
        {
            get { return requireMtom; }
            set { requireMtom = value; }
        }
    }
}
