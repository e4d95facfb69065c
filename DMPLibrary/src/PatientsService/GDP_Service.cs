// Proxy of the DMP's patient-management web service (gestion des dossiers patients, GDP):
// creation of a record and the test of its existence, as HL7 v3 messages.
namespace DMPLibrary.PatientsService
{
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;

    /// <summary>
    /// The binding is SOAP 1.2 in the HL7 v3 namespace, and the constructor sets SoapVersion to
    /// match.
    /// </summary>
    [WebServiceBinding(Name = "GDP_Binding_Soap12", Namespace = "urn:hl7-org:v3")]
    public class GDP_Service : Microsoft.Web.Services3.WebServicesClientProtocol
    {
        /// <summary>
        /// Headers written into each call and, since the direction is InOut, replaceable by the
        /// headers of the response.
        /// </summary>
        public SoapUnknownHeader[] vihf;

        /// <summary>
        /// Store the headers here before calling either operation.
        /// </summary>
        public void defineVihf(SoapUnknownHeader[] vihf)
        {
            this.vihf = vihf;
        }

        public GDP_Service()
        {
            this.SoapVersion = SoapProtocolVersion.Soap12;
            this.Url = "https://servicelocation/GDP_Service";
        }

        /// <summary>
        /// Sends a record-creation message as the bare body. The reply wrapper holds one of two
        /// acknowledgement message types.
        /// </summary>
        [SoapHeader("vihf", Direction = SoapHeaderDirection.InOut)]
        [SoapDocumentMethod("urn:hl7-org:v3:PRPA_IN201311UV02", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("PRPA_IN201311UV02_Response", Namespace = "urn:hl7-org:v3")]
        public PRPA_IN201311UV02_ResponseType PatientAdd_PRPA_IN201311UV02([XmlElement(Namespace = "urn:hl7-org:v3")] PRPA_IN201311UV02 PRPA_IN201311UV02)
        {
            // Invoke finds the serialization metadata by this method-name string, so it must match
            // the method name.
            object[] results = this.Invoke("PatientAdd_PRPA_IN201311UV02", new object[] { PRPA_IN201311UV02 });
            return ((PRPA_IN201311UV02_ResponseType)(results[0]));
        }

        /// <summary>
        /// Sends a demographics query. The reply is a PRPA_IN201308UV02 message, not a wrapper
        /// type.
        /// </summary>
        [SoapHeader("vihf", Direction = SoapHeaderDirection.InOut)]
        [SoapDocumentMethod("urn:hl7-org:v3:PRPA_IN201307UV02", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("PRPA_IN201308UV02", Namespace = "urn:hl7-org:v3")]
        public PRPA_IN201308UV02 PatientGetDemographics_PRPA_IN201307UV02([XmlElement(Namespace = "urn:hl7-org:v3")] PRPA_IN201307UV02 PRPA_IN201307UV02)
        {
            // Returns the query response. The caller decides whether the record exists from the
            // response's contents.
            object[] results = this.Invoke("PatientGetDemographics_PRPA_IN201307UV02", new object[] { PRPA_IN201307UV02 });
            return ((PRPA_IN201308UV02)(results[0]));
        }
    }
}
