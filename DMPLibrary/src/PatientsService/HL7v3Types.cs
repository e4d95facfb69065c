// HL7 v3 data types and message types (namespace urn:hl7-org:v3) that the patient-management
// service exchanges, with the members that CreationPatient reads and writes.
namespace DMPLibrary.PatientsService
{
    using System.Xml.Serialization;

    // ---------------------------------------------------------------- data types

    [System.Serializable]
    [XmlInclude(typeof(BL))]
    [XmlInclude(typeof(II))]
    [XmlInclude(typeof(CD))]
    [XmlInclude(typeof(CE))]
    [XmlInclude(typeof(CV))]
    [XmlInclude(typeof(CS))]
    [XmlInclude(typeof(ED))]
    [XmlInclude(typeof(ST))]
    [XmlInclude(typeof(SC))]
    [XmlInclude(typeof(TS))]
    [XmlInclude(typeof(SXCM_TS))]
    [XmlInclude(typeof(IVL_TS))]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public abstract class ANY
    {
        /// <summary>
        /// Written in place of a value when the value is absent or withheld, and left out when
        /// null.
        /// </summary>
        [XmlAttribute]
        public string nullFlavor;
    }

    /// <summary>
    /// HL7 boolean value.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class BL : ANY
    {
        [XmlAttribute]
        public bool value;

        /// <summary>
        /// By XmlSerializer convention, the value attribute is written only while this flag is
        /// true. Both must be set, or a true value is silently left out.
        /// </summary>
        [XmlIgnore]
        public bool valueSpecified;
    }

    /// <summary>
    /// An identifier. root names the issuing scheme, usually an OID, and extension is the id within
    /// that scheme. Either attribute is omitted when null.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class II : ANY
    {
        [XmlAttribute]
        public string root;

        [XmlAttribute]
        public string extension;
    }

    /// <summary>
    /// A coded value. The code is read against codeSystem, and displayName is only a label.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class CD : ANY
    {
        [XmlAttribute]
        public string code;

        [XmlAttribute]
        public string codeSystem;

        [XmlAttribute]
        public string displayName;
    }

