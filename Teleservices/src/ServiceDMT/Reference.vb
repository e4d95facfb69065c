Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace ServiceDMT

    ' Client of the DMTi teleservice (declaring the patient's regular doctor), with the message
    ' and data types DMTiService sends and reads.

    Public Enum type_nature
        R
        T
        D
    End Enum

    Public Enum long_civilite
        ''' <summary>
        ''' XmlEnum sets the text on the wire, so this member is sent and read as "1" and the next
        ''' as "2". Renaming the members does not change the XML, but changing the XmlEnum strings
        ''' does.
        ''' </summary>
        <XmlEnum("1")> Item1
        <XmlEnum("2")> Item2
    End Enum

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_NIR_cle_required
        ''' <summary>
        ''' cle is written as an attribute and Value as the element's text, giving one element that
        ''' carries its key as an attribute.
        ''' </summary>
        <XmlAttribute()> Public cle As String
        <XmlText()> Public Value As String
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_NIRcertifie
        <XmlAttribute()> Public cle As String
        ''' <summary>
        ''' DataType "date" makes the serializer write only the date part, with no time.
        ''' </summary>
        <XmlAttribute(DataType:="date")> Public dateCertification As Date
        ''' <summary>
        ''' XmlSerializer writes dateCertification only when this flag is True. Callers that fill
        ''' the date must also set the flag, or the attribute is left out. On reading, the
        ''' serializer sets the flag when the attribute is present.
        ''' </summary>
        <XmlIgnore()> Public dateCertificationSpecified As Boolean
        <XmlText()> Public Value As String
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_naissance
        <XmlAttribute()> Public rang As String
        <XmlText()> Public Value As String
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_nomDetaille
        Public nomFamille As String
        Public nomUsuel As String
        Public nomUsage As String
        Public prenom As String
        ''' <summary>
        ''' An enum field has no Specified flag, so it is always written. Left unset it holds 0,
        ''' which is Item1, so the element is sent as "1".
        ''' </summary>
        Public civilite As long_civilite
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_identite
        Public NIRcertifie As type_NIRcertifie
        Public nomDetaille As type_nomDetaille
        Public dateNaissance As type_naissance
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_beneficiaire
        Public identite As type_identite
        Public porteur As String
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_support_carte
        ''' <summary>
        ''' Without an XmlEnum attribute the member name itself is the wire value. An unset nature
        ''' holds 0, which is R, so "R" is sent.
        ''' </summary>
        Public nature As type_nature
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_organisme
        Public codeRegime As String
        Public codeCaisse As String
        Public codeCentre As String
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_contratAMO
        Public matriculeAssure As type_NIR_cle_required
        Public organismeAMO As type_organisme
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_donnees_vitale
        Public carte As type_support_carte
        Public beneficiaire As type_beneficiaire
        Public contratAMO As type_contratAMO
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_identifiantType
        <XmlAttribute()> Public cle As String
        <XmlText()> Public Value As String
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_situationFacturation
        Public identifiantFacturation As type_identifiantType
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_situationExercice
        Public situationFacturation As type_situationFacturation
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_porteur
        Public nomPatronymique As String
        Public prenomUsuel As String
        Public situationExercice As type_situationExercice
    End Class

    <XmlType([Namespace]:="urn:siram:dmt")>
    Public Class type_donnees_CPS
        Public porteur As type_porteur
    End Class

    <XmlRoot("teledeclarerMT", [Namespace]:="urn:siram:dmt")>
    Public Class type_teledeclarerMT
        Inherits MessageXml
        Public donneesVitale As type_donnees_vitale
        Public donneesCPS As type_donnees_CPS
    End Class

    ''' <summary>
    ''' The answer is kept as XML: DMTiService saves it and reads its REPMTRAIT element.
    ''' </summary>
    <XmlRoot("teledeclarerMTResponse", [Namespace]:="urn:siram:dmt")>
    Public Class type_teledeclarerMTResponse
        Inherits MessageXml
        ''' <summary>
        ''' XmlAnyElement gathers every child element the class does not bind, so the whole answer
        ''' is kept as raw XmlElements rather than typed fields.
        ''' </summary>
        <XmlAnyElement()> Public Any As System.Xml.XmlElement()
    End Class

    ''' <summary>
    ''' With IsWrapped False, the body member is written directly inside the SOAP body with no
    ''' operation wrapper. Each MessageHeader field becomes its own SOAP header in the namespace
    ''' given by the ServiceCommon constant.
    ''' </summary>
    <MessageContract(IsWrapped:=False)>
    Public Class TeledeclarerMTRequest
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_BAM)> Public ContexteBAM As ContexteBAM
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE)> Public Security As SecurityHeaderType
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageBodyMember([Namespace]:="urn:siram:dmt", Order:=0)> Public teledeclarerMT As type_teledeclarerMT
        Public Sub New()
        End Sub
        Public Sub New(lps As ContexteLPS, bam As ContexteBAM, sec As SecurityHeaderType, id As AttributedURIType, mt As type_teledeclarerMT)
            ' The parameter order here is lps, bam, sec, id. The ICIR, IDIR and ADRi requests take
            ' sec first, so check the order when copying calls between them.
            ContexteLPS = lps : ContexteBAM = bam : Security = sec : MessageID = id : teledeclarerMT = mt
        End Sub
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class TeledeclarerMTResponse
        <MessageBodyMember([Namespace]:="urn:siram:dmt", Order:=0)> Public teledeclarerMTResponse As type_teledeclarerMTResponse
    End Class

    ''' <summary>
    ''' XmlSerializerFormat makes WCF use XmlSerializer, which is why the Xml* attributes on the
    ''' data types decide the XML. ConfigurationName is the name configuration uses to refer to this
    ''' contract.
    ''' </summary>
    <ServiceContract([Namespace]:="urn:siram:dmt", ConfigurationName:="ServiceDMT.DMTService"), XmlSerializerFormat()>
    Public Interface DMTService
        ''' <summary>
        ''' ReplyAction "*" lets the reply be accepted whatever Action it carries.
        ''' </summary>
        <OperationContract(Action:="urn:siram:dmt:teledeclarerMT", ReplyAction:="*")>
        Function TeledeclarerMT(ByVal request As TeledeclarerMTRequest) As TeledeclarerMTResponse
    End Interface

    ''' <summary>
    ''' Client of the DMTi service; ServiceCommon.common_service_initialization sets its address.
    ''' </summary>
    Public Class DMTServiceClient
        Inherits ClientBase(Of DMTService)

        Public Sub New()
            ' The same "DMTi" key is passed to urlService for both the binding and the endpoint
            ' address, so the binding is chosen for the URL the client calls.
            MyBase.New(bindingService(urlService("DMTi")), New EndpointAddress(urlService("DMTi")))
        End Sub

        Public Function TeledeclarerMT(lps As ContexteLPS, bam As ContexteBAM, sec As SecurityHeaderType, id As AttributedURIType, mt As type_teledeclarerMT) As type_teledeclarerMTResponse
            ' Builds the unwrapped request from the five values and returns only the body object,
            ' dropping the message wrapper. Any communication or fault exception from the channel
            ' reaches the caller unchanged.
            Return Channel.TeledeclarerMT(New TeledeclarerMTRequest(lps, bam, sec, id, mt)).teledeclarerMTResponse
        End Function
    End Class

End Namespace
