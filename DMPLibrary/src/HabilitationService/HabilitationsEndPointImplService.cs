// Proxy of the DMP's habilitations web service (authorisations of a practitioner on a patient's
// record), with the operation and types that HabilitationSoapService uses.
namespace DMPLibrary.HabilitationService
{
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;

    [WebServiceBinding(Name = "HabilitationsEndPointImplServiceSoapBinding", Namespace = "urn:si-dmp-habilitations")]
    public class HabilitationsEndPointImplService : Microsoft.Web.Services3.WebServicesClientProtocol
    {
        public SoapUnknownHeader[] vihf;

        public void defineVihf(SoapUnknownHeader[] vihf)
        {
            this.vihf = vihf;
        }

        public HabilitationsEndPointImplService()
        {
            this.SoapVersion = SoapProtocolVersion.Soap12;
            this.Url = "https://servicelocation/HabilitationsEndPointImplService";
        }

        [SoapHeader("vihf", Direction = SoapHeaderDirection.InOut)]
        [SoapDocumentMethod("urn:si-dmp-habilitations:HabilitationsEndPoint:setAuthorization", RequestNamespace = "urn:si-dmp-habilitations", ResponseNamespace = "urn:si-dmp-habilitations", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        [return: XmlElement("return", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceResponse setAuthorization([XmlElement(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] actionType action,
            [XmlElement(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] bool actionSpecified,
            [XmlElement(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] roleType role,
            [XmlElement(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] bool roleSpecified)
        {
            object[] results = this.Invoke("setAuthorization", new object[] { action, actionSpecified, role, roleSpecified });
            return ((WebServiceResponse)(results[0]));
        }
    }

    /// <summary>
    /// Action on an authorisation: grant it or take it away.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:si-dmp-habilitations")]
    public enum actionType
    {
        AJOUT,
        SUPPRESSION,
    }

    /// <summary>
    /// Role of the practitioner towards the patient.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:si-dmp-habilitations")]
    public enum roleType
    {
        MEDECIN_TRAITANT,
        AUTRE,
    }

    /// <summary>
    /// How an authorisation was obtained.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:si-dmp-habilitations")]
    public enum modeType
    {
        NORMAL,
        BRIS_DE_GLACE,
        CENTRE_15,
    }

    /// <summary>
    /// Authorisations given on one patient's record.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:si-dmp-habilitations")]
    public class AuthorizationByPatientResponse : WebServiceResponse
    {
        [XmlElement("authorization")]
        public AuthorizationByPatient[] authorization;
    }
}
