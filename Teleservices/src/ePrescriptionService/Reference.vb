' Declares the SOAP messages and the WCF client that the ePrescription module calls. Each request
' class puts the LPS and BAM contexts and a message id in SOAP headers, and one element in the
' body; each response class reads back one body element. The contract is marked
' XmlSerializerFormat, so the XmlType, XmlRoot and XmlElement attributes on the data classes
' decide the XML names and namespaces. The client builds both its binding and its address from
' urlService("EPRESC") and hands every call straight to its channel.
Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace ePrescriptionService

    ' Client of the ePrescription teleservice (recording a prescription, searching the
    ' prescriptions of a patient or a prescriber), with the data types ePrescription and the
    ' prescription screens use.

    <XmlType([Namespace]:="urn:siram:eprescription")>
    Public Class PATIENT_EPRESCR
        Public NumNIR As String
        Public NumNIROD As String
        Public Rang As String
        Public DateNai As String
        Public Nom As String
        Public Prenom As String
    End Class

    <XmlType([Namespace]:="urn:siram:eprescription")>
    Public Class PRESCRIPTION_EPRESCR
        Public Numero As String
        Public DatePrescription As String
        Public Type As String
    End Class

    ''' <summary>One prescription found by a search.</summary>
    <XmlType([Namespace]:="urn:siram:eprescription")>
    Public Class ARRECHEPRESCR
        Public PATIENT As PATIENT_EPRESCR
        Public PRESCRIPTION As PRESCRIPTION_EPRESCR
    End Class

    ''' <summary>A prescription to record (built by the prescription screen).</summary>
    <XmlRoot("SE_CREEREPRESCR", [Namespace]:="urn:siram:eprescription")>
    Public Class SE_CREEREPRESCR_SE_CREEREPRESCR
        Inherits MessageXml
        Public PATIENT As PATIENT_EPRESCR
        Public PRESCRIPTION As PRESCRIPTION_EPRESCR
        ''' <summary>
        ''' Body elements other than PATIENT and PRESCRIPTION are not mapped to fields. They are
        ''' kept here as raw XML elements and written back out on serialization, so the
        ''' prescription's content needs no declared schema in this file.
        ''' </summary>
        <XmlAnyElement()> Public Contenu As System.Xml.XmlElement()
    End Class

    <XmlRoot([Namespace]:="urn:siram:eprescription")>
    Public Class SE_RECHEPRESCR
        Inherits MessageXml
        Public TypePrescription As String
        Public TypeDate As String
        Public DateDebut As String
        Public DateFin As String
        Public SousType As String
        ''' <summary>
        ''' rechercherEprescription leaves this Nothing when the search is not by patient.
        ''' XmlSerializer then writes no PATIENT element at all.
        ''' </summary>
        Public PATIENT As PATIENT_EPRESCR
    End Class

    <XmlRoot([Namespace]:="urn:siram:eprescription")>
    Public Class SE_REPRECHEPRESCR
        Inherits MessageXml
        ''' <summary>
        ''' Naming the element makes the array flat: each prescription found is a repeated
        ''' ARRECHEPRESCR element directly under this root, with no wrapping element around the
        ''' list.
        ''' </summary>
        <XmlElement("ARRECHEPRESCR")> Public Prescriptions As ARRECHEPRESCR()
    End Class

    <XmlRoot([Namespace]:="urn:siram:eprescription")>
    Public Class SE_REPCREEREPRESCR
        Inherits MessageXml
        ''' <summary>
        ''' A non-empty Numero is what AppelerCreerEPrescription treats as success. When it is
        ''' empty, Code and Libelle are written to the log instead.
        ''' </summary>
        Public Numero As String
        Public Code As String
        Public Libelle As String
    End Class

    ''' <summary>
    ''' With IsWrapped False, the body holds the SE_CREEREPRESCR element itself and no element named
    ''' after the operation. The three headers carry the namespaces of ServiceCommon.
    ''' </summary>
    <MessageContract(IsWrapped:=False)>
    Public Class creerEPrescriptionRequest
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_BAM)> Public ContexteBAM As ContexteBAM
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageBodyMember([Namespace]:="urn:siram:eprescription", Order:=0)> Public SE_CREEREPRESCR As SE_CREEREPRESCR_SE_CREEREPRESCR
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class creerEPrescriptionResponse
        <MessageBodyMember([Namespace]:="urn:siram:eprescription", Order:=0)> Public SE_REPCREEREPRESCR As SE_REPCREEREPRESCR
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class rechercherEPrescriptionRequest
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_BAM)> Public ContexteBAM As ContexteBAM
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageBodyMember([Namespace]:="urn:siram:eprescription", Order:=0)> Public SE_RECHEPRESCR As SE_RECHEPRESCR
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class rechercherEPrescriptionResponse
        <MessageBodyMember([Namespace]:="urn:siram:eprescription", Order:=0)> Public SE_REPRECHEPRESCR As SE_REPRECHEPRESCR
    End Class

    <ServiceContract([Namespace]:="urn:siram:eprescription", ConfigurationName:="ePrescriptionService.EPrescriptionService"), XmlSerializerFormat()>
    Public Interface EPrescriptionService
        ''' <summary>
        ''' ReplyAction "*" accepts the reply whatever action header the service puts on it.
        ''' </summary>
        <OperationContract(Action:="urn:siram:eprescription:creer", ReplyAction:="*")>
        Function creerEPrescription(ByVal request As creerEPrescriptionRequest) As creerEPrescriptionResponse
        <OperationContract(Action:="urn:siram:eprescription:rechercher", ReplyAction:="*")>
        Function rechercherEPrescription(ByVal request As rechercherEPrescriptionRequest) As rechercherEPrescriptionResponse
    End Interface

    Public Class EPrescriptionServiceClient
        Inherits ClientBase(Of EPrescriptionService)
        Implements EPrescriptionService

        Public Sub New()
            ' Because the constructor is given a binding and an address, the ConfigurationName
            ' entry in the configuration file is not read. preparerAppel can still adjust
            ' client.Endpoint before the first call.
            MyBase.New(bindingService(urlService("EPRESC")), New EndpointAddress(urlService("EPRESC")))
        End Sub

        Public Function creerEPrescription(request As creerEPrescriptionRequest) As creerEPrescriptionResponse Implements EPrescriptionService.creerEPrescription
            ' This is a blocking request/reply call. AppelerCreerEPrescription runs it on a
            ' background thread and reports the outcome through statutEPresc;
            ' rechercherEprescription calls it on the caller's own thread.
            Return Channel.creerEPrescription(request)
        End Function

        Public Function rechercherEPrescription(request As rechercherEPrescriptionRequest) As rechercherEPrescriptionResponse Implements EPrescriptionService.rechercherEPrescription
            Return Channel.rechercherEPrescription(request)
        End Function
    End Class

    ''' <summary>Answer of the consultation of a prescription: the prescription itself.</summary>
    <XmlType([Namespace]:="urn:siram:eprescription")>
    Public Class INFOPRESCRIPTION_SE_ARCONSEPRESCR
        ''' <summary>
        ''' The answer's child elements are kept as raw XML nodes, with no typed fields.
        ''' </summary>
        <XmlAnyElement()> Public Contenu As System.Xml.XmlElement()
    End Class

    ''' <summary>Answer of the consultation of a prescription: one change made to it.</summary>
    <XmlType([Namespace]:="urn:siram:eprescription")>
    Public Class INFOMODIFICATION_SE_ARCONSEPRESCR_INF_MODIF
        <XmlAnyElement()> Public Contenu As System.Xml.XmlElement()
    End Class

    ''' <summary>Answer of the consultation of a prescription: one dispensing of it.</summary>
    <XmlType([Namespace]:="urn:siram:eprescription")>
    Public Class INFOEXECUTION_SE_ARCONSEPRESCR_INF_EXEC
        <XmlAnyElement()> Public Contenu As System.Xml.XmlElement()
    End Class

End Namespace
