// ebXML registry types (OASIS ebRIM/ebRS 3.0, as profiled by IHE XDS.b) of the registry web
// reference: the requests, responses and registry objects that DocumentRegistry_Service sends and
// reads, and that XDSDocumentBaseService builds.
namespace DMPLibrary.DocumentRegistry_Service2
{
    using System.Xml.Serialization;

    /// <summary>
    /// Handler type for the end of an asynchronous update-document-set call on the registry; it
    /// gets the sender and an event-args object of the matching completed type.
    /// </summary>
    public delegate void DocumentRegistry_UpdateDocumentSetCompletedEventHandler(object sender, DocumentRegistry_UpdateDocumentSetCompletedEventArgs e);

    /// <summary>
    /// Handler type for the end of an asynchronous stored-query call on the registry, with the same
    /// sender and event-args pattern as the update handler above.
    /// </summary>
    public delegate void DocumentRegistry_RegistryStoredQueryCompletedEventHandler(object sender, DocumentRegistry_RegistryStoredQueryCompletedEventArgs e);

    /// <summary>
    /// In ebRS, the query's response option takes one of these values to say how much of each match
    /// comes back. ObjectRef gives only references; LeafClass gives the full objects.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0")]
    public enum ResponseOptionTypeReturnType
    {
        ObjectRef,
        RegistryObject,
        LeafClass,
        LeafClassWithRepositoryItem,
    }

