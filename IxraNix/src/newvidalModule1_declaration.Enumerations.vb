' Declares the enumeration codes and the small data structures that the rest of this module uses
' to pass options, filters, alert levels and status values as Integers. All but three enumerations
' reserve -1 for a member ending in JNULL and number their real members from 0, so an unset value
' can be told apart from a real one. VidalAPIError, VidalProductID and VidalPathID depart from
' that pattern. The structures carry only Integer or array fields and no methods.
Partial Module newvidalModule1_declaration
#Region "Enums"
    ''' <summary>
    ''' A variable of this type that is never assigned reads 0, which is GENDER_MALE, not
    ''' GENDER_JNULL, so code that needs "unset" must assign -1 explicitly.
    ''' </summary>
    Enum gender
        GENDER_JNULL = -1
        GENDER_MALE = 0
        GENDER_FEMALE = 1
    End Enum
    ''' <summary>
    ''' Values 1 and 2 are separate duration ranges, while 3 covers any duration, so 3 is not a
    ''' third interval following 2.
    ''' </summary>
    Enum breastfeeding
        BREASTFEEDING_JNULL = -1
        BREASTFEEDING_NONE = 0
        BREASTFEEDING_LESS_THAN_ONE_MONTH = 1   ' less than one month
        BREASTFEEDING_MORE_THAN_ONE_MONTH = 2   ' more than one month
        BREASTFEEDING_ALL = 3   ' whatever the duration
    End Enum
    Enum ProductApiFilter
        PRODUCTAPIFILTER_JNULL = -1
        PRODUCTAPIFILTER_ALL = 0
    End Enum
    ''' <summary>
    ''' SEARCHPACKCODE_ALL is the last member (4) and comes after the four specific code kinds
    ''' numbered 0 to 3.
    ''' </summary>
    Enum searchPackCode
        SEARCHPACKCODE_JNULL = -1
        SEARCHPACKCODE_CIP7 = 0
        SEARCHPACKCODE_CIP13 = 1
        SEARCHPACKCODE_EAN = 2
        SEARCHPACKCODE_NATIONAL_DRUG_CODE = 3
        SEARCHPACKCODE_ALL = 4
    End Enum
    ''' <summary>
    ''' Numeric order does not follow length: 14 days is 0, 28 is 1, 7 is 2 and 84 is 3. For
    ''' example, SEVEN_DAYS (2) is greater than FOURTEEN_DAYS (0) as an Integer, so durations must
    ''' be compared by member, not by value.
    ''' </summary>
    Enum PrescriptionDuration
        PRESCRIPTIONDURATION_JNULL = -1
        PRESCRIPTIONDURATION_FOURTEEN_DAYS = 0
        PRESCRIPTIONDURATION_TWENTY_EIGHT_DAYS = 1
        PRESCRIPTIONDURATION_SEVEN_DAYS = 2
        PRESCRIPTIONDURATION_EIGHTY_FOUR_DAYS = 3
        PRESCRIPTIONDURATION_TWENTY_EIGHT_SPLITTED_IN_SEVEN_DAYS = 4
        PRESCRIPTIONDURATION_TWENTY_EIGHT_SPLITTED_IN_FOURTEEN_DAYS = 5
        PRESCRIPTIONDURATION_FOURTEEN_SPLITTED_IN_SEVEN_DAYS = 6
        PRESCRIPTIONDURATION_NOT_HOMOGENEOUS = 7
    End Enum
    ''' <summary>
    ''' Codes run from 0 through 15 without gaps, and a stored Integer keeps its meaning only while
    ''' every existing member keeps its value.
    ''' </summary>
    Enum ProductLineType
        PRODUCTLINETYPE_JNULL = -1
        PRODUCTLINETYPE_FR = 0
        PRODUCTLINETYPE_VXP = 1
        PRODUCTLINETYPE_VCD = 2
        PRODUCTLINETYPE_VDE = 3
        PRODUCTLINETYPE_VDEJ = 4
        PRODUCTLINETYPE_VXPJ = 5
        PRODUCTLINETYPE_PORTUGAL = 6
        PRODUCTLINETYPE_SPAIN = 7
        PRODUCTLINETYPE_BELGIUM_F = 8
        PRODUCTLINETYPE_BELGIUM_N = 9
        PRODUCTLINETYPE_BULGARIA = 10
        PRODUCTLINETYPE_BRASIL = 11
        PRODUCTLINETYPE_ABU_DHABI = 12
        PRODUCTLINETYPE_INTERNATIONAL = 13
        PRODUCTLINETYPE_HOPTIMAL = 14
        PRODUCTLINETYPE_ZAPI = 15
    End Enum
    Enum RecoDomainType
        RECODOMAINTYPE_JNULL = -1
        RECODOMAINTYPE_MAIN = 0
        RECODOMAINTYPE_APPENDIX = 1
    End Enum
    ''' <summary>
    ''' Only members 2 to 5 rise with the percentage they name (15, 35, 65, 100). LPPR and NR sit
    ''' below them, and 6 and 7 sit above, so numeric comparison is meaningful only within 2 to 5.
    ''' </summary>
    Enum RefundRate
        REFUNDRATE_JNULL = -1
        REFUNDRATE_LPPR = 0
        REFUNDRATE_NR = 1
        REFUNDRATE__15 = 2   ' 15% refund
        REFUNDRATE__35 = 3   ' 35% refund
        REFUNDRATE__65 = 4   ' 65% refund
        REFUNDRATE__100 = 5   ' 100% refund
        REFUNDRATE_UNSPECIFIED = 6   ' refund rate not specified
        REFUNDRATE_NOT_HOMOGENEOUS = 7   ' refund rates depend of boxes
    End Enum
    Enum ProductType
        PRODUCTTYPE_JNULL = -1
        PRODUCTTYPE_VIDAL = 0
        PRODUCTTYPE_DIETETIC = 1
        PRODUCTTYPE_VETERINARY = 2
        PRODUCTTYPE_NON_PHARMACEUTICAL = 3
        PRODUCTTYPE_ACCESSORY = 4
        PRODUCTTYPE_MISCELLANEOUS = 5
        PRODUCTTYPE_HOMEOPATHIC = 6
        PRODUCTTYPE_BALNEOLOGY = 7
    End Enum
    Enum UcdApiFilter
        UCDAPIFILTER_JNULL = -1
        UCDAPIFILTER_ALL = 0
        UCDAPIFILTER_HORSGHS = 1
        UCDAPIFILTER_RETROCESSION = 2
    End Enum
    ''' <summary>
    ''' There is no JNULL member here, and 0 means success, so an unassigned variable of this type
    ''' reads as VIDALAPI_OK.
    ''' </summary>
    Enum VidalAPIError
        VIDALAPI_OK = 0   ' no error / operation succeeds
        VIDALAPI_VERSION_MISMATCH = 1   ' version mismatch between jar and dll (java error)
        VIDALAPI_CANT_CREATE_JVM = 2   ' java virtual machine creation fails
        VIDALAPI_UNKNOWN_ERROR = 3
    End Enum
    ''' <summary>
    ''' The first three members are numbered in order from NORMAL, and HIGH follows at 3, so the
    ''' Integer order is not a ranking of rate size.
    ''' </summary>
    Enum VatRate
        VATRATE_JNULL = -1
        VATRATE_NORMAL = 0
        VATRATE_REDUCED = 1
        VATRATE_SUPER_REDUCED = 2
        VATRATE_HIGH = 3
    End Enum
    ''' <summary>
    ''' Safety alert status when processing
    ''' </summary>
    ''' <remarks></remarks>
    Enum SafetyAlertStatus
        ''' <summary>
        ''' UNAVAILABLE (2) is distinct from NO (0), so a check for "no safety alert" should not
        ''' treat 2 the same as 0.
        ''' </summary>
        SAFETYALERTSTATUS_JNULL = -1
        SAFETYALERTSTATUS_NO = 0   ' no safety alert
        SAFETYALERTSTATUS_YES = 1   ' safety alerts are available
        SAFETYALERTSTATUS_UNAVAILABLE = 2
    End Enum
    ''' <summary>
    ''' Types of ingredient
    ''' </summary>
    ''' <remarks></remarks>
    Enum substanceType
        ''' <summary>
        ''' The codes here do not match SubstanceRole below: here 0 is active principle and 2 is any
        ''' ingredient, whereas there 0 is either and 2 is active principle. Casting an Integer from
        ''' one type to the other therefore swaps meanings.
        ''' </summary>
        SUBSTANCETYPE_JNULL = -1
        SUBSTANCETYPE_ACTIVE_PRINCIPLE = 0   ' active principle only
        SUBSTANCETYPE_EXCIPIENT = 1   ' excipient only
        SUBSTANCETYPE_ACTIVE_EXCIPIENT = 2   ' any kind of ingredient
    End Enum
    ''' <summary>
    ''' Values 0, 1 and 3 are download stages, while 2, 4, 5 and 6 are error or refusal states, so
    ''' the values do not form a progression in numeric order.
    ''' </summary>
    Enum UpdateState
        UPDATESTATE_JNULL = -1
        UPDATESTATE_NO_DOWNLOAD = 0   ' nothing is downloaded yet
        UPDATESTATE_DOWNLOADING = 1   ' downloading is in progress
        UPDATESTATE_DOWNLOAD_ERROR = 2
        UPDATESTATE_DOWNLOADED = 3
        UPDATESTATE_INVALID_OR_NOT_FOUND_LOCAL_UPDATE = 4
        UPDATESTATE_UPDATE_INSTALL_ERROR = 5
        UPDATESTATE_UPDATE_NOT_ALLOWED = 6
    End Enum
    ''' <summary>
    ''' The value -1 is named INVALID_VIDAL_PRODUCTID rather than JNULL. For ids 0 to 4, each SDK
    ''' variant is the plain id plus 5; for example, VIDALEXPERT_PRODUCTID 2 pairs with
    ''' VIDALEXPERT_SDK_PRODUCTID 7. ABU_DHABI breaks that rule, pairing 10 with 11.
    ''' </summary>
    Enum VidalProductID
        INVALID_VIDAL_PRODUCTID = -1
        VIDALCD_PRODUCTID = 0
        VIDALDENTAIRE_PRODUCTID = 1
        VIDALEXPERT_PRODUCTID = 2
        VIDALDENTAIRE_NETWORK_PRODUCTID = 3
        VIDALEXPERT_NETWORK_PRODUCTID = 4
        VIDALCD_SDK_PRODUCTID = 5
        VIDALDENTAIRE_SDK_PRODUCTID = 6
        VIDALEXPERT_SDK_PRODUCTID = 7
        VIDALDENTAIRE_NETWORK_SDK_PRODUCTID = 8
        VIDALEXPERT_NETWORK_SDK_PRODUCTID = 9
        ABU_DHABI_PRODUCTID = 10
        ABU_DHABI_SDK_PRODUCTID = 11
    End Enum
    ''' <summary>
    ''' NONE is 0, so an unassigned filter applies no filtering. According to the member comment,
    ''' ONLY_FUTURE_EVENTS drops the current event.
    ''' </summary>
    Enum reimbursementScheduleFilter
        REIMBURSEMENTSCHEDULEFILTER_JNULL = -1
        REIMBURSEMENTSCHEDULEFILTER_NONE = 0   ' no filter
        REIMBURSEMENTSCHEDULEFILTER_ONLY_FUTURE_EVENTS = 1   ' remove current event from returned list if any exists
    End Enum
    ''' <summary>
    ''' Defines the position of a substance in a drug product
    ''' </summary>
    ''' <remarks></remarks>
    Enum SubstanceRole
        ''' <summary>
        ''' Here 0 means undefined (either role), unlike substanceType, where 0 is active principle
        ''' only.
        ''' </summary>
        SUBSTANCEROLE_JNULL = -1
        SUBSTANCEROLE_ACTIVE_PRINCIPLE_OR_EXCIPIENT = 0   ' undefined
        SUBSTANCEROLE_EXCIPIENT = 1   ' excipient
        SUBSTANCEROLE_ACTIVE_PRINCIPLE = 2   ' active principle
    End Enum
    ''' <summary>
    ''' There is no negative member, and 0 is a real path id, so an unset variable selects
    ''' VIDALPATH_VIDALAPI_DLL.
    ''' </summary>
    Enum VidalPathID
        VIDALPATH_VIDALAPI_DLL = 0
        VIDALPATH_VIDALAPI_LIB_DIR = 1
        VIDALPATH_VIDALAPI_JVM_LAUNCH_DIR = 2
        VIDALPATH_VIDALAPI_JVM_NATIVE_DIR = 3
        VIDALPATH_VIDALAPI_JVM_DLL = 4
    End Enum
    ''' <summary>
    ''' Values 1 to 5 rise from insufficient to major, while 0 means undefined, so only 1 to 5 can
    ''' be compared as levels.
    ''' </summary>
    Enum SmrDegree
        SMRDEGREE_JNULL = -1
        SMRDEGREE_UNDEFINED = 0   ' NA or not defined
        SMRDEGREE_INSUFFICIENT = 1   ' Never reimbursable as insufficient SMR
        SMRDEGREE_LOW = 2   ' Low SMR
        SMRDEGREE_MODERATE = 3   ' Moderate SMR
        SMRDEGREE_IMPORTANT = 4   ' Important SMR
        SMRDEGREE_MAJOR = 5   ' Major SMR
    End Enum
    Enum packApiFilter
        PACKAPIFILTER_JNULL = -1
        PACKAPIFILTER_ALL = 0   ' no filter
    End Enum
    ''' <summary>
    ''' Units 1 to 6 run from the largest unit (years) down to the smallest (minutes). A larger code
    ''' therefore means a smaller unit, not a longer age.
    ''' </summary>
    Enum UnitType
        UNITTYPE_JNULL = -1
        UNITTYPE_UNDEFINED = 0
        UNITTYPE_YEARS = 1   ' age unit is years
        UNITTYPE_MONTHS = 2   ' age unit is months
        UNITTYPE_WEEKS = 3   ' age unit is weeks
        UNITTYPE_DAYS = 4   ' age unit is days
        UNITTYPE_HOURS = 5   ' age unit is hours
        UNITTYPE_MINUTES = 6   ' age unit is minutes
    End Enum
    ''' <summary>
    ''' The digit in a member name is not its value: VIGILANCE_VIGILANCE_5 is stored as 4, no level
    ''' 4 exists, and a stored 5 means UNSPECIFIED.
    ''' </summary>
    Enum Vigilance
        VIGILANCE_JNULL = -1
        VIGILANCE_VIGILANCE_0 = 0
        VIGILANCE_VIGILANCE_1 = 1   ' vigilance 1 product
        VIGILANCE_VIGILANCE_2 = 2   ' vigilance 2 product
        VIGILANCE_VIGILANCE_3 = 3   ' vigilance 3 product
        VIGILANCE_VIGILANCE_5 = 4   ' vigilance 5 product
        VIGILANCE_UNSPECIFIED = 5   ' vigilance is not specified
    End Enum
    ''' <summary>
    ''' Only 0 to 3 are actual alert kinds, while 4 is no alert and 5 is unknown. A test for "any
    ''' alert" must therefore check 0 to 3, not just whether the value is non-zero.
    ''' </summary>
    Enum SummarizedInteractionAlert
        SUMMARIZEDINTERACTIONALERT_JNULL = -1
        SUMMARIZEDINTERACTIONALERT_TAKE_INTO_ACCOUNT = 0   ' interaction to be taken into account
        SUMMARIZEDINTERACTIONALERT_PRECAUTION_USE = 1   ' precaution of use
        SUMMARIZEDINTERACTIONALERT_DISADVISES_ASSOCIATION = 2   ' association is disadvised
        SUMMARIZEDINTERACTIONALERT_CONTRAINDICATIONS = 3
        SUMMARIZEDINTERACTIONALERT_NO_ALERT = 4
        SUMMARIZEDINTERACTIONALERT_UNKNOWN_ALERT = 5
    End Enum
    ''' <summary>
    ''' In this enumeration and the other HAS/NO/UNKNOWN alert enumerations below, HAS_ALERT is 0.
    ''' An unassigned variable of any of these types therefore reads as an alert.
    ''' </summary>
    Enum SummarizedAllergyAlert
        SUMMARIZEDALLERGYALERT_JNULL = -1
        SUMMARIZEDALLERGYALERT_HAS_ALERT = 0
        SUMMARIZEDALLERGYALERT_NO_ALERT = 1
        SUMMARIZEDALLERGYALERT_UNKNOWN_ALERT = 2   ' Unknown
    End Enum
    ''' <summary>
    ''' This enumeration breaks the HAS/NO/UNKNOWN layout: NO_ALERT is 3 rather than 1, and 0 is a
    ''' relative contra-indication. A single Integer test for "no alert" cannot serve both layouts.
    ''' </summary>
    Enum SummarizedContraIndicationAlert
        SUMMARIZEDCONTRAINDICATIONALERT_JNULL = -1
        SUMMARIZEDCONTRAINDICATIONALERT_RELATIVE_ALERT = 0   ' Relative contra-indication
        SUMMARIZEDCONTRAINDICATIONALERT_ABSOLUTE_ALERT = 1   ' Absolute contra-indication
        SUMMARIZEDCONTRAINDICATIONALERT_UNKNOWN_ALERT = 2   ' Unknown contra-indication
        SUMMARIZEDCONTRAINDICATIONALERT_NO_ALERT = 3   ' No contra-indication
    End Enum
    Enum SummarizedPhysicoChemicalAlert
        SUMMARIZEDPHYSICOCHEMICALALERT_JNULL = -1
        SUMMARIZEDPHYSICOCHEMICALALERT_HAS_ALERT = 0
        SUMMARIZEDPHYSICOCHEMICALALERT_NO_ALERT = 1
        SUMMARIZEDPHYSICOCHEMICALALERT_UNKNOWN_ALERT = 2
    End Enum
    Enum SummarizedPosologyAlert
        SUMMARIZEDPOSOLOGYALERT_JNULL = -1
        SUMMARIZEDPOSOLOGYALERT_HAS_ALERT = 0
        SUMMARIZEDPOSOLOGYALERT_NO_ALERT = 1
        SUMMARIZEDPOSOLOGYALERT_UNKNOWN_ALERT = 2
    End Enum
    Enum SummarizedRedundantInteractionAlert
        SUMMARIZEDREDUNDANTINTERACTIONALERT_JNULL = -1
        SUMMARIZEDREDUNDANTINTERACTIONALERT_HAS_ALERT = 0   ' redundant interaction
        SUMMARIZEDREDUNDANTINTERACTIONALERT_NO_ALERT = 1   ' no redundant interaction
        SUMMARIZEDREDUNDANTINTERACTIONALERT_UNKNOWN_ALERT = 2   ' Unknown redundancy
    End Enum
    Enum SummarizedPrecautionAlert
        SUMMARIZEDPRECAUTIONALERT_JNULL = -1
        SUMMARIZEDPRECAUTIONALERT_HAS_ALERT = 0
        SUMMARIZEDPRECAUTIONALERT_NO_ALERT = 1
        SUMMARIZEDPRECAUTIONALERT_UNKNOWN_ALERT = 2
    End Enum
#End Region        ' declaration des enums.
#Region "declaration des struct"
    ''' <summary>
    ''' Vidal products that user ask for download
    ''' </summary>
    ''' <remarks></remarks>
    Structure VidalProducts
        ''' <summary>
        ''' The array field is Nothing in a new instance and must be sized with ReDim before
        ''' indexing. Copying the structure copies only the array reference, so copies share the
        ''' array's elements.
        ''' </summary>
        Dim count, productId0, productId1, productId2, productId3, productId4, productId5 As Integer
        Dim productId() As Integer
    End Structure
    ''' <summary>
    ''' Both arrays start as Nothing, and the structure does not tie their lengths together.
    ''' </summary>
    Structure cicip
        Dim pid() As Integer
        Dim cip() As String
    End Structure
    ''' <summary>
    ''' From here on, each structure holds a single Integer named internal. Being value types, they
    ''' are copied on assignment, and a new instance holds 0. Although many of the names echo an
    ''' enumeration above, the field is a plain Integer, so nothing limits it to that enumeration's
    ''' members.
    ''' </summary>
    Structure VigilanceList
        Dim internal As Integer
    End Structure
    Structure UpdateStateList
        Dim internal As Integer
    End Structure
    Structure UcdApiFilterList
        Dim internal As Integer
    End Structure
    Structure RecoDomainTypeList
        Dim internal As Integer
    End Structure
    Structure PrescriptionModeList
        Dim internal As Integer
    End Structure
    Structure ProductApiFilterList
        Dim internal As Integer
    End Structure
    Structure VatRateList
        Dim internal As Integer
    End Structure
    Structure SummarizedAllergyAlertList
        Dim internal As Integer
    End Structure
    Structure SummarizedContraIndicationAlertList
        Dim internal As Integer
    End Structure
    Structure SummarizedInteractionAlertList
        Dim internal As Integer
    End Structure
    Structure SummarizedPhysicoChemicalAlertList
        Dim internal As Integer
    End Structure
    Structure SummarizedPosologyAlertList
        Dim internal As Integer
    End Structure
    Structure SummarizedPrecautionAlertList
        Dim internal As Integer
    End Structure
    Structure SummarizedRedundantInteractionAlertList
        Dim internal As Integer
    End Structure
    Structure SearchPackCodeList
        Dim internal As Integer
    End Structure
    Structure SafetyAlertStatusList
        Dim internal As Integer
    End Structure
    Structure SubstanceRoleList
        Dim internal As Integer
    End Structure
    Structure SubstanceTypeList
        Dim internal As Integer
    End Structure
    ''' <summary>
    ''' This type and ProductContraIndicationEppList share the same layout but are distinct types.
    ''' One cannot be passed where the other is expected without copying internal across.
    ''' </summary>
    Structure ProductContraIndicationEppListList
        Dim internal As Integer
    End Structure
    Structure ProductContraIndicationEppList
        Dim internal As Integer
    End Structure
    Structure ProductGenericGroup
        Dim internal As Integer
    End Structure
    Structure ProductGenericGroupList
        Dim internal As Integer
    End Structure
    Structure ProductTypeList
        Dim internal As Integer
    End Structure
    ''' <summary>
    ''' Route and RouteList, like the other single and List pairs, differ in type only; both hold
    ''' one Integer.
    ''' </summary>
    Structure Route
        Dim internal As Integer
    End Structure
    Structure RouteList
        Dim internal As Integer
    End Structure
    Structure SmrDegreeList
        Dim internal As Integer
    End Structure
    Structure UnitTypeList
        Dim internal As Integer
    End Structure
    Structure RefundRateList
        Dim internal As Integer
    End Structure
    Structure PrescriptionDurationList
        Dim internal As Integer
    End Structure
    Structure documentTypeList
        Dim internal As Integer
    End Structure
    ''' <summary>
    ''' Vidal and VidalList have identical layouts, so converting between them means copying the
    ''' internal field explicitly.
    ''' </summary>
    Structure Vidal
        Dim internal As Integer
    End Structure
    Structure VidalList
        Dim internal As Integer
    End Structure
    Structure ProductLineTypeList
        Dim internal As Integer
    End Structure
    ''' <summary>
    ''' The single Integer field starts at 0 in a new instance, as it does in every structure of
    ''' this shape.
    ''' </summary>
    Structure ReimbursementScheduleFilterList
        Dim internal As Integer
    End Structure
#End Region
End Module
