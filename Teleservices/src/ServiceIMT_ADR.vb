Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

' Clients of two teleservices at the library's top level, as their callers name them:
' - IMTi (the patient's declared doctor): DMTServiceClient.LireMT, used by IMTservice;
' - ADRi (the patient's rights): ADRServicePortTypeClient.acquerirLesDroits, used by AdrService.
' The answers are kept as the XML they came as: both callers save them and read them back.

#Region "IMTi"

''' <summary>
''' These types are declared outside any Namespace block, so they sit at the project's root
''' namespace, apart from the ServiceXXX namespaces.
''' </summary>
<XmlType([Namespace]:="urn:siram:imt")>
Public Class Matricule_SI_REQMT
    Public Num As String
    Public Cle As String
End Class

<XmlType([Namespace]:="urn:siram:imt")>
Public Class Couverture_SI_REQMT
    Public GrandRegime As String
    Public Organisme As String
    Public EntiteGestion As String
End Class

<XmlType([Namespace]:="urn:siram:imt")>
Public Class Beneficiaire_SI_REQMT
    ''' <summary>
    ''' Nir and NirOD share one matricule shape, each a number with its key as separate strings.
    ''' </summary>
    Public Nir As Matricule_SI_REQMT
    Public NirOD As Matricule_SI_REQMT
    ''' <summary>
    ''' DateNai and RangNai are strings, so their format is whatever the caller writes.
    ''' </summary>
    Public DateNai As String
    Public RangNai As String
    Public COUVERTURE As Couverture_SI_REQMT
End Class

<XmlRoot("REQMT", [Namespace]:="urn:siram:imt")>
Public Class SI_REQMT_SI_REQMT
    Inherits MessageXml
    Public Temps As Date
    ''' <summary>
    ''' Temps is written only when this flag is True. It defaults to False, so an unset request
    ''' carries no Temps element.
    ''' </summary>
    <XmlIgnore()> Public TempsSpecified As Boolean
    Public BENEFICIAIRE As Beneficiaire_SI_REQMT
End Class

''' <summary>
''' One any-element holder serves the replies of both IMTi and ADRi, keeping their content as raw
''' XML.
''' </summary>
Public Class ReponseXml
    Inherits MessageXml
    <XmlAnyElement()> Public Any As System.Xml.XmlElement()
End Class

''' <summary>
''' The headers here are ordered lps, sec, bam, id, which differs from the ADRi request below.
''' </summary>
<MessageContract(IsWrapped:=False)>
Public Class InfoMTRequest
    <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
    <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE)> Public Security As SecurityHeaderType
    <MessageHeader([Namespace]:=ServiceCommon.NS_BAM)> Public ContexteBAM As ContexteBAM
    <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
    <MessageBodyMember([Namespace]:="urn:siram:imt", Order:=0)> Public REQMT As SI_REQMT_SI_REQMT
    Public Sub New()
    End Sub
    Public Sub New(lps As ContexteLPS, sec As SecurityHeaderType, bam As ContexteBAM, id As AttributedURIType, req As SI_REQMT_SI_REQMT)
        ContexteLPS = lps : Security = sec : ContexteBAM = bam : MessageID = id : REQMT = req
    End Sub
End Class

<MessageContract(IsWrapped:=False)>
Public Class InfoMTResponse
    ''' <summary>
    ''' The IMTi answer is read from the REPMT body element.
    ''' </summary>
    <MessageBodyMember([Namespace]:="urn:siram:imt", Order:=0)> Public REPMT As ReponseXml
End Class

''' <summary>
''' The ConfigurationName has no namespace prefix, unlike the contracts declared inside the
''' ServiceXXX namespaces.
''' </summary>
<ServiceContract([Namespace]:="urn:siram:imt", ConfigurationName:="IMTiService"), XmlSerializerFormat()>
Public Interface IMTiService
    <OperationContract(Action:="urn:siram:imt:lireMT", ReplyAction:="*")>
    Function LireMT(ByVal request As InfoMTRequest) As InfoMTResponse
End Interface

''' <summary>
''' This calls IMTi, not DMTi. Being at the root namespace, it is a different class from
''' ServiceDMT.DMTServiceClient, so code that imports both must qualify the name.
''' </summary>
Public Class DMTServiceClient
    Inherits ClientBase(Of IMTiService)
    Implements IMTiService

    Public Sub New()
        ' The binding and the address both come from the "IMTi" key.
        MyBase.New(bindingService(urlService("IMTi")), New EndpointAddress(urlService("IMTi")))
    End Sub

    Public Function LireMT(request As InfoMTRequest) As InfoMTResponse Implements IMTiService.LireMT
        ' The prepared message is forwarded unchanged, and the caller reads REPMT from the result.
        Return Channel.LireMT(request)
    End Function
