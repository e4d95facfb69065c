Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace ServiceICIR

    ' Client of the INSi search service (finding a patient's INS from the Vitale card or from the
    ' identity traits), with the message and data types INSservice uses.

    <XmlType([Namespace]:="urn:siram:insi")>
    Public Class AssertionType
        ''' <summary>
        ''' The security content is whatever XmlElements the caller places here; the class adds no
        ''' structure of its own.
        ''' </summary>
        <XmlAnyElement()> Public Any As System.Xml.XmlElement()
    End Class

    <XmlType([Namespace]:="urn:siram:insi")>
    Public Class Matricule
        Public NumIdentifiant As String
        Public Cle As String
    End Class

    ''' <summary>
    ''' XmlRoot gives only the namespace, so on its own this class serializes under its class name.
    ''' Inside the request it travels as the RECVITALE body element.
    ''' </summary>
    <XmlRoot([Namespace]:="urn:siram:insi")>
    Public Class Beneficiaire
        Inherits MessageXml
        Public MatriculeIndividu As Matricule
        Public MatriculeOD As Matricule
        Public NomNaissance As String
        ''' <summary>
        ''' The birth date is a plain string, so its format is exactly what the caller writes;
        ''' nothing here parses or checks it.
        ''' </summary>
        Public DateNaissance As String
        Public RangNaissance As String
    End Class

    <XmlRoot([Namespace]:="urn:siram:insi")>
    Public Class TraitsDIdentite1
        Inherits MessageXml
        Public NomNaissance As String
        ''' <summary>
        ''' Each first name is written as its own repeated Prenom element. The IDIR traits instead
        ''' carry all first names in a single ListePrenom string.
        ''' </summary>
        <XmlElement("Prenom")> Public Prenom As String()
        Public Sexe As String
        Public DateNaissance As String
        Public LieuNaissance As String
    End Class

    ''' <summary>
    ''' An answer is kept as the XML it came as; INSservice saves it and reads it back.
    ''' </summary>
    Public Class ReponseINS
        Inherits MessageXml
        ''' <summary>
        ''' XmlAnyElement keeps every child of the answer as raw XML, to be saved and read back
        ''' later.
        ''' </summary>
        <XmlAnyElement()> Public Any As System.Xml.XmlElement()
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class rechercherInsAvecCarteVitale
        ''' <summary>
        ''' XmlArray makes the AssertionType array go out as one Security header in the WSSE
        ''' namespace, with the assertions as its children.
        ''' </summary>
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE), XmlArray("Security", [Namespace]:=ServiceCommon.NS_WSSE)> Public Security As AssertionType()
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageHeader([Namespace]:=ServiceCommon.NS_BAM)> Public ContexteBAM As ContexteBAM
        <MessageBodyMember([Namespace]:="urn:siram:insi", Order:=0)> Public RECVITALE As Beneficiaire
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The order is sec, lps, id, bam; each argument is stored as is in the matching header or
        ''' body field.
        ''' </summary>
        Public Sub New(sec As AssertionType(), lps As ContexteLPS, id As AttributedURIType, bam As ContexteBAM, ben As Beneficiaire)
            Security = sec : ContexteLPS = lps : MessageID = id : ContexteBAM = bam : RECVITALE = ben
        End Sub
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class rechercherInsAvecCarteVitaleResponse
        <MessageBodyMember([Namespace]:="urn:siram:insi", Order:=0)> Public RECVITALEResponse As ReponseINS
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class rechercherInsAvecTraitsIdentite
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE), XmlArray("Security", [Namespace]:=ServiceCommon.NS_WSSE)> Public Security As AssertionType()
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageHeader([Namespace]:=ServiceCommon.NS_BAM)> Public ContexteBAM As ContexteBAM
        ''' <summary>
        ''' The traits travel as the RECSANSVITALE body element, where the card search uses
        ''' RECVITALE.
        ''' </summary>
        <MessageBodyMember([Namespace]:="urn:siram:insi", Order:=0)> Public RECSANSVITALE As TraitsDIdentite1
        Public Sub New()
        End Sub
        Public Sub New(sec As AssertionType(), lps As ContexteLPS, id As AttributedURIType, bam As ContexteBAM, traits As TraitsDIdentite1)
            Security = sec : ContexteLPS = lps : MessageID = id : ContexteBAM = bam : RECSANSVITALE = traits
        End Sub
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class rechercherInsAvecTraitsIdentiteResponse
        <MessageBodyMember([Namespace]:="urn:siram:insi", Order:=0)> Public RECSANSVITALEResponse As ReponseINS
    End Class

    ''' <summary>
    ''' Both searches share this one contract and endpoint; only the Action and the body element
    ''' tell them apart.
    ''' </summary>
    <ServiceContract([Namespace]:="urn:siram:insi", ConfigurationName:="ServiceICIR.CIRService"), XmlSerializerFormat()>
    Public Interface CIRService
        <OperationContract(Action:="urn:siram:insi:rechercherInsAvecCarteVitale", ReplyAction:="*")>
        Function rechercherInsAvecCarteVitale(ByVal request As rechercherInsAvecCarteVitale) As rechercherInsAvecCarteVitaleResponse
        <OperationContract(Action:="urn:siram:insi:rechercherInsAvecTraitsIdentite", ReplyAction:="*")>
        Function rechercherInsAvecTraitsIdentite(ByVal request As rechercherInsAvecTraitsIdentite) As rechercherInsAvecTraitsIdentiteResponse
    End Interface

    ''' <summary>
    ''' Unlike ServiceDMT.DMTServiceClient, this client takes ready-built messages and returns whole
    ''' responses, so callers fill the headers themselves and read RECVITALEResponse or
    ''' RECSANSVITALEResponse.
    ''' </summary>
    Public Class CIRServiceClient
        Inherits ClientBase(Of CIRService)
        Implements CIRService

        Public Sub New()
            ' The binding and the address both come from the "ICIR" key.
            MyBase.New(bindingService(urlService("ICIR")), New EndpointAddress(urlService("ICIR")))
        End Sub

        Public Function rechercherInsAvecCarteVitale(request As rechercherInsAvecCarteVitale) As rechercherInsAvecCarteVitaleResponse Implements CIRService.rechercherInsAvecCarteVitale
            ' The request goes through the channel unchanged, and any exception propagates to the
            ' caller.
            Return Channel.rechercherInsAvecCarteVitale(request)
        End Function

        Public Function rechercherInsAvecTraitsIdentite(request As rechercherInsAvecTraitsIdentite) As rechercherInsAvecTraitsIdentiteResponse Implements CIRService.rechercherInsAvecTraitsIdentite
            Return Channel.rechercherInsAvecTraitsIdentite(request)
        End Function
    End Class

End Namespace
