// Proxy of the DMP's practitioner-specific patients service: the list of the patients whose
// record a practitioner may reach, with their last access, addition and update dates.
namespace DMPLibrary.PatientsSpecificService
{
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;

    [WebServiceBinding(Name = "PatientsSpecificEndPointImplServiceSoapBinding", Namespace = "urn:si-dmp-patients-specific")]
    public class PatientsSpecificEndPointImplService : Microsoft.Web.Services3.WebServicesClientProtocol
    {
        public SoapUnknownHeader[] vihf;

        public void defineVihf(SoapUnknownHeader[] vihf)
        {
            this.vihf = vihf;
        }

        public PatientsSpecificEndPointImplService()
        {
            this.SoapVersion = SoapProtocolVersion.Soap12;
            this.Url = "https://servicelocation/PatientsSpecificEndPointImplService";
        }

        /// <summary>
        /// Patients with a document, or an authorisation change, since date (yyyyMMddHHmmss).
        /// </summary>
        [SoapHeader("vihf", Direction = SoapHeaderDirection.InOut)]
        [SoapDocumentMethod("urn:si-dmp-patients-specific:PatientsSpecificEndPoint:listPatients", RequestNamespace = "urn:si-dmp-patients-specific", ResponseNamespace = "urn:si-dmp-patients-specific", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        [return: XmlElement("patient", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public PatientListData[] listPatients([XmlElement(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string date,
            [XmlElement(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] dateTypeEnum dateType)
        {
            object[] results = this.Invoke("listPatients", new object[] { date, dateType });
            return ((PatientListData[])(results[0]));
        }
    }

    /// <summary>
    /// Which date of the records the search is on.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:si-dmp-patients-specific")]
    public enum dateTypeEnum
    {
        LAST_DOCUMENT_DATE,
        LAST_AUTO_UPDATE_DATE,
    }

    /// <summary>
    /// An identifier of the patient and the OID of its kind.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:si-dmp-patients-specific")]
    public class PatientIdentifier
    {
        public string nationalId;
        public string nationalIdType;
    }

    /// <summary>
    /// A patient of the list: identity, identifiers, dates (yyyyMMddHHmmss) and whether the
    /// practitioner is the treating doctor (MT).
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:si-dmp-patients-specific")]
    public class PatientListData
    {
        public string patronymicalName;
        public string firstName;
        public string dateOfBirth;
        [XmlElement("patientIdentifier")]
        public PatientIdentifier[] patientIdentifier;
        public string lastAccessDate;
        public string lastAddDate;
        public string lastUpdateDate;
        public bool MT;
    }
}