End Class

#End Region

#Region "ADRi"

''' <summary>
''' The ADRi types use the HR5 namespace, not a urn:siram one.
''' </summary>
<XmlType([Namespace]:="http://www.InterRegimes.fr/HR5")>
Public Class Matricule_SE_REQ_ADR
    Public Num As String
    Public Cle As String
End Class

<XmlType([Namespace]:="http://www.InterRegimes.fr/HR5")>
Public Class SituationAdministrativeAMO_SE_REQ_ADR
    Public RangdeNaissance As String
End Class

<XmlType([Namespace]:="http://www.InterRegimes.fr/HR5")>
Public Class Assure_SE_REQ_ADR
    Public NIRassure As Matricule_SE_REQ_ADR
End Class

<XmlType([Namespace]:="http://www.InterRegimes.fr/HR5")>
Public Class BeneficiaireDeSoins_SE_REQ_ADR
    ''' <summary>
    ''' The beneficiary's certified NIR and the insured person's NIRassure (in Assure) use the same
    ''' number-and-key shape.
    ''' </summary>
    Public NIRcertifie As Matricule_SE_REQ_ADR
    Public DatedeNaissance As String
    Public SituationAdministrativeAMO As SituationAdministrativeAMO_SE_REQ_ADR
    Public Assure As Assure_SE_REQ_ADR
End Class

<XmlRoot("SE_REQ_ADR", [Namespace]:="http://www.InterRegimes.fr/HR5")>
Public Class Requete_SE_REQ_ADR
    Inherits MessageXml
    ''' <summary>
    ''' The reference date is a string, so the caller's own formatting is what the service receives.
    ''' </summary>
    Public DatedeReference As String
    Public BeneficiaireDeSoins As BeneficiaireDeSoins_SE_REQ_ADR
End Class

<MessageContract(IsWrapped:=False)>
Public Class acquerirLesDroitsRequest
    <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE)> Public Security As SecurityHeaderType
    <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
    <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
    <MessageHeader([Namespace]:=ServiceCommon.NS_BAM)> Public ContexteBAM As ContexteBAM
    ''' <summary>
    ''' The request travels as the SE_REQ_ADR body element, matching the XmlRoot name of
    ''' Requete_SE_REQ_ADR.
    ''' </summary>
    <MessageBodyMember([Namespace]:="http://www.InterRegimes.fr/HR5", Order:=0)> Public SE_REQ_ADR As Requete_SE_REQ_ADR
    Public Sub New()
    End Sub
    Public Sub New(sec As SecurityHeaderType, lps As ContexteLPS, id As AttributedURIType, bam As ContexteBAM, req As Requete_SE_REQ_ADR)
        Security = sec : ContexteLPS = lps : MessageID = id : ContexteBAM = bam : SE_REQ_ADR = req
    End Sub
End Class

<MessageContract(IsWrapped:=False)>
Public Class acquerirLesDroitsResponse
    ''' <summary>
    ''' The rights answer is read from the SE_INFO_ADR body element as raw XML.
    ''' </summary>
    <MessageBodyMember([Namespace]:="http://www.InterRegimes.fr/HR5", Order:=0)> Public SE_INFO_ADR As ReponseXml
End Class

<ServiceContract([Namespace]:="http://www.InterRegimes.fr/HR5", ConfigurationName:="ADRServicePortType"), XmlSerializerFormat()>
Public Interface ADRServicePortType
    ''' <summary>
    ''' The Action here is the bare operation name, not a URN as in the urn:siram contracts.
    ''' </summary>
    <OperationContract(Action:="acquerirLesDroits", ReplyAction:="*")>
    Function acquerirLesDroits(ByVal request As acquerirLesDroitsRequest) As acquerirLesDroitsResponse
End Interface

Public Class ADRServicePortTypeClient
    Inherits ClientBase(Of ADRServicePortType)
    Implements ADRServicePortType

    Public Sub New()
        ' The binding and the address both come from the "ADRi" key.
        MyBase.New(bindingService(urlService("ADRi")), New EndpointAddress(urlService("ADRi")))
    End Sub

    Public Function acquerirLesDroits(request As acquerirLesDroitsRequest) As acquerirLesDroitsResponse Implements ADRServicePortType.acquerirLesDroits
        Return Channel.acquerirLesDroits(request)
    End Function
End Class

#End Region
