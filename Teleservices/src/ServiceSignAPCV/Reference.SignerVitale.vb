Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace ServiceSignAPCV

    ' The rest of the ApCV signature service client (ServiceSIGNClient is in Reference.vb): the
    ' contract, its messages and the data types ApcvService and accesAPCV use.

    Public Enum TypeFactureType
        ''' <summary>
        ''' There are no XmlEnum attributes, so R, T and D go on the wire as their member names.
        ''' </summary>
        R
        T
        D
    End Enum

    Public Enum CodeStatutSignerVitaleType
        ''' <summary>
        ''' The status is read from "0" to "4"; any other value in a reply makes deserialization
        ''' throw. An unset field holds Item0.
        ''' </summary>
        <XmlEnum("0")> Item0
        <XmlEnum("1")> Item1
        <XmlEnum("2")> Item2
        <XmlEnum("3")> Item3
        <XmlEnum("4")> Item4
    End Enum

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>
    Public Class OrganismeAMCType
        Public numeroAMC As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>
    Public Class OrganismeAMOType
        Public codeRegime As String
        Public codeCaisse As String
        Public codeCentre As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>
    Public Class BeneficiaireType
        Public NIRCertifie As NIRType
        Public NomFamille As String
        Public NomUsage As String
        Public Prenom As String
        Public OrganismeAMO As OrganismeAMOType
        Public OrganismeAMC As OrganismeAMCType
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>
    Public Class PrestationType
        Public CodeActe As String
        ''' <summary>
        ''' Amounts are strings, so their decimal format is set by whoever fills them.
        ''' </summary>
        Public Montant As String
        ''' <summary>
        ''' Only the date part of DateExecution is written.
        ''' </summary>
        <XmlElement(DataType:="date")> Public DateExecution As Date
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>
    Public Class ResumeType
        <XmlElement(DataType:="date")> Public DateFacture As Date
        Public NumeroFacture As String
        Public MontantTotalFacture As String
        Public MontantPaye As String
        ''' <summary>
        ''' XmlArrayItem writes a ListePrestation wrapper element containing one Prestation element
        ''' per item.
        ''' </summary>
        <XmlArrayItem("Prestation")> Public ListePrestation As PrestationType()
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>
    Public Class SignatureFactureType
        ''' <summary>
        ''' XmlSerializer writes Byte() fields as base64 text.
        ''' </summary>
        Public SignatureInformatiqueFacture As Byte()
        Public SignatureInformatiqueResumeFacture As Byte()
        Public AlgorithmeSignature As String
    End Class

    <XmlType([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>
    Public Class SignerVitaleRepType
        Public CodeStatut As CodeStatutSignerVitaleType
        Public SignatureFacture As SignatureFactureType
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class signerVitaleRequest
        ''' <summary>
        ''' These headers name their types fully as Teleservices.ServiceCommon. Unlike the other
        ''' requests, there is no ContexteBAM header.
        ''' </summary>
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSSE)> Public Security As Teleservices.ServiceCommon.SecurityHeaderType
        <MessageHeader([Namespace]:=ServiceCommon.NS_LPS)> Public ContexteLPS As Teleservices.ServiceCommon.ContexteLPS
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As Teleservices.ServiceCommon.AttributedURIType
        <MessageBodyMember([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0", Order:=0)> Public SignerVitaleReq As SignerVitaleReqType
    End Class

    <MessageContract(IsWrapped:=False)>
    Public Class signerVitaleResponse
        ''' <summary>
        ''' The reply also carries a MessageID header, read back alongside the body.
        ''' </summary>
        <MessageHeader([Namespace]:=ServiceCommon.NS_WSA)> Public MessageID As Teleservices.ServiceCommon.AttributedURIType
        <MessageBodyMember([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0", Order:=0)> Public SignerVitaleRep As SignerVitaleRepType
    End Class

    <ServiceContract([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0", ConfigurationName:="ServiceSignAPCV.ServiceSIGN"), XmlSerializerFormat()>
    Public Interface ServiceSIGN
        ''' <summary>
        ''' signerVitale and signerVitaleAsync share the Action "signerVitale". WCF pairs a method
        ''' with its Async twin as one operation, so callers choose either the blocking call or the
        ''' Task form.
        ''' </summary>
        <OperationContract(Action:="signerVitale", ReplyAction:="*")>
        Function signerVitale(ByVal request As signerVitaleRequest) As signerVitaleResponse
        <OperationContract(Action:="signerVitale", ReplyAction:="*")>
        Function signerVitaleAsync(ByVal request As signerVitaleRequest) As System.Threading.Tasks.Task(Of signerVitaleResponse)
    End Interface

End Namespace
