Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace ServiceIDIR

    ' Client of the INSi verification service (checking a stored INS against the identity traits),
    ' with the message and data types INSservice and accesINS use.

    <XmlType([Namespace]:="urn:siram:insi")>
    Public Class AssertionType
        ''' <summary>
        ''' This is a separate type from ServiceICIR.AssertionType even though the shape is the
        ''' same, so arrays built for the search client cannot be passed here as they are.
        ''' </summary>
        <XmlAnyElement()> Public Any As System.Xml.XmlElement()
    End Class

    <XmlType([Namespace]:="urn:siram:insi")>
    Public Class Matricule
        Public NumIdentifiant As String
        Public Cle As String
    End Class

    <XmlType([Namespace]:="urn:siram:insi")>
    Public Class IdentifiantNationalSante
        ''' <summary>
        ''' The INS to check: the individual's matricule together with the OID string that goes with
        ''' it.
        ''' </summary>
        Public IdIndividu As Matricule
        Public OID As String
    End Class

    <XmlType([Namespace]:="urn:siram:insi")>
    Public Class TraitsDIdentite
        Public NomNaissance As String
        ''' <summary>
        ''' All first names go in one string, unlike the repeated Prenom elements of the ICIR
        ''' search.
        ''' </summary>
        Public ListePrenom As String
        Public Sexe As String
        Public DateNaissance As String
        Public LieuNaissance As String
    End Class

    <XmlType([Namespace]:="urn:siram:insi")>
    Public Class Individu
        ''' <summary>
        ''' The supplied INS and the identity traits travel together, so the service can compare one
        ''' against the other.
        ''' </summary>
        Public INSFourni As IdentifiantNationalSante
        Public TraitsIdentiteIndividu As TraitsDIdentite
    End Class

    <XmlRoot([Namespace]:="urn:siram:insi")>
    Public Class Requete
        Inherits MessageXml
        ''' <summary>
        ''' The whole request is this single individual, sent as the VERIFINS body element.
        ''' </summary>
        Public IndividuVerifie As Individu
    End Class

    Public Class ReponseINS
        Inherits MessageXml
        ''' <summary>
        ''' The raw answer elements are kept as XML for the callers to save and read back.
        ''' </summary>
        <XmlAnyElement()> Public Any As System.Xml.XmlElement()
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class verifierInsAvecTraitsIdentite
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE), XmlArray("Security", [Namespace]:=ServiceCommon.NS_WSSE)> Public Security As AssertionType()
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageHeader([Namespace]:=ServiceCommon.NS_BAM)> Public ContexteBAM As ContexteBAM
        <MessageBodyMember([Namespace]:="urn:siram:insi", Order:=0)> Public VERIFINS As Requete
        Public Sub New()
        End Sub
        Public Sub New(sec As AssertionType(), lps As ContexteLPS, id As AttributedURIType, bam As ContexteBAM, req As Requete)
            ' The order is sec, lps, id, bam, the same as in the ICIR requests.
            Security = sec : ContexteLPS = lps : MessageID = id : ContexteBAM = bam : VERIFINS = req
        End Sub
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class verifierInsAvecTraitsIdentiteResponse
        <MessageBodyMember([Namespace]:="urn:siram:insi", Order:=0)> Public VERIFINSResponse As ReponseINS
    End Class

    <ServiceContract([Namespace]:="urn:siram:insi", ConfigurationName:="ServiceIDIR.DIRService"), XmlSerializerFormat()>
    Public Interface DIRService
        <OperationContract(Action:="urn:siram:insi:verifierInsAvecTraitsIdentite", ReplyAction:="*")>
        Function verifierInsAvecTraitsIdentite(ByVal request As verifierInsAvecTraitsIdentite) As verifierInsAvecTraitsIdentiteResponse
    End Interface

    Public Class DIRServiceClient
        Inherits ClientBase(Of DIRService)
        Implements DIRService

        Public Sub New()
            ' The binding and the address both come from the "IDIR" key.
            MyBase.New(bindingService(urlService("IDIR")), New EndpointAddress(urlService("IDIR")))
        End Sub

        Public Function verifierInsAvecTraitsIdentite(request As verifierInsAvecTraitsIdentite) As verifierInsAvecTraitsIdentiteResponse Implements DIRService.verifierInsAvecTraitsIdentite
            ' The message is forwarded as built, and the full response is returned; callers read
            ' VERIFINSResponse.
            Return Channel.verifierInsAvecTraitsIdentite(request)
        End Function
    End Class

End Namespace
