// Proxy of the DMP's document repository web service (IHE XDS.b Provide and Register Document
// Set-b, Retrieve Document Set), with the request and response types AlimentationSoapService uses.
// The registry objects inside a submission are those of DocumentRegistry_Service2.
namespace DMPLibrary.DocumentRegistry_Service
{
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using DMPLibrary.DocumentRegistry_Service2;

    /// <summary>
    /// The binding is SOAP 1.2, and the constructor sets SoapVersion to match.
    /// </summary>
    [WebServiceBinding(Name = "DocumentRepository_Binding_Soap12", Namespace = "urn:ihe:iti:xds-b:2007")]
    public class DocumentRepository_Service : Microsoft.Web.Services3.WebServicesClientProtocol
    {
        /// <summary>
        /// Headers sent with every call. Both operations declare them InOut, so the same field is
        /// written into each request and can be replaced by the headers the response carries.
        /// </summary>
        public SoapUnknownHeader[] vihf;

        /// <summary>
        /// Stores the header array, which the next Invoke then sends. It needs to be called before
        /// any call that must carry the headers.
        /// </summary>
        public void defineVihf(SoapUnknownHeader[] vihf)
        {
            this.vihf = vihf;
        }

        /// <summary>
        /// Calls made through this proxy use SOAP 1.2.
        /// </summary>
        public DocumentRepository_Service()
        {
            this.SoapVersion = SoapProtocolVersion.Soap12;
            // This default endpoint is used unless Url is changed before a call.
            this.Url = "https://servicelocation/DocumentRepository_Service";
        }

        /// <summary>
        /// With the Bare style, the request object itself becomes the body element in the xds-b
        /// namespace, with no operation wrapper around it.
        /// </summary>
        [SoapHeader("vihf", Direction = SoapHeaderDirection.InOut)]
        [SoapDocumentMethod("urn:ihe:iti:2007:ProvideAndRegisterDocumentSet-b", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RegistryResponse", Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
        public RegistryResponseType DocumentRepository_ProvideAndRegisterDocumentSetb([XmlElement(Namespace = "urn:ihe:iti:xds-b:2007")] ProvideAndRegisterDocumentSetRequestType ProvideAndRegisterDocumentSetRequest)
        {
            // Invoke finds the serialization attributes by this method-name string, so the string
            // must match the method name. results[0] is the deserialized RegistryResponse.
            object[] results = this.Invoke("DocumentRepository_ProvideAndRegisterDocumentSetb", new object[] { ProvideAndRegisterDocumentSetRequest });
            return ((RegistryResponseType)(results[0]));
        }

        /// <summary>
        /// The request array is written as one RetrieveDocumentSetRequest element, with one
        /// DocumentRequest child for each document asked for.
        /// </summary>
        [SoapHeader("vihf", Direction = SoapHeaderDirection.InOut)]
        [SoapDocumentMethod("urn:ihe:iti:2007:RetrieveDocumentSet", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RetrieveDocumentSetResponse", Namespace = "urn:ihe:iti:xds-b:2007")]
        public RetrieveDocumentSetResponseType DocumentRepository_RetrieveDocumentSet([XmlArray(Namespace = "urn:ihe:iti:xds-b:2007")][XmlArrayItem("DocumentRequest", IsNullable = false)] RetrieveDocumentSetRequestTypeDocumentRequest[] RetrieveDocumentSetRequest)
        {
            // Returns the response object. Any document bytes it carries are in DocumentResponse.
            object[] results = this.Invoke("DocumentRepository_RetrieveDocumentSet", new object[] { RetrieveDocumentSetRequest });
            return ((RetrieveDocumentSetResponseType)(results[0]));
        }
    }

    /// <summary>
    /// Pairs the submission metadata with the document bodies. The id of each Document must match
    /// the id of an ExtrinsicObject in SubmitObjectsRequest.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:ihe:iti:xds-b:2007")]
    public class ProvideAndRegisterDocumentSetRequestType
    {
        [XmlElement(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:lcm:3.0")]
        public SubmitObjectsRequest SubmitObjectsRequest;

        /// <summary>
        /// Each Document appears as a repeated element right after the metadata, in array order.
        /// </summary>
        [XmlElement("Document")]
        public ProvideAndRegisterDocumentSetRequestTypeDocument[] Document;
    }

    [System.Serializable]
    [XmlType(AnonymousType = true, Namespace = "urn:ihe:iti:xds-b:2007")]
    public class ProvideAndRegisterDocumentSetRequestTypeDocument
    {
        [XmlAttribute(DataType = "anyURI")]
        public string id;

        /// <summary>
        /// The bytes are written as base64 text content of the Document element.
        /// </summary>
        [XmlText(DataType = "base64Binary")]
        public byte[] Value;
    }

    /// <summary>
    /// The three identifiers together name one document. The repository is named by
    /// RepositoryUniqueId and the document by DocumentUniqueId.
    /// </summary>
    [System.Serializable]
    [XmlType(AnonymousType = true, Namespace = "urn:ihe:iti:xds-b:2007")]
    public class RetrieveDocumentSetRequestTypeDocumentRequest
    {
        public string HomeCommunityId;

        public string RepositoryUniqueId;

        public string DocumentUniqueId;
    }

    /// <summary>
    /// Status and errors of a repository call.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
    public class RegistryResponseType
    {
        /// <summary>
        /// Inside this namespace, RegistryResponseType means this class, not the same-named one
        /// imported from DocumentRegistry_Service2. Types of the enclosing namespace take
        /// precedence over the using directive.
        /// </summary>
        public RegistryErrorList RegistryErrorList;

        [XmlAttribute(DataType = "anyURI")]
        public string status;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:ihe:iti:xds-b:2007")]
    public class RetrieveDocumentSetResponseType
    {
        [XmlElement(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
        public RegistryResponseType RegistryResponse;

        /// <summary>
        /// There is one entry for each document returned. It is null when the reply has no
        /// DocumentResponse.
        /// </summary>
        [XmlElement("DocumentResponse")]
        public RetrieveDocumentSetResponseTypeDocumentResponse[] DocumentResponse;
    }

    [System.Serializable]
    [XmlType(AnonymousType = true, Namespace = "urn:ihe:iti:xds-b:2007")]
    public class RetrieveDocumentSetResponseTypeDocumentResponse
    {
        public string HomeCommunityId;

        public string RepositoryUniqueId;

        public string DocumentUniqueId;

        /// <summary>
        /// The mimeType arrives as an element here, not as an attribute, and says how to read
        /// Document.
        /// </summary>
        public string mimeType;

        /// <summary>
        /// The base64 content is decoded into bytes during deserialization.
        /// </summary>
        [XmlElement(DataType = "base64Binary")]
        public byte[] Document;
    }
}