    /// <summary>
    /// CE, CV and CS add no members of their own. They let a more specific HL7 code type be used
    /// where a CD field expects one, with its own xsi:type.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class CE : CD
    {
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class CV : CE
    {
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class CS : CV
    {
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class ED : ANY
    {
        /// <summary>
        /// The text is kept as mixed content, so XmlSerializer joins the array's strings into one
        /// text node when writing.
        /// </summary>
        [XmlText]
        public string[] Text;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class ST : ED
    {
    }

    /// <summary>
    /// A string that also carries a code and codeSystem, used here for a software name and for a
    /// keyword.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class SC : ST
    {
        [XmlAttribute]
        public string code;

        [XmlAttribute]
        public string codeSystem;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class TS : ANY
    {
        /// <summary>
        /// HL7 timestamp text written as digits from year down, for example "19800102" for a date
        /// only.
        /// </summary>
        [XmlAttribute]
        public string value;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class SXCM_TS : TS
    {
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class IVL_TS : SXCM_TS
    {
    }

    /// <summary>
    /// A telecom address. value holds a URL-style address, for example a tel: or mailto: string.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class TEL : ANY
    {
        [XmlAttribute]
        public string value;

        /// <summary>
        /// An attribute typed as an array is written as a space-separated list, so the set {H, MC}
        /// comes out as use="H MC".
        /// </summary>
        [XmlAttribute]
        public TelecommunicationAddressUse[] use;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public enum TelecommunicationAddressUse
    {
        /// <summary>
        /// HL7 use codes for telecom addresses.
        /// </summary>
        H, HP, HV, WP, DIR, PUB, BAD, TMP, AS, EC, MC, PG,
    }

    [System.Serializable]
    [XmlInclude(typeof(PN))]
    [XmlInclude(typeof(ON))]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class EN : ANY
    {
        /// <summary>
        /// The element name of each part comes from its runtime class. An engiven is written as
        /// given and an enfamily as family, in array order.
        /// </summary>
        [XmlElement("prefix", typeof(enprefix))]
        [XmlElement("given", typeof(engiven))]
        [XmlElement("family", typeof(enfamily))]
        [XmlElement("suffix", typeof(ensuffix))]
        [XmlElement("delimiter", typeof(endelimiter))]
        public ENXP[] Items;

        /// <summary>
        /// Free text between the parts, kept as mixed content alongside Items.
        /// </summary>
        [XmlText]
        public string[] Text;
    }

    /// <summary>
    /// PN (person name) and ON (organisation name) only change the xsi:type written when they are
    /// used where an EN is expected.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PN : EN
    {
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class ON : EN
    {
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public enum EntityNamePartQualifier
    {
        /// <summary>
        /// Name-part qualifiers, such as BR for a birth name or SP for a spouse name.
        /// </summary>
        AC, AD, BR, CL, IN, LS, NB, PR, SP, TITLE, VV,
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class ENXP : ST
    {
        /// <summary>
        /// Like use in TEL, several qualifiers are written as one space-separated attribute.
        /// </summary>
        [XmlAttribute]
        public EntityNamePartQualifier[] qualifier;
    }

    /// <summary>
    /// The dotted schema type names come from the HL7 schema. Only the element name, chosen in
    /// EN.Items, shows in the XML.
    /// </summary>
    [System.Serializable]
    [XmlType("en.prefix", Namespace = "urn:hl7-org:v3")]
    public class enprefix : ENXP
    {
    }

    [System.Serializable]
    [XmlType("en.given", Namespace = "urn:hl7-org:v3")]
    public class engiven : ENXP
    {
    }

    [System.Serializable]
    [XmlType("en.family", Namespace = "urn:hl7-org:v3")]
    public class enfamily : ENXP
    {
    }

    [System.Serializable]
    [XmlType("en.suffix", Namespace = "urn:hl7-org:v3")]
    public class ensuffix : ENXP
    {
    }

    [System.Serializable]
    [XmlType("en.delimiter", Namespace = "urn:hl7-org:v3")]
    public class endelimiter : ENXP
    {
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class AD : ANY
    {
        /// <summary>
        /// As with EN, the element name comes from the part's class. The parts are written in array
        /// order, for example streetAddressLine, then postalCode, then city.
        /// </summary>
        [XmlElement("streetAddressLine", typeof(adxpstreetAddressLine))]
        [XmlElement("postalCode", typeof(adxppostalCode))]
        [XmlElement("city", typeof(adxpcity))]
        [XmlElement("country", typeof(adxpcountry))]
        public ADXP[] Items;
    }

    /// <summary>
    /// ADXP adds nothing to ST. Its subclasses exist only so that AD.Items can pick element names.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class ADXP : ST
    {
    }

    [System.Serializable]
    [XmlType("adxp.streetAddressLine", Namespace = "urn:hl7-org:v3")]
    public class adxpstreetAddressLine : ADXP
    {
    }

    [System.Serializable]
    [XmlType("adxp.postalCode", Namespace = "urn:hl7-org:v3")]
    public class adxppostalCode : ADXP
    {
    }

    [System.Serializable]
    [XmlType("adxp.city", Namespace = "urn:hl7-org:v3")]
    public class adxpcity : ADXP
    {
    }

    [System.Serializable]
    [XmlType("adxp.country", Namespace = "urn:hl7-org:v3")]
    public class adxpcountry : ADXP
    {
    }

    // ---------------------------------------------------------------- vocabulary

    [XmlType(Namespace = "urn:hl7-org:v3")] public enum CommunicationFunctionType { RCV, RSP, SND }
    /// <summary>
    /// An enum with one member fixes an attribute to that code. Because a C# enum field defaults to
    /// its first member, such an attribute is always written with that code even when left unset.
    /// </summary>
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum EntityClassDevice { DEV }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum EntityDeterminerSpecific { INSTANCE }
    /// <summary>
    /// Enums with several members also default to their first member, here INSTANCE, so a KIND
    /// determiner must be set explicitly.
    /// </summary>
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum EntityDeterminer { INSTANCE, KIND }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum EntityClass { PSN, ORG, DEV }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum EntityClassPerson { PSN }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum EntityClassOrganization { ORG }
    /// <summary>
    /// An unset moodCode of this type is written as EVN.
    /// </summary>
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum x_ActMoodIntentEvent { EVN, INT }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum ActClassControlAct { CACT }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum ActClassRegistration { REG }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum ActClassObservation { OBS }
    /// <summary>
    /// An unset ActMood is written as EVN, not as INT or RQO.
    /// </summary>
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum ActMood { EVN, INT, RQO }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum ActMoodRequest { RQO }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum ActRelationshipHasSubject { SUBJ }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum ParticipationTargetSubject { SBJ }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum ParticipationAuthorOriginator { AUT }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum RoleClassPatient { PAT }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum RoleClassContact { CON }
    [XmlType(Namespace = "urn:hl7-org:v3")] public enum RoleClassAssignedEntity { ASSIGNED }

    // ---------------------------------------------------------------- transmission wrapper

    /// <summary>
    /// Header common to every message: identification, interaction, sender and receivers.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public abstract class HL7Message
    {
        /// <summary>
        /// Message id, creation time and interaction id, which are written in this order before the
        /// routing elements.
        /// </summary>
        public II id;
        public TS creationTime;
        public II interactionId;
        /// <summary>
        /// The processing, mode and accept-ack codes are CS values. Each element is left out when
        /// null.
        /// </summary>
        public CS processingCode;
        public CS processingModeCode;
        public CS acceptAckCode;

        /// <summary>
        /// Receivers repeat as separate receiver elements, and a null array writes none.
        /// </summary>
        [XmlElement("receiver")]
        public MCCI_MT000100UV01Receiver[] receiver;

        /// <summary>
        /// There is a single sender.
        /// </summary>
        public MCCI_MT000100UV01Sender sender;

        [XmlElement("attentionLine")]
        public MCCI_MT000100UV01AttentionLine[] attentionLine;

        /// <summary>
        /// Version attribute of the XML transport, in HL7 usage a value such as "XML_1.0".
        /// </summary>
        [XmlAttribute]
        public string ITSVersion;
    }

    /// <summary>
    /// The application at either end of the message, named by one or more ids and an optional
    /// software name.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class MCCI_MT000100UV01Device
    {
        [XmlElement("id")]
        public II[] id;

        public SC softwareName;

        /// <summary>
        /// Both attributes use single-member enums, so every device is written as classCode DEV and
        /// determinerCode INSTANCE.
        /// </summary>
        [XmlAttribute]
        public EntityClassDevice classCode;

        [XmlAttribute]
        public EntityDeterminerSpecific determinerCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class MCCI_MT000100UV01Sender
    {
        public MCCI_MT000100UV01Device device;

        /// <summary>
        /// CommunicationFunctionType defaults to RCV, its first member, so a sender must have this
        /// set to SND or it is written as a receiver code.
        /// </summary>
        [XmlAttribute]
        public CommunicationFunctionType typeCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class MCCI_MT000100UV01Receiver
    {
        public MCCI_MT000100UV01Device device;

        /// <summary>
        /// Left unset, this is already RCV, the default of the enum.
        /// </summary>
        [XmlAttribute]
        public CommunicationFunctionType typeCode;
    }

    /// <summary>
    /// Extra keyword and value pairs in the header.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class MCCI_MT000100UV01AttentionLine
    {
        public SC keyWordText;

        /// <summary>
        /// Typed as ANY, so the includes on ANY let it hold, for example, a BL or an II. It is
        /// written with an xsi:type naming the actual type.
        /// </summary>
        public ANY value;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class MCCI_MT000300UV01Acknowledgement
    {
        /// <summary>
        /// Acknowledgement code. HL7 uses AA for accept and AE or AR for error or rejection.
        /// </summary>
        public CS typeCode;

        /// <summary>
        /// Each detail pairs a code with an explanatory text. There may be none.
        /// </summary>
        [XmlElement("acknowledgementDetail")]
        public MCCI_MT000300UV01AcknowledgementDetail[] acknowledgementDetail;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class MCCI_MT000300UV01AcknowledgementDetail
    {
        public CE code;

        public ED text;
    }

    // ---------------------------------------------------------------- PRPA_IN201307UV02 (query)

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    [XmlRoot(Namespace = "urn:hl7-org:v3", IsNullable = false)]
    public class PRPA_IN201307UV02 : HL7Message
    {
        /// <summary>
        /// The query body, with the reason codes and parameters.
        /// </summary>
        public PRPA_IN201307UV02QUQI_MT021001UV01ControlActProcess controlActProcess;
    }

    /// <summary>
    /// Control act of the query, with CACT as its class code.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201307UV02QUQI_MT021001UV01ControlActProcess
    {
        [XmlElement("reasonCode")]
        public CE[] reasonCode;

        /// <summary>
        /// Carries the query id, a status code and the parameters to search by.
        /// </summary>
        public PRPA_MT201307UV02QueryByParameter queryByParameter;

        [XmlAttribute]
        public ActClassControlAct classCode;

        /// <summary>
        /// With no value set, this is written as EVN.
        /// </summary>
        [XmlAttribute]
        public x_ActMoodIntentEvent moodCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_MT201307UV02QueryByParameter
    {
        public II queryId;

        public CS statusCode;

        public PRPA_MT201307UV02ParameterList parameterList;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_MT201307UV02ParameterList
    {
        /// <summary>
        /// Each patientIdentifier lists one or more ids to look up, plus an optional label in
        /// semanticsText.
        /// </summary>
        [XmlElement("patientIdentifier")]
        public PRPA_MT201307UV02PatientIdentifier[] patientIdentifier;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_MT201307UV02PatientIdentifier
    {
        [XmlElement("value")]
        public II[] value;

        public ST semanticsText;
    }

    // ---------------------------------------------------------------- PRPA_IN201308UV02 (query response)

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    [XmlRoot(Namespace = "urn:hl7-org:v3", IsNullable = false)]
    public class PRPA_IN201308UV02 : HL7Message
    {
        /// <summary>
        /// Acknowledgements of the query message itself. These are separate from the query's own
        /// outcome, which is in queryAck.
        /// </summary>
        [XmlElement("acknowledgement")]
        public MCCI_MT000300UV01Acknowledgement[] acknowledgement;

        /// <summary>
        /// Holds the matches, any detected issues and the query's outcome.
        /// </summary>
        public PRPA_IN201308UV02MFMI_MT700711UV01ControlActProcess controlActProcess;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201308UV02MFMI_MT700711UV01ControlActProcess
    {
        /// <summary>
        /// There is one subject per patient found. It is null when the reply contains no subject
        /// element.
        /// </summary>
        [XmlElement("subject")]
        public PRPA_IN201308UV02MFMI_MT700711UV01Subject1[] subject;

        /// <summary>
        /// Reasons attached to the answer, each carrying a detected-issue code.
        /// </summary>
        [XmlElement("reasonOf")]
        public PRPA_IN201308UV02MFMI_MT700711UV01Reason[] reasonOf;

        /// <summary>
        /// queryResponseCode reports how the query ended, for instance whether any record matched,
        /// and queryId echoes the request.
        /// </summary>
        public MFMI_MT700711UV01QueryAck queryAck;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201308UV02MFMI_MT700711UV01Subject1
    {
        public PRPA_IN201308UV02MFMI_MT700711UV01RegistrationEvent registrationEvent;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201308UV02MFMI_MT700711UV01RegistrationEvent
    {
        /// <summary>
        /// Period of the registration, as an interval timestamp.
        /// </summary>
        public IVL_TS effectiveTime;

        public PRPA_IN201308UV02MFMI_MT700711UV01Subject2 subject1;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201308UV02MFMI_MT700711UV01Subject2
    {
        /// <summary>
        /// The patient found, with their ids and a status code.
        /// </summary>
        public PRPA_MT201303UV02Patient patient;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_MT201303UV02Patient
    {
        [XmlElement("id")]
        public II[] id;

        public CS statusCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201308UV02MFMI_MT700711UV01Reason
    {
        public MCAI_MT900001UV01DetectedIssueEvent detectedIssueEvent;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class MCAI_MT900001UV01DetectedIssueEvent
    {
        /// <summary>
        /// The detected issue's code, read against its codeSystem.
        /// </summary>
        public CD code;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class MFMI_MT700711UV01QueryAck
    {
        public II queryId;

        public CS queryResponseCode;
    }

    // ---------------------------------------------------------------- PRPA_IN201311UV02 (record creation)

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    [XmlRoot(Namespace = "urn:hl7-org:v3", IsNullable = false)]
    public class PRPA_IN201311UV02 : HL7Message
    {
        /// <summary>
        /// The record-creation body: reason codes and the patient registration.
        /// </summary>
        public PRPA_IN201311UV02MFMI_MT700721UV01ControlActProcess controlActProcess;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201311UV02MFMI_MT700721UV01ControlActProcess
    {
        /// <summary>
        /// reasonCode repeats as separate elements, and a null array writes none.
        /// </summary>
        [XmlElement("reasonCode")]
        public CE[] reasonCode;

        public PRPA_IN201311UV02MFMI_MT700721UV01Subject1 subject;

        /// <summary>
        /// The same fixed class code as the query's control act. moodCode defaults to EVN.
        /// </summary>
        [XmlAttribute]
        public ActClassControlAct classCode;

        [XmlAttribute]
        public x_ActMoodIntentEvent moodCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201311UV02MFMI_MT700721UV01Subject1
    {
        /// <summary>
        /// Wraps the new registration. Here typeCode has one possible value (SUBJ).
        /// </summary>
        public PRPA_IN201311UV02MFMI_MT700721UV01RegistrationRequest registrationRequest;

        [XmlAttribute]
        public ActRelationshipHasSubject typeCode;

        /// <summary>
        /// This bool has no Specified flag, so it is always written, as false unless set.
        /// </summary>
        [XmlAttribute]
        public bool contextConductionInd;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201311UV02MFMI_MT700721UV01RegistrationRequest
    {
        /// <summary>
        /// Status of the registration, then the patient and its author.
        /// </summary>
        public CS statusCode;

        public PRPA_IN201311UV02MFMI_MT700721UV01Subject2 subject1;

        public MFMI_MT700721UV01Author2 author;

        [XmlAttribute]
        public ActClassRegistration classCode;

        /// <summary>
        /// Both attributes have one-member enums, so they are always REG and RQO.
        /// </summary>
        [XmlAttribute]
        public ActMoodRequest moodCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201311UV02MFMI_MT700721UV01Subject2
    {
        /// <summary>
        /// The patient to create, marked with the subject type code SBJ.
        /// </summary>
        public PRPA_MT201301UV02Patient patient;

        [XmlAttribute]
        public ParticipationTargetSubject typeCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_MT201301UV02Patient
    {
        /// <summary>
        /// The ids the patient will be known by, each written as a separate id element.
        /// </summary>
        [XmlElement("id")]
        public II[] id;

        public CS statusCode;

        /// <summary>
        /// Typed object but mapped to one element name. Only a PRPA_MT201301UV02Person can be
        /// stored here, written as patientPerson, and any other type cannot be serialized.
        /// </summary>
        [XmlElement("patientPerson", typeof(PRPA_MT201301UV02Person))]
        public object Item;

        /// <summary>
        /// The organisation providing care. It is omitted when null.
        /// </summary>
        public COCT_MT150003UV03Organization providerOrganization;

        /// <summary>
        /// Administrative observations attached to the patient, each as a separate subjectOf
        /// element.
        /// </summary>
        [XmlElement("subjectOf")]
        public PRPA_MT201301UV02Subject4[] subjectOf;

        [XmlAttribute]
        public RoleClassPatient classCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_MT201301UV02Person
    {
        /// <summary>
        /// Names, telecoms and addresses repeat as separate elements in array order. Each one is
        /// omitted when null.
        /// </summary>
        [XmlElement("name")]
        public PN[] name;

        [XmlElement("telecom")]
        public TEL[] telecom;

        /// <summary>
        /// Gender and birth time, each written once.
        /// </summary>
        public CE administrativeGenderCode;

        public TS birthTime;

        [XmlElement("addr")]
        public AD[] addr;

        /// <summary>
        /// Contacts of the patient.
        /// </summary>
        [XmlElement("contactParty")]
        public PRPA_MT201301UV02ContactParty[] contactParty;

        /// <summary>
        /// The determiner defaults to INSTANCE when unset, and classCode defaults to PSN.
        /// </summary>
        [XmlAttribute]
        public EntityClass classCode;

        [XmlAttribute]
        public EntityDeterminer determinerCode;
    }

    /// <summary>
    /// One contact of the patient: a relationship code and the person.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_MT201301UV02ContactParty
    {
        public CE code;

        /// <summary>
        /// As in the patient, only a COCT_MT030207UV07Person fits here, written as contactPerson.
        /// </summary>
        [XmlElement("contactPerson", typeof(COCT_MT030207UV07Person))]
        public object Item;

        /// <summary>
        /// Its classCode has only one value, CON.
        /// </summary>
        [XmlAttribute]
        public RoleClassContact classCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class COCT_MT030207UV07Person
    {
        /// <summary>
        /// The contact person's names and optional birth time.
        /// </summary>
        [XmlElement("name")]
        public PN[] name;

        public TS birthTime;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_MT201301UV02Subject4
    {
        /// <summary>
        /// Wraps one observation about the patient with the subject type SBJ.
        /// </summary>
        public PRPA_MT201301UV02AdministrativeObservation administrativeObservation;

        [XmlAttribute]
        public ParticipationTargetSubject typeCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_MT201301UV02AdministrativeObservation
    {
        /// <summary>
        /// The observation's code names what is observed.
        /// </summary>
        public CD code;

        /// <summary>
        /// Each time is typed SXCM_TS, so an IVL_TS placed here is written with its xsi:type.
        /// </summary>
        [XmlElement("effectiveTime")]
        public SXCM_TS[] effectiveTime;

        /// <summary>
        /// A value of any HL7 type, written with an xsi:type naming the class stored here.
        /// </summary>
        public ANY value;

        [XmlAttribute]
        public ActClassObservation classCode;

        /// <summary>
        /// If not set, this is written as EVN.
        /// </summary>
        [XmlAttribute]
        public ActMood moodCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class MFMI_MT700721UV01Author2
    {
        /// <summary>
        /// The practitioner registering the patient, with the author type code AUT.
        /// </summary>
        public COCT_MT090003UV01AssignedEntity assignedEntity;

        [XmlAttribute]
        public ParticipationAuthorOriginator typeCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class COCT_MT090003UV01AssignedEntity
    {
        /// <summary>
        /// Ids of the practitioner, with an optional role code.
        /// </summary>
        [XmlElement("id")]
        public II[] id;

        public CE code;

        /// <summary>
        /// Only a COCT_MT090003UV01Person can be stored here, written as assignedPerson.
        /// </summary>
        [XmlElement("assignedPerson", typeof(COCT_MT090003UV01Person))]
        public object Item;

        /// <summary>
        /// The organisation the practitioner acts for.
        /// </summary>
        public COCT_MT150003UV03Organization representedOrganization;

        [XmlAttribute]
        public RoleClassAssignedEntity classCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class COCT_MT090003UV01Person
    {
        /// <summary>
        /// Typed EN, so a PN placed here is written with xsi:type PN.
        /// </summary>
        [XmlElement("name")]
        public EN[] name;

        /// <summary>
        /// Both attributes are single-member enums, so they are fixed at PSN and INSTANCE.
        /// </summary>
        [XmlAttribute]
        public EntityClassPerson classCode;

        [XmlAttribute]
        public EntityDeterminerSpecific determinerCode;
    }

    /// <summary>
    /// An organisation: its ids, names and contacts. classCode and determinerCode are fixed at ORG
    /// and INSTANCE.
    /// </summary>
    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class COCT_MT150003UV03Organization
    {
        [XmlElement("id")]
        public II[] id;

        /// <summary>
        /// Names typed ON, each a separate name element.
        /// </summary>
        [XmlElement("name")]
        public ON[] name;

        /// <summary>
        /// Contacts of the organisation.
        /// </summary>
        [XmlElement("contactParty")]
        public COCT_MT150003UV03ContactParty[] contactParty;

        [XmlAttribute]
        public EntityClassOrganization classCode;

        [XmlAttribute]
        public EntityDeterminerSpecific determinerCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class COCT_MT150003UV03ContactParty
    {
        /// <summary>
        /// COCT_MT150003UV03Person has no members, so when set this is written as an empty
        /// contactPerson element.
        /// </summary>
        public COCT_MT150003UV03Person contactPerson;

        [XmlAttribute]
        public RoleClassContact classCode;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class COCT_MT150003UV03Person
    {
    }

    // ---------------------------------------------------------------- creation acknowledgements

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201311UV02_ResponseType
    {
        /// <summary>
        /// Which of the two acknowledgement elements arrived decides the type stored in Item. A
        /// caller tells the cases apart with a type test on Item.
        /// </summary>
        [XmlElement("PRPA_IN201312UV02", typeof(PRPA_IN201312UV02))]
        [XmlElement("PRPA_IN201313UV02", typeof(PRPA_IN201313UV02))]
        public object Item;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201312UV02 : HL7Message
    {
        /// <summary>
        /// Acknowledgements in this reply type, with their codes and details.
        /// </summary>
        [XmlElement("acknowledgement")]
        public MCCI_MT000300UV01Acknowledgement[] acknowledgement;
    }

    [System.Serializable]
    [XmlType(Namespace = "urn:hl7-org:v3")]
    public class PRPA_IN201313UV02 : HL7Message
    {
        /// <summary>
        /// The other reply type has the same shape. Only its element name and class differ.
        /// </summary>
        [XmlElement("acknowledgement")]
        public MCCI_MT000300UV01Acknowledgement[] acknowledgement;
    }
}
