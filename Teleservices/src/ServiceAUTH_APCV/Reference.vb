Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace ServiceAUTH_APCV

    ' Client of the ApCV (Vitale application) authentication service: opening, restoring and
    ' closing a patient's ApCV context, with the data types ApcvService reads.

    Public Enum TypeCarteType
        ''' <summary>
        ''' Card types are serialized by member name, so the XML carries R, T or D, and a reply with
        ''' any other value fails to deserialize.
        ''' </summary>
        R
        T
        D
    End Enum

    Public Enum CodeStatutRestituerContexteApCVType
        ''' <summary>
        ''' XmlEnum maps these members to the literal codes 0 and 1 on the wire; Item0 and Item1
        ''' exist only as VB names.
        ''' </summary>
        <XmlEnum("0")> Item0
        <XmlEnum("1")> Item1
    End Enum

    Public Enum CodeStatutDetruireContexteApCVType
        ''' <summary>
        ''' Same 0/1 mapping, for the status of destroying a context.
        ''' </summary>
        <XmlEnum("0")> Item0
        <XmlEnum("1")> Item1
    End Enum

    ''' <summary>
    ''' Every data type here is bound to the same namespace literal as ApcvAuthNs.NS, so the
    ''' elements serialize in the namespace the message bodies declare.
    ''' </summary>
    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class NIRType
        ''' <summary>
        ''' cle is written as an attribute and Value as the element text, so the NIR goes out as a
        ''' single element carrying its key as an attribute.
        ''' </summary>
        <XmlAttribute()> Public cle As String
        <XmlText()> Public Value As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class DateNaissanceType
        ''' <summary>
        ''' rang is an attribute next to the date text.
        ''' </summary>
        <XmlAttribute()> Public rang As String
        <XmlText()> Public Value As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class OrganismeAMOType
        Public codeRegime As String
        Public codeCaisse As String
        Public codeCentre As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class ContratAMOType
        ''' <summary>
        ''' Pairs the insured person's NIR with the regime, fund and centre codes of the AMO
        ''' organisation.
        ''' </summary>
        Public NIRAssure As NIRType
        Public OrganismeAMO As OrganismeAMOType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class IdentiteAMOType
        Public NIRCertifie As NIRType
        Public NomFamille As String
        Public NomUsage As String
        Public Prenom As String
        Public DateNaissance As DateNaissanceType
        Public Qualite As String
        Public ContratAMO As ContratAMOType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class CarteVitaleIndividuType
        Public IdentiteAMO As IdentiteAMOType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class IdIndividuType
        Public NumIdentifiant As String
        Public Cle As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class INSType
        Public IdIndividu As IdIndividuType
        Public OID As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class TIQType
        Public NomNaissance As String
        Public Prenom As String
        Public ListePrenom As String
        Public Sexe As String
        Public DateNaissance As String
        Public LieuNaissance As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class IdentitePatientType
        Public INSACTIF As INSType
        Public TIQ As TIQType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class IndividuType
        Public CarteVitaleIndividu As CarteVitaleIndividuType
        Public IdentitePatient As IdentitePatientType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class IdentificationType
        Public numSerie As String
        ''' <summary>
        ''' Read through TypeCarteType, so only R, T or D are accepted here.
        ''' </summary>
        Public type As TypeCarteType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class ProfilApCVType
        Public Identification As IdentificationType
        ''' <summary>
        ''' Utilisateur is one element. XmlElement on Individu makes the array a run of repeated
        ''' Individu elements with no wrapper, and when none are present Individu stays Nothing.
        ''' </summary>
        Public Utilisateur As IndividuType
        <XmlElement("Individu")> Public Individu As IndividuType()
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class ContexteApCVRepType
        Public Identifiant As String
        ''' <summary>
        ''' Deserialized from the dateTime text of the reply.
        ''' </summary>
        Public DateFinValidite As Date
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class ContexteApCVReqType
        ''' <summary>
        ''' Requests name a context only by Identifiant, the same field that ContexteApCVRepType
        ''' returns together with its end of validity.
        ''' </summary>
        Public Identifiant As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class ProfessionnelSanteType
        Public CodeSpecialiteAMO As String
        Public IdentifiantFacturation As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class AuthentifierUtilisateurProximiteReqType
        Public Donnees As String
        Public ProfessionnelSante As ProfessionnelSanteType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class AuthentifierUtilisateurProximiteRepType
        Public ContexteApCV As ContexteApCVRepType
        Public ProfilApCV As ProfilApCVType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class RestituerContexteApCVReqType
        Public ContexteApCV As ContexteApCVReqType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class RestituerContexteApCVRepType
        Public CodeStatut As CodeStatutRestituerContexteApCVType
        Public ContexteApCV As ContexteApCVRepType
        Public ProfilApCV As ProfilApCVType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class DetruireContexteApCVReqType
        Public ContexteApCV As ContexteApCVReqType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/auth/1/0")>
    Public Class DetruireContexteApCVRepType
        Public CodeStatut As CodeStatutDetruireContexteApCVType
    End Class

    Public Module ApcvAuthNs
        ''' <summary>
        ''' Namespace of the message bodies and of the service contract.
        ''' </summary>
        Public Const NS As String = "http://www.sesam-vitale.fr/apcv/auth/1/0"
    End Module

    ''' <summary>
    ''' IsWrapped False puts the body member directly in the SOAP body with no operation wrapper.
    ''' The three headers carry security, LPS context and message id in the namespaces given by
    ''' ServiceCommon.
    ''' </summary>
    <MessageContract(IsWrapped:=False)>
    Public Class authentifierUtilisateurProximiteRequest
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE)> Public Security As SecurityHeaderType
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageBodyMember([Namespace]:=ApcvAuthNs.NS, Order:=0)> Public AuthentifierUtilisateurProximiteReq As AuthentifierUtilisateurProximiteReqType
        ''' <summary>
        ''' The parameterless constructor lets WCF create the message; the other constructor fills
        ''' all four members at once.
        ''' </summary>
        Public Sub New()
        End Sub
        Public Sub New(sec As SecurityHeaderType, lps As ContexteLPS, id As AttributedURIType, req As AuthentifierUtilisateurProximiteReqType)
            Security = sec : ContexteLPS = lps : MessageID = id : AuthentifierUtilisateurProximiteReq = req
        End Sub
    End Class

    ''' <summary>
    ''' Responses read back only the MessageID header and their body member.
    ''' </summary>
    <MessageContract(IsWrapped:=False)>
    Public Class authentifierUtilisateurProximiteResponse
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageBodyMember([Namespace]:=ApcvAuthNs.NS, Order:=0)> Public AuthentifierUtilisateurProximiteRep As AuthentifierUtilisateurProximiteRepType
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class restituerContexteApCVRequest
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE)> Public Security As SecurityHeaderType
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageBodyMember([Namespace]:=ApcvAuthNs.NS, Order:=0)> Public RestituerContexteApCVReq As RestituerContexteApCVReqType
        Public Sub New()
        End Sub
        Public Sub New(sec As SecurityHeaderType, lps As ContexteLPS, id As AttributedURIType, req As RestituerContexteApCVReqType)
            Security = sec : ContexteLPS = lps : MessageID = id : RestituerContexteApCVReq = req
        End Sub
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class restituerContexteApCVResponse
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageBodyMember([Namespace]:=ApcvAuthNs.NS, Order:=0)> Public RestituerContexteApCVRep As RestituerContexteApCVRepType
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class detruireContexteApCVRequest
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE)> Public Security As SecurityHeaderType
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageBodyMember([Namespace]:=ApcvAuthNs.NS, Order:=0)> Public DetruireContexteApCVReq As DetruireContexteApCVReqType
        Public Sub New()
        End Sub
        Public Sub New(sec As SecurityHeaderType, lps As ContexteLPS, id As AttributedURIType, req As DetruireContexteApCVReqType)
            Security = sec : ContexteLPS = lps : MessageID = id : DetruireContexteApCVReq = req
        End Sub
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class detruireContexteApCVResponse
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As AttributedURIType
        <MessageBodyMember([Namespace]:=ApcvAuthNs.NS, Order:=0)> Public DetruireContexteApCVRep As DetruireContexteApCVRepType
    End Class

    ''' <summary>
    ''' XmlSerializerFormat makes WCF serialize with XmlSerializer, so the XmlType, XmlAttribute,
    ''' XmlText, XmlElement and XmlEnum attributes shape the messages. ConfigurationName is the name
    ''' used to find this contract in configuration.
    ''' </summary>
    <ServiceContract([Namespace]:=ApcvAuthNs.NS, ConfigurationName:="ServiceAUTH_APCV.ServiceAUTH"), XmlSerializerFormat()>
    Public Interface ServiceAUTH
        ''' <summary>
        ''' Each Action is the bare operation name, and ReplyAction "*" accepts a reply with any
        ''' action.
        ''' </summary>
        <OperationContract(Action:="authentifierUtilisateurProximite", ReplyAction:="*")>
        Function authentifierUtilisateurProximite(ByVal request As authentifierUtilisateurProximiteRequest) As authentifierUtilisateurProximiteResponse
        <OperationContract(Action:="restituerContexteApCV", ReplyAction:="*")>
        Function restituerContexteApCV(ByVal request As restituerContexteApCVRequest) As restituerContexteApCVResponse
        <OperationContract(Action:="detruireContexteApCV", ReplyAction:="*")>
        Function detruireContexteApCV(ByVal request As detruireContexteApCVRequest) As detruireContexteApCVResponse
    End Interface

    ''' <summary>
    ''' Proxy over the ServiceAUTH channel. Each public method wraps its arguments in the matching
    ''' request contract, calls the channel and unpacks the reply body.
    ''' </summary>
    Public Class ServiceAUTHClient
        Inherits ClientBase(Of ServiceAUTH)

        Public Sub New()
            ' Both the binding and the endpoint come from the URL that urlService returns for the
            ' AUTH_APCV key.
            MyBase.New(bindingService(urlService("AUTH_APCV")), New EndpointAddress(urlService("AUTH_APCV")))
        End Sub

        ''' <summary>
        ''' Lets a caller supply its own binding and endpoint instead.
        ''' </summary>
        Public Sub New(ByVal binding As Channels.Binding, ByVal remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' The id passed in is sent as the MessageID header and is then replaced through ByRef by
        ''' the reply's MessageID. After the call it holds the response's value, not the one sent.
        ''' </summary>
        Public Function authentifierUtilisateurProximite(sec As SecurityHeaderType, lps As ContexteLPS, ByRef id As AttributedURIType, req As AuthentifierUtilisateurProximiteReqType) As AuthentifierUtilisateurProximiteRepType
            Dim rep = Channel.authentifierUtilisateurProximite(New authentifierUtilisateurProximiteRequest(sec, lps, id, req))
            id = rep.MessageID
            Return rep.AuthentifierUtilisateurProximiteRep
        End Function

        ''' <summary>
        ''' Same pattern for restoring a context. The returned body carries CodeStatut 0 or 1 along
        ''' with the context and profile.
        ''' </summary>
        Public Function restituerContexteApCV(sec As SecurityHeaderType, lps As ContexteLPS, ByRef id As AttributedURIType, req As RestituerContexteApCVReqType) As RestituerContexteApCVRepType
            Dim rep = Channel.restituerContexteApCV(New restituerContexteApCVRequest(sec, lps, id, req))
            id = rep.MessageID
            Return rep.RestituerContexteApCVRep
        End Function

        ''' <summary>
        ''' Same pattern for destroying a context; only CodeStatut comes back in the body.
        ''' </summary>
        Public Function detruireContexteApCV(sec As SecurityHeaderType, lps As ContexteLPS, ByRef id As AttributedURIType, req As DetruireContexteApCVReqType) As DetruireContexteApCVRepType
            Dim rep = Channel.detruireContexteApCV(New detruireContexteApCVRequest(sec, lps, id, req))
            id = rep.MessageID
            Return rep.DetruireContexteApCVRep
        End Function
    End Class

End Namespace