    /// <summary>
    /// Base of the requests sent to the registry. The slots and attributes declared here are
    /// written before the members of any subclass.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
    public class RegistryRequestType
    {
        /// <summary>
        /// The slots are written inside a RequestSlotList wrapper in the rs namespace, while each
        /// Slot child is in the rim namespace. A null array leaves the wrapper out entirely.
        /// </summary>
        [XmlArray(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
        [XmlArrayItem("Slot", Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0", IsNullable = false)]
        public SlotType1[] RequestSlotList;

        /// <summary>
        /// The attributes are typed anyURI, so the schema expects URI-shaped identifiers, such as a
        /// urn:uuid: value.
        /// </summary>
        [XmlAttribute(DataType = "anyURI")]
        public string id;

        [XmlAttribute]
        public string comment;
    }

    /// <summary>
    /// Root element of a submission, in the lcm namespace. The repository's provide-and-register
    /// request carries it as its metadata part.
    /// </summary>
    [System.Serializable]
    [XmlType(AnonymousType = true, Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:lcm:3.0")]
    [XmlRoot(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:lcm:3.0", IsNullable = false)]
    public class SubmitObjectsRequest : RegistryRequestType
    {
        /// <summary>
        /// XmlSerializer picks each child's element name from the object's exact runtime type. An
        /// AssociationType1 is written as Association and an ExtrinsicObjectType as
        /// ExtrinsicObject. An object whose type is not in this list cannot be written.
        /// </summary>
        [XmlArray(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
        [XmlArrayItem("Identifiable", typeof(IdentifiableType), IsNullable = false)]
        [XmlArrayItem("ObjectRef", typeof(ObjectRefType), IsNullable = false)]
        [XmlArrayItem("RegistryObject", typeof(RegistryObjectType), IsNullable = false)]
        [XmlArrayItem("AdhocQuery", typeof(AdhocQueryType), IsNullable = false)]
        [XmlArrayItem("Association", typeof(AssociationType1), IsNullable = false)]
        [XmlArrayItem("Classification", typeof(ClassificationType), IsNullable = false)]
        [XmlArrayItem("ExternalIdentifier", typeof(ExternalIdentifierType), IsNullable = false)]
        [XmlArrayItem("ExtrinsicObject", typeof(ExtrinsicObjectType), IsNullable = false)]
        [XmlArrayItem("RegistryPackage", typeof(RegistryPackageType), IsNullable = false)]
        public IdentifiableType[] RegistryObjectList;
    }

    /// <summary>
    /// Reply to registry calls. Its status attribute carries an ebRS status URN, such as the one
    /// ending in ResponseStatusType:Success.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
    [XmlRoot("RegistryResponse", Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", IsNullable = false)]
    public class RegistryResponseType
    {
        /// <summary>
        /// When the reply has no ResponseSlotList element, this array stays null, so check it
        /// before indexing.
        /// </summary>
        [XmlArray(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
        [XmlArrayItem("Slot", Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0", IsNullable = false)]
        public SlotType1[] ResponseSlotList;

        /// <summary>
        /// This stays null when the reply has no error list, so test it for null before reading
        /// errors.
        /// </summary>
        public RegistryErrorList RegistryErrorList;

        [XmlAttribute(DataType = "anyURI")]
        public string status;

        [XmlAttribute(DataType = "anyURI")]
        public string requestId;
    }

    /// <summary>
    /// The highestSeverity attribute holds the worst severity among the listed errors, as a URI.
    /// </summary>
    [System.Serializable]
    [XmlType(AnonymousType = true, Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
    public class RegistryErrorList
    {
        /// <summary>
        /// The RegistryError elements repeat directly under the list, with no extra wrapper.
        /// </summary>
        [XmlElement("RegistryError")]
        public RegistryError[] RegistryError;

        [XmlAttribute(DataType = "anyURI")]
        public string highestSeverity;
    }

    /// <summary>
    /// One error reported by the registry. The codes are attributes, and the readable message is
    /// the element's text, which is deserialized into Value.
    /// </summary>
    [System.Serializable]
    [XmlType(AnonymousType = true, Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
    public class RegistryError
    {
        [XmlAttribute]
        public string codeContext;

        [XmlAttribute]
        public string errorCode;

        [XmlAttribute(DataType = "anyURI")]
        public string severity;

        [XmlAttribute]
        public string location;

        [XmlText]
        public string Value;
    }

    /// <summary>
    /// Root of the registry object hierarchy. The XmlInclude attributes let a field typed as this
    /// class hold either subclass, which is then written with its own schema type.
    /// </summary>
    [System.Serializable]
    [XmlInclude(typeof(RegistryObjectType))]
    [XmlInclude(typeof(ObjectRefType))]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class IdentifiableType
    {
        /// <summary>
        /// Slots repeat directly as Slot elements under the object, unlike the wrapped
        /// RequestSlotList of a request.
        /// </summary>
        [XmlElement("Slot")]
        public SlotType1[] Slot;

        [XmlAttribute(DataType = "anyURI")]
        public string id;

        [XmlAttribute(DataType = "anyURI")]
        public string home;
    }

    /// <summary>
    /// A reference to an object by its id alone.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class ObjectRefType : IdentifiableType
    {
        /// <summary>
        /// Because this bool has no Specified companion, it is written on every ObjectRef, as
        /// createReplica="false" when left unset.
        /// </summary>
        [XmlAttribute]
        public bool createReplica;
    }

    /// <summary>
    /// Every concrete registry object derives from this class. The includes let RegistryObjectList
    /// and base-typed fields carry each subclass.
    /// </summary>
    [System.Serializable]
    [XmlInclude(typeof(AdhocQueryType))]
    [XmlInclude(typeof(AssociationType1))]
    [XmlInclude(typeof(ClassificationType))]
    [XmlInclude(typeof(ExternalIdentifierType))]
    [XmlInclude(typeof(ExtrinsicObjectType))]
    [XmlInclude(typeof(RegistryPackageType))]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class RegistryObjectType : IdentifiableType
    {
        /// <summary>
        /// Name and Description are multi-language strings. Each holds LocalizedString entries, and
        /// either can be null and is then omitted.
        /// </summary>
        public InternationalStringType Name;

        public InternationalStringType Description;

        /// <summary>
        /// Classifications and external identifiers are nested directly inside the object they
        /// describe, each as a repeated element.
        /// </summary>
        [XmlElement("Classification")]
        public ClassificationType[] Classification;

        [XmlElement("ExternalIdentifier")]
        public ExternalIdentifierType[] ExternalIdentifier;

        /// <summary>
        /// lid, objectType and status are plain URI attributes, and each one is left out when null.
        /// </summary>
        [XmlAttribute(DataType = "anyURI")]
        public string lid;

        [XmlAttribute(DataType = "anyURI")]
        public string objectType;

        [XmlAttribute(DataType = "anyURI")]
        public string status;
    }

    /// <summary>
    /// In an XDS submission, a document entry. Its id is the one the repository request's Document
    /// element refers to.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class ExtrinsicObjectType : RegistryObjectType
    {
        [XmlAttribute]
        public string mimeType;

        /// <summary>
        /// Like createReplica, this bool is always written, as "false" unless it is set.
        /// </summary>
        [XmlAttribute]
        public bool isOpaque;
    }

    /// <summary>
    /// Used for submission sets and folders. Everything it carries comes from the base classes.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class RegistryPackageType : RegistryObjectType
    {
    }

    /// <summary>
    /// Links classifiedObject to either a scheme with a code (nodeRepresentation plus slots) or a
    /// classificationNode, as XDS metadata requires.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class ClassificationType : RegistryObjectType
    {
        [XmlAttribute(DataType = "anyURI")]
        public string classificationScheme;

        [XmlAttribute(DataType = "anyURI")]
        public string classifiedObject;

        [XmlAttribute(DataType = "anyURI")]
        public string classificationNode;

        [XmlAttribute]
        public string nodeRepresentation;
    }

    /// <summary>
    /// Binds a value, such as a unique or patient id, to the object named in registryObject under
    /// identificationScheme.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class ExternalIdentifierType : RegistryObjectType
    {
        [XmlAttribute(DataType = "anyURI")]
        public string registryObject;

        [XmlAttribute(DataType = "anyURI")]
        public string identificationScheme;

        [XmlAttribute]
        public string value;
    }

    /// <summary>
    /// The schema type is named AssociationType. The 1 suffix exists only in C#, and the element
    /// name comes from the list's XmlArrayItem, which is Association.
    /// </summary>
    [System.Serializable]
    [XmlType("AssociationType", Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class AssociationType1 : RegistryObjectType
    {
        /// <summary>
        /// An association links sourceObject to targetObject through the relation named by
        /// associationType, with each one given as an id.
        /// </summary>
        [XmlAttribute(DataType = "anyURI")]
        public string associationType;

        [XmlAttribute(DataType = "anyURI")]
        public string sourceObject;

        [XmlAttribute(DataType = "anyURI")]
        public string targetObject;
    }

    /// <summary>
    /// A stored query. Its query id and parameters are passed through the id and Slot members of
    /// the base classes.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class AdhocQueryType : RegistryObjectType
    {
    }

    /// <summary>
    /// The schema type is named SlotType even though the C# class is SlotType1.
    /// </summary>
    [System.Serializable]
    [XmlType("SlotType", Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class SlotType1
    {
        /// <summary>
        /// The name attribute identifies the slot, and its values sit in ValueList as repeated
        /// Value strings.
        /// </summary>
        public ValueListType ValueList;

        [XmlAttribute]
        public string name;

        [XmlAttribute]
        public string slotType;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class ValueListType
    {
        [XmlElement("Value")]
        public string[] Value;
    }

    /// <summary>
    /// Text that can come in several languages, kept as a list of LocalizedString entries.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class InternationalStringType
    {
        [XmlElement("LocalizedString")]
        public LocalizedStringType[] LocalizedString;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
    public class LocalizedStringType
    {
        /// <summary>
        /// Qualified in the XML namespace, so this is written as xml:lang.
        /// </summary>
        [XmlAttribute(Form = System.Xml.Schema.XmlSchemaForm.Qualified, Namespace = "http://www.w3.org/XML/1998/namespace")]
        public string lang;

        /// <summary>
        /// The text is kept in the value attribute, not in element content.
        /// </summary>
        [XmlAttribute]
        public string charset;

        [XmlAttribute]
        public string value;
    }
}
