' Drives the ApCV authentication and signing SOAP services and turns the returned card profile
' into the global VITALE data. AuthentifierAPCV opens a remote context from a token, or restores
' the current one, and hands the profile to handle_APCV_response_2; SignerAPCV later signs an
' invoice within that context. Each entry point first runs commonAPCVInit, which logs the request
' and runs the shared session initialisation, then creerContexteLPS_APCV, which builds the caller
' context header. Module fields carry state between calls: lastContextAPCV must be set by a
' successful authentication before a destroy or sign request can read its identifier, and lastType
' decides the invoice type. Requests, responses and faults are saved as XML under a TLSI folder,
' and errors go to FisiAPCV.log and a popup. Option Compare Text makes the = and <> string
' comparisons here ignore case, including the application name and status checks.
Option Compare Text
Imports System.Windows.Forms
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Globalization
Imports System.IO
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Channels
Imports System.Net.NetworkInformation
Imports System.Runtime.Serialization.Json
Imports System.Xml.Serialization
Imports System.Web
Imports System.Text
Imports System.Web.Services.Protocols
Imports Teleservices.CommonServices
Imports TLSi_AssertionLibrary
Imports Teleservices.fonctionsCommunes
Imports Teleservices.FonctionsIDL
Imports TLSi_AssertionLibrary.AssertionControl
Imports Teleservices.StringUtil
Imports Teleservices.structures_publiques_services
Imports Teleservices.ServiceCommon
Imports Teleservices.ServiceAUTH_APCV
Imports Teleservices.ServiceSignAPCV
Imports Teleservices.Vitale_declaration
Imports Teleservices.Dmtservice
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Public Module ApcvService

    ''' <summary>
    ''' Remote context from the last authentication or successful restore. It is Nothing before that
    ''' and after a restore reports an invalid context. Its Identifiant is what destroy and sign
    ''' requests send back.
    ''' </summary>
    Public lastContextAPCV As ServiceAUTH_APCV.ContexteApCVRepType = Nothing

    ''' <summary>
    ''' Card type of the last profile handled by handle_APCV_response_2; create_req_sign turns D and
    ''' R into the same invoice types and any other value into T.
    ''' </summary>
    Public lastType As ServiceAUTH_APCV.TypeCarteType
    ''' <summary>
    ''' Outcome of the last destroy call: "OK-0" when the status is Item0, "NOK-1" otherwise. It
    ''' stays "" until a destroy response has been received.
    ''' </summary>
    Public retourDestroy As String = ""
    ''' <summary>
    ''' When True, sign requests carry fixed AMO regime, fund and centre codes instead of the values
    ''' taken from VITALE.assure.
    ''' </summary>
    Public apcv_en_SMG As Boolean = False
    Public frmSync As Form
    ''' <summary>
    ''' After a successful interactive authentication, retourAPCV is run through frmSync.Invoke, so
    ''' frmSync must be set whenever retourAPCV is.
    ''' </summary>
    Public Delegate Sub CallBack_RetourAPCV()
    Public retourAPCV As CallBack_RetourAPCV
    ''' <summary>
    ''' Identity entries built from the last profile: index 0 is the card user, followed by one
    ''' entry per extra individual in profile order.
    ''' </summary>
    Public ins_assure_apcv As New List(Of INDIVIDU_INS)

    ''' <summary>
    ''' Ends the current remote context, if there is one, using a client built from its default
    ''' configuration. Nothing is sent when no context is held, and any failure is only written to
    ''' the log.
    ''' </summary>
    Public Sub DetruireContexteAPCVCourant()
        Try
            If lastContextAPCV Is Nothing Then
                Return
            End If
            Dim APCV As New ServiceAUTH_APCV.ServiceAUTHClient()
            Dim SecHeader As New SecurityHeaderType()
            Dim URL_HR As String = ""
            'mof_ed_0003 : force la valeur du WSDL pour SMG etc... car l'URL stockée est celle de Sésam
            If encoursagrement = 1 Or carte_de_test Then
                URL_HR = "https://qualiflps.ecv-xp.sesam-vitale.fr:443/wssoap/apcv/auth/1/0"
            Else
                URL_HR = "https://ias.apcv.sesam-vitale.fr:443/wssoap/apcv/auth/1/0"

            End If

            ' Runs before the LPS context is built, so the request is logged and the shared
            ' session data is set up for this endpoint first.
            commonAPCVInit(URL_HR, APCV.Endpoint)

            Dim LPS As ContexteLPS
            LPS = creerContexteLPS_APCV()

            DetruireContexteAPCV(APCV, LPS)
        Catch ex As Exception
            Log(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Sends a destroy request for lastContextAPCV with a fresh message ID and an empty security
    ''' header. It records the outcome in retourDestroy and saves the response to
    ''' DES_APCVResponse.xml. Exceptions are discarded, so a failed destroy does not interrupt the
    ''' caller, and lastContextAPCV is left as it is.
    ''' </summary>
    Private Sub DetruireContexteAPCV(ByRef APCV As ServiceAUTH_APCV.ServiceAUTHClient, ByRef lps As ContexteLPS)
        Try
            If lastContextAPCV IsNot Nothing Then
                Dim req As DetruireContexteApCVReqType = create_req_destroy()
                Dim sec As New SecurityHeaderType()

                Dim rep As DetruireContexteApCVRepType = APCV.detruireContexteApCV(sec, lps, ServiceCommon.CreateMessageID, req)

                ' The enum name Item0 is the only status counted as success; under Option Compare
                ' Text the comparison ignores case.
                If rep.CodeStatut.ToString() = "Item0" Then retourDestroy = "OK-0" Else retourDestroy = "NOK-1"


                SerializeToFile(Application.StartupPath & "/TLSI/DES_APCVResponse.xml", rep, "http://www.sesam-vitale.fr/apcv/auth/1/0")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds the caller context from the practitioner's national identifier plus an application
    ''' name, identifier and version pair. The pair is chosen by the application name, which is
    ''' compared without regard to case, and by the approval and test-card flags.
    ''' </summary>
    Private Function creerContexteLPS_APCV() As ContexteLPS
        If nomApplication = "TELTAREX" Then
            Dim vers_app As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00")
            vers_app = "9.04"
            If encoursagrement = 1 Or carte_de_test Then
                Return (CreateContexteLPS(type_Id_National & id_National, "TELTAREX", "LTS07NF19AW0", "9.04", vers_app))
            Else
                Return (CreateContexteLPS(type_Id_National & id_National, "TELTAREX", "LTS07NF19EW1", "9.04", vers_app))
            End If
        Else
            ' Side effect: each time this branch runs, the shared versiontc is overwritten with
            ' the version passed below.
            versiontc = "2.15"
            If encoursagrement = 1 Or carte_de_test Then
                ' Each application has one identifier for approval or test cards and another for
                ' production, chosen by the same flags that choose the service URLs.
                Return (CreateContexteLPS(type_Id_National & id_National, "TRANSCAM", "TRN00NF12AW0", "2.15", versiontc))
            Else
                Return (CreateContexteLPS(type_Id_National & id_National, "TRANSCAM", "TRN00NF12CW1", "2.15", versiontc))
            End If
        End If

    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub commonAPCVInit(ByVal URL_HR As String, _
                            ByRef _Endpoint As System.ServiceModel.Description.ServiceEndpoint)

        ' This is a local that is never incremented, so the counter written in the log line is
        ' always 00000000.
        Dim count_auth_SGC As Long = 0

        ' The log line has the form
        ' day/month/year;hour:minute:second:hundredths;REQUETE;DEB;counter and ends with CRLF. It
        ' is appended to FisiAPCV.log under the instance folder.
        Dim ligne As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;DEB;" & Format(count_auth_SGC, "00000000") & vbCrLf
        My.Computer.FileSystem.WriteAllText(CommonServices.cheminInstanceApplication & "/TLSI/FisiAPCV.log", ligne, True)

        ' The billing identifier is followed by its key. In replacement mode, the replacing
        ' identifier and its key are used instead.
        Dim identifiant_type_final As String = identifiant_Type & cle_Identifiant_Type

        If moderemplacement = 1 Then identifiant_type_final = identremplace & cleidentremplace
        ' Guards the PadLeft call below, which would fail on Nothing. For example, "12345" is sent
        ' as "000000012345".
        If numserie Is Nothing Then numserie = ""
        Dim commoninit As Boolean = ServiceCommon.common_service_initialization(False,
                                                                        identifiant_type_final,
                                                                        ServiceCommon.Code_specialite,
                                                                        Teleservices.ServiceCommon.type_Id_National & ServiceCommon.id_National,
                                                                        numserie.PadLeft(12, "0"c),
                                                                       ServiceCommon.compteur,
                                                                            structures_publiques_cartevitale.G_resCPS,
                                                                            structures_publiques_cartevitale.G_resVitale,
                                                                            _Endpoint, URL_HR, "")

        ' If the shared initialisation reports failure, the method logs and returns without
        ' applying the ServicePointManager settings below.
        If Not commoninit Then Log("Fin service APCV") : Exit Sub

        ' ServicePointManager settings are process-wide statics, so they affect every later HTTP
        ' connection in the process, not only these services.
        System.Net.ServicePointManager.Expect100Continue = True
        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
        ' The second assignment replaces the first with the same handler. A server certificate is
        ' accepted only when SslPolicyErrors is None.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = New Net.Security.RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

    End Sub
    ''' <summary>
    ''' Opens a remote context from a Vitale token or, when reconnect is set, asks the server to
    ''' restore the existing context. Without reconnect, any held context is destroyed first. On
    ''' success lastContextAPCV is replaced. With sansRetour only the card serial number is stored;
    ''' otherwise the profile is loaded into VITALE and retourAPCV is raised. Most failures are
    ''' logged and shown in a popup, while an aborted channel ends the call silently.
    ''' </summary>
    Public Sub AuthentifierAPCV(ByVal tokenVitale As String, Optional ByVal sansRetour As Boolean = False, Optional ByVal reconnect As Boolean = False)
        Try
            ' Makes sure the TLSI folder exists under the application directory before any request
            ' is made.
            Dim dirappli = My.Application.Info.DirectoryPath & "\TLSI"
            If Not Directory.Exists(dirappli) Then
                Directory.CreateDirectory(dirappli)
            End If
            Log("Debut Service AUTH APCV")

            Dim URL_HR = ""
            If encoursagrement = 1 Or carte_de_test Then
                URL_HR = "https://qualiflps.ecv-xp.sesam-vitale.fr:443/wssoap/apcv/auth/1/0"
            Else
                URL_HR = "https://ias.apcv.sesam-vitale.fr:443/wssoap/apcv/auth/1/0"
            End If

            ' Uses transport security over HTTPS and raises the receive limit to 50,000,000 bytes,
            ' far above the WCF default of 65,536.
            Dim binding As New WSHttpBinding(SecurityMode.Transport)
            binding.MaxReceivedMessageSize = 50000000
            Dim EndpointAddress As New EndpointAddress(URL_HR)
            Dim APCV As New ServiceAUTH_APCV.ServiceAUTHClient(binding, EndpointAddress)

            Dim SecHeader As New SecurityHeaderType()

            ' This is the same initialisation the other entry points use, applied here to the
            ' endpoint of the client built above rather than to a configured one.
            commonAPCVInit(URL_HR, APCV.Endpoint)

            Dim LPS As ContexteLPS = creerContexteLPS_APCV()

            Try
                ' A fresh authentication first ends the previous context on the server. A
                ' reconnect keeps that context so it can be restored.
                If Not reconnect Then DetruireContexteAPCV(APCV, LPS)
                If reconnect Then
                    Dim reqRestituer As New RestituerContexteApCVReqType
                    Dim repRestituer As RestituerContexteApCVRepType

                    Dim requestHead = New restituerContexteApCVRequest(SecHeader, LPS, ServiceCommon.CreateMessageID, reqRestituer)

                    ' The whole request message, header included, is saved before sending. The
                    ' response then overwrites AUTH_APCVResponse.xml.
                    ServiceCommon.SerializeToFile(cheminInstanceApplication & "/TLSI/testAPCV_AUTH.xml", requestHead, "http://www.sesam-vitale.fr/apcv/auth/1/0")

                    repRestituer = APCV.restituerContexteApCV(SecHeader, LPS, ServiceCommon.CreateMessageID, reqRestituer)
                    ServiceCommon.SerializeToFile(cheminInstanceApplication & "/TLSI/AUTH_APCVResponse.xml", repRestituer, "http://www.sesam-vitale.fr/apcv/auth/1/0")
                    ' Item1 means the context could not be restored. It is dropped locally, and
                    ' the user is asked to authenticate again.
                    If repRestituer.CodeStatut = CodeStatutRestituerContexteApCVType.Item1 Then
                        lastContextAPCV = Nothing
                        teleservices_librairie.afficherPopUp("Contexte non valide, veuillez vous authentifier à nouveau", PopupErreurType.Warning, "")
                    Else
                        lastContextAPCV = repRestituer.ContexteApCV

                        ' Reloads VITALE from the restored profile. The result is not checked, and
                        ' retourAPCV is not raised on this path.
                        handle_APCV_response_2(repRestituer.ProfilApCV)
                        ServiceCommon.numserie = repRestituer.ProfilApCV.Identification.numSerie
                    End If
                Else
                    ' create_req_auth may remap the token's characters before placing it in the
                    ' request.
                    Dim req As AuthentifierUtilisateurProximiteReqType = create_req_auth(tokenVitale)

                    Dim requestHead = New authentifierUtilisateurProximiteRequest(SecHeader, LPS, ServiceCommon.CreateMessageID, req)

                    ServiceCommon.SerializeToFile(cheminInstanceApplication & "/TLSI/testAPCV_AUTH.xml", requestHead, "http://www.sesam-vitale.fr/apcv/auth/1/0")

                    Dim rep As AuthentifierUtilisateurProximiteRepType = APCV.authentifierUtilisateurProximite(SecHeader, LPS, ServiceCommon.CreateMessageID, req)
                    ServiceCommon.SerializeToFile(cheminInstanceApplication & "/TLSI/AUTH_APCVResponse.xml", rep, "http://www.sesam-vitale.fr/apcv/auth/1/0")

                    ' The context is stored before the profile is processed, so it remains
                    ' available for signing even if loading the profile fails.
                    lastContextAPCV = rep.ContexteApCV
                    ' sansRetour skips loading the profile into VITALE and skips the callback;
                    ' only the shared serial number is updated.
                    If sansRetour Then
                        ServiceCommon.numserie = rep.ProfilApCV.Identification.numSerie
                    Else
                        Dim performed As Boolean = handle_APCV_response_2(rep.ProfilApCV)
                        If performed Then
                            If retourAPCV IsNot Nothing Then
                                ' Form.Invoke runs the callback synchronously on the form's UI
                                ' thread, so this call waits until the callback returns.
                                frmSync.Invoke(retourAPCV)
                            End If
                        End If
                    End If

                End If
                Log("Fin service APCV")
            Catch may_fault As System.ServiceModel.FaultException

                Dim detail As String = ""
                ' GetMessageFault builds the text shown to the user. The log line adds the message
                ' ID and instance of the LPS context, with no line break at the end.
                Dim error_message As String = ServiceCommon.GetMessageFault(may_fault, detail)

                Dim ligne_erreur As String = Date.Now.ToLongDateString & ": " & "message id = " & LPS.Id & ": cps = " & id_National & ": lpsInst = " & LPS.LPS.Instance & " : erreur = " & error_message
                My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiAPCV.log", ligne_erreur, True)

                gererErreur(error_message)
                Exit Sub
            End Try
        Catch ex As CommunicationObjectAbortedException
        Catch ex As CommunicationException
            ' A communication failure is first checked against the network. A 500 ms ping to a
            ' public host that fails or throws produces a connectivity message, and the server's
            ' reply is then not read.
            Dim error_message As String = ""
            Dim p As Ping = New Ping
            Try
                Dim reply As PingReply = p.Send("google.fr", 500)
                If (reply.Status = IPStatus.Success) Then
                Else
                    error_message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
                End If
            Catch
                error_message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
            End Try


            ' When the ping succeeded, the HTTP error body is read as a SOAP fault. An inner
            ' exception that is not a WebException, a missing response or a body that is not XML
            ' all fall back to the exception message.
            If error_message <> "" Then
            ElseIf ex.InnerException IsNot Nothing Then
                Try
                    Dim webex As System.Net.WebException = CType(ex.InnerException, System.Net.WebException)
                    Dim str As Stream = webex.Response.GetResponseStream()
                    Using reader As StreamReader = New StreamReader(str, Encoding.UTF8)
                        Dim xmlB As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Parse(reader.ReadToEnd())
                        ' The fault body is saved to AUTH_APCV_ERROR.xml, and handle_APCV_fault
                        ' then parses it back from that file.
                        xmlB.Save(cheminInstanceApplication & "/TLSI/AUTH_APCV_ERROR.xml")
                        reader.Close()
                    End Using
                    error_message = handle_APCV_fault(cheminInstanceApplication & "/TLSI/AUTH_APCV_ERROR.xml")
                Catch
                    'Le serveur à l'autre bout semble ne pas répondre à la réunion du protocole soap
                    error_message = ex.Message

                End Try
            Else
                error_message = ex.Message
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim ligne_erreur As String = Date.Now.ToLongDateString & ": " & "cps = " & id_National & " : erreur = " & error_message
            My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiAPCV.log", ligne_erreur, True)

            gererErreur(error_message)
            Exit Sub
        Catch ex As Threading.ThreadAbortException
            ' The runtime raises ThreadAbortException again at the end of this block, so only the
            ' log entry is written and no popup is shown.
            Dim entree_log As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;" & "Thread Aborted" & vbCrLf
            My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiAPCV.log", entree_log, True)
            Exit Sub
        Catch ae As AssertionException
            ' Assertion failures are logged with their message and shown with the full exception
            ' text.
            Dim entree_log As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;" & ae.Message & vbCrLf
            My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiAPCV.log", entree_log, True)

            gererErreur(ae.ToString())
            Exit Sub
        Catch ex As Exception : Dim entree_log As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;" & ex.Message & vbCrLf
            My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiAPCV.log", entree_log, True)
            gererErreur(ex.Message)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Returns True only when SslPolicyErrors is None. A certificate with a name mismatch or a
    ''' chain error, or a missing certificate, is refused.
    ''' </summary>
    Private Function AcceptAllCertifications(ByVal sender As Object,
                                                 ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate,
                                                 ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain,
                                                 ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function


    ''' <summary>
    ''' Asks the signing service to sign an invoice within the context held in lastContextAPCV. It
    ''' returns the service response, or Nothing after logging on any failure. It must follow a
    ''' successful AuthentifierAPCV: create_req_sign reads lastContextAPCV.Identifiant, and the
    ''' beneficiary and AMO data come from globals filled by handle_APCV_response_2. Its error
    ''' handling follows AuthentifierAPCV, but files are written under the startup path.
    ''' </summary>
    Public Function SignerAPCV(facture As FactureAPCV) As ServiceSignAPCV.SignerVitaleRepType
        Try
            Log("Debut Service Signature APCV")

            ' Built from its default configuration. commonAPCVInit below receives its endpoint
            ' along with the URL chosen here.
            Dim APCV As New ServiceSignAPCV.ServiceSIGNClient()
            Dim sec As New SecurityHeaderType()
            Dim URL_HR As String = ""

            If encoursagrement = 1 Or carte_de_test Then
                URL_HR = "https://qualiflps.ecv-xp.sesam-vitale.fr//wssoap/apcv/sign/1/0"
            Else
                URL_HR = "https://ias.apcv.sesam-vitale.fr:443/wssoap/apcv/sign/1/0"
            End If

            commonAPCVInit(URL_HR, APCV.Endpoint)


            Dim LPS As ContexteLPS = creerContexteLPS_APCV()

            Try

                Dim req As ServiceSignAPCV.SignerVitaleReqType = create_req_sign(facture)
                ' Only the request body is saved here, not the full message with its headers.
                ServiceCommon.SerializeToFile(Application.StartupPath & "/TLSI/testAPCV_SIGN.xml", req, "http://www.sesam-vitale.fr/apcv/auth/1/0")

                Dim rep As ServiceSignAPCV.SignerVitaleRepType = APCV.signerVitale(sec, LPS, ServiceCommon.CreateMessageID, req)

                ServiceCommon.SerializeToFile(Application.StartupPath & "/TLSI/SIGN_APCVResponse.xml", rep, "http://www.sesam-vitale.fr/apcv/auth/1/0")
                Return rep
            Catch may_fault As System.ServiceModel.FaultException

                Dim detail As String = ""
                Dim error_message As String = ServiceCommon.GetMessageFault(may_fault, detail)

                Dim ligne_erreur As String = Date.Now.ToLongDateString & ": " & "message id = " & LPS.Id & ": cps = " & id_National & ": lpsInst = " & LPS.LPS.Instance & " : erreur = " & error_message
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "/TLSI/FisiAPCV.log", ligne_erreur, True)

                gererErreur(error_message)
                Return Nothing
            End Try
        Catch ex As CommunicationObjectAbortedException
            ' An aborted channel returns Nothing without a log entry or a popup.
            Return Nothing

        Catch ex As CommunicationException
            Dim error_message As String = ""
            Dim p As Ping = New Ping
            Try
                Dim reply As PingReply = p.Send("google.fr", 500)
                If (reply.Status = IPStatus.Success) Then
                Else
                    error_message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
                End If
            Catch
                error_message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
            End Try


            If error_message <> "" Then
            ElseIf ex.InnerException IsNot Nothing Then
                Try
                    Dim webex As System.Net.WebException = CType(ex.InnerException, System.Net.WebException)
                    Dim str As Stream = webex.Response.GetResponseStream()
                    Using reader As StreamReader = New StreamReader(str, Encoding.UTF8)
                        Dim xmlB As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Parse(reader.ReadToEnd())
                        xmlB.Save(Application.StartupPath & "/TLSI/AUTH_APCV_ERROR.xml")
                        reader.Close()
                    End Using
                    ' The error body is saved under the same AUTH_APCV_ERROR.xml name used for
                    ' authentication errors, replacing that file.
                    error_message = handle_APCV_fault(Application.StartupPath & "/TLSI/AUTH_APCV_ERROR.xml")
                Catch
                    'Le serveur à l'autre bout semble ne pas répondre à la réunion du protocole soap
                    error_message = ex.Message

                End Try
            Else
                error_message = ex.Message
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim ligne_erreur As String = Date.Now.ToLongDateString & ": " & "cps = " & id_National & " : erreur = " & error_message
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "/TLSI/FisiAPCV.log", ligne_erreur, True)

            gererErreur(error_message)
            Return Nothing
        Catch ex As Threading.ThreadAbortException
            Dim entree_log As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;" & "Thread Aborted" & vbCrLf
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "/TLSI/FisiAPCV.log", entree_log, True)
            Return Nothing
        Catch ae As AssertionException
            Dim entree_log As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;" & ae.Message & vbCrLf
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "/TLSI/FisiAPCV.log", entree_log, True)

            gererErreur(ae.ToString())
            Return Nothing
        Catch ex As Exception : Dim entree_log As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;" & ex.Message & vbCrLf
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "/TLSI/FisiAPCV.log", entree_log, True)
            gererErreur(ex.Message)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Marks the IMT status as a read error, stamps medecinIMT with the current time, then passes
    ''' methode to lanceCallBack.
    ''' </summary>
    Private Sub gereErreur(ByVal methode As Structures_publiques_services.BasicCallbackMethode)
        statutIMT_exec = statutIMTType.ERREUR_LECTURE
        medecinIMT.temps = Date.Now
        lanceCallBack(methode)
    End Sub




    ''' <summary>
    ''' Builds the authentication request from the token, the practitioner's AMO specialty code, and
    ''' the billing identifier followed by its key. The replacement-mode identifier used in
    ''' commonAPCVInit is not applied here.
    ''' </summary>
    Private Function create_req_auth(tokenVitale As String) As AuthentifierUtilisateurProximiteReqType
        Dim req As New AuthentifierUtilisateurProximiteReqType


        ' Tokens starting with "?DE" go through Azerty2Qwerty, which replaces each character found
        ' in its table; any other token is sent unchanged.
        If tokenVitale.StartsWith("?DE") Then
            tokenVitale = Azerty2Qwerty(tokenVitale)
        End If

        req.Donnees = tokenVitale

        req.ProfessionnelSante = New ServiceAUTH_APCV.ProfessionnelSanteType


        req.ProfessionnelSante.CodeSpecialiteAMO = vrai_code_specialite
        req.ProfessionnelSante.IdentifiantFacturation = identifiant_Type & cle_Identifiant_Type

        Return req

    End Function
    ''' <summary>
    ''' Only the context identifier is sent. lastContextAPCV must not be Nothing, and
    ''' DetruireContexteAPCVCourant and DetruireContexteAPCV both check it first.
    ''' </summary>
    Private Function create_req_destroy() As DetruireContexteApCVReqType
        Dim req As New DetruireContexteApCVReqType

        req.ContexteApCV = New ServiceAUTH_APCV.ContexteApCVReqType()
        req.ContexteApCV.Identifiant = lastContextAPCV.Identifiant

        Return req

    End Function
    ''' <summary>
    ''' Builds the sign request from the invoice and from global state. The card type comes from
    ''' lastType, the insured and beneficiary NIRs and names from the shared globals, and the AMO
    ''' codes from VITALE.assure or fixed values. The practitioner name comes from the CPS blocks,
    ''' and the amounts are formatted with a point as decimal separator.
    ''' </summary>
    Private Function create_req_sign(facture As FactureAPCV) As ServiceSignAPCV.SignerVitaleReqType
        Dim req As New ServiceSignAPCV.SignerVitaleReqType

        req.ContexteApCV = New ServiceSignAPCV.ContexteApCVReqType()
        req.ContexteApCV.Identifiant = lastContextAPCV.Identifiant

        req.Facture = New ServiceSignAPCV.FactureType
        req.Facture.NIRAssure = New ServiceSignAPCV.NIRType
        req.Facture.NIRAssure.Value = NIR_Assure
        req.Facture.NIRAssure.cle = Cle_NIR_Assure

        ' Card types D and R carry over to the same invoice types; any other card type gives T.
        If lastType = ServiceAUTH_APCV.TypeCarteType.D Then
            req.Facture.type = ServiceSignAPCV.TypeFactureType.D
        ElseIf lastType = ServiceAUTH_APCV.TypeCarteType.R Then
            req.Facture.type = ServiceSignAPCV.TypeFactureType.R
        Else
            req.Facture.type = ServiceSignAPCV.TypeFactureType.T
        End If

        req.ResumeFacture = New ServiceSignAPCV.ResumeFactureType
        req.ResumeFacture.Beneficiaire = New ServiceSignAPCV.BeneficiaireType
        req.ResumeFacture.Beneficiaire.NIRCertifie = New ServiceSignAPCV.NIRType
        req.ResumeFacture.Beneficiaire.NIRCertifie.Value = NIR_Beneficiaire
        req.ResumeFacture.Beneficiaire.NIRCertifie.cle = Cle_NIR_Beneficiaire

        ' An empty family name becomes Nothing rather than "". IIf evaluates both branches and
        ' returns Object, which is converted back to String on assignment.
        req.ResumeFacture.Beneficiaire.NomFamille = IIf(ServiceCommon.nom_patronymique.Length = 0, Nothing, ServiceCommon.nom_patronymique)
        req.ResumeFacture.Beneficiaire.NomUsage = ServiceCommon.nom_usuel
        req.ResumeFacture.Beneficiaire.Prenom = ServiceCommon.prenom_beneficiaire

        ' The AMC organisation element is created only when the invoice carries an AMC number.
        If facture.numeroAMC <> "" Then
            req.ResumeFacture.Beneficiaire.OrganismeAMC = New ServiceSignAPCV.OrganismeAMCType
            req.ResumeFacture.Beneficiaire.OrganismeAMC.numeroAMC = facture.numeroAMC
        End If

        req.ResumeFacture.Beneficiaire.OrganismeAMO = New ServiceSignAPCV.OrganismeAMOType

        ' In SMG mode fixed regime, fund and centre codes are sent. Otherwise they come from
        ' VITALE.assure, which handle_APCV_response_2 fills from the profile's AMO contract.
        If apcv_en_SMG Then
            req.ResumeFacture.Beneficiaire.OrganismeAMO.codeRegime = "08"
            req.ResumeFacture.Beneficiaire.OrganismeAMO.codeCaisse = "835"
            req.ResumeFacture.Beneficiaire.OrganismeAMO.codeCentre = "0300"
        Else
            req.ResumeFacture.Beneficiaire.OrganismeAMO.codeRegime = VITALE.assure.Fields(VITALE_CODE_REGIME)
            req.ResumeFacture.Beneficiaire.OrganismeAMO.codeCaisse = VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE)
            req.ResumeFacture.Beneficiaire.OrganismeAMO.codeCentre = VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE)
        End If


        req.ResumeFacture.ProfessionnelSante = New ServiceSignAPCV.ProfessionnelSanteType
        req.ResumeFacture.ProfessionnelSante.IdentifiantFacturation = identifiant_Type & cle_Identifiant_Type
        req.ResumeFacture.ProfessionnelSante.IdNatPS = id_National

        ' Field 7 is used as the name only when fields 5 and 7 of the current situation are both
        ' non-empty. Otherwise the name is bloc1cps field 6, a space, then field 5. And evaluates
        ' both sides, so situcps(situec) must exist in either case.
        If situcps(situec).Fields(5) <> "" And situcps(situec).Fields(7) <> "" Then
            req.ResumeFacture.ProfessionnelSante.Nom = ucasejc(situcps(situec).Fields(7))
        Else
            req.ResumeFacture.ProfessionnelSante.Nom = ucasejc(bloc1cps.Fields(6)) & " " & ucasejc(bloc1cps.Fields(5))
        End If


        req.ResumeFacture.Resume = New ServiceSignAPCV.ResumeType


        'Value="0,00"
        Dim currentCultureName As String = Thread.CurrentThread.CurrentCulture.Name
        Dim cultureOrigine As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' A CultureInfo created from the name is writable, unlike the live thread culture, so its
        ' separator can be changed while cultureOrigine stays untouched.
        Dim cultureInfo As New CultureInfo(currentCultureName)
        ' ToString("0.00") writes the current culture's decimal separator, e.g. "12,50" under a
        ' French culture. The thread culture is switched to "." before the amounts are formatted,
        ' and the calling thread's culture is put back before this function returns.
        If cultureInfo.NumberFormat.NumberDecimalSeparator <> "." Then
            cultureInfo.NumberFormat.NumberDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture = cultureInfo
        End If

        req.ResumeFacture.Resume.DateFacture = facture.dateFacture
        ' With the point culture in force, 1234.5 becomes "1234.50"; the format has no group
        ' separator.
        req.ResumeFacture.Resume.MontantPaye = facture.montantPaye.ToString("0.00")
        req.ResumeFacture.Resume.MontantTotalFacture = facture.montantFacture.ToString("0.00")
        req.ResumeFacture.Resume.NumeroFacture = facture.numeroFacture

        '1   DonneesBRUTES    Données à signer
        'Alternative 1A DonneesFSE
        'Alternative 1B DonneesDRE
        '2.01 1C TypeFichier  xs:NMTOKEN
        '2   SignaturePS    Signature du professionnel de santé avec sa carte CPx Signature de la facture par le PS
        '2.01 2A    SignatureInformatiqueResumeFacture
        '2.01 2A1   AlgorithmeSignature
        '2.01 2A2   DonneesSignees
        '2.01 2B    SignatureInformatiqueFacture
        '2.01 2B1   AlgorithmeSignature
        '2.01 2 C Nom FichiersSigneMandat

        Dim shaM As New SHA1CryptoServiceProvider
        '# 1821
        req.Facture.DonneeFSE = facture.donneeFSE

        '# 1962
        req.Facture.DonneeDRE = facture.donneeDRE

        req.Facture.NIRAssure = New ServiceSignAPCV.NIRType
        req.Facture.NIRAssure.Value = NIR_Assure
        req.Facture.NIRAssure.cle = Cle_NIR_Assure

        ' An empty prestation list gives a zero-length array, because the upper bound is then -1.
        Dim liste_prest_computed(facture.prest.Count - 1) As ServiceSignAPCV.PrestationType
        For i = 0 To facture.prest.Count - 1

            Dim prestComputed As New ServiceSignAPCV.PrestationType

            prestComputed.CodeActe = facture.prest(i).Item1
            ' The tuple items are act code, amount and execution date. The amount is formatted
            ' while the point culture is still in force.
            prestComputed.Montant = facture.prest(i).Item2.ToString("0.00")
            prestComputed.DateExecution = facture.prest(i).Item3

            liste_prest_computed(i) = prestComputed
        Next

        req.ResumeFacture.Resume.ListePrestation = liste_prest_computed
        ' The thread culture is restored only after the prestation amounts, which need the same
        ' point separator.
        Thread.CurrentThread.CurrentCulture = cultureOrigine

        Return req

    End Function

    ''' <summary>
    ''' Reads a saved SOAP fault and returns the reason, a line break, the detail text, then the
    ''' error code in brackets. It takes the first element whose qualified name is soap:Fault. A
    ''' fault with another prefix or no prefix leaves bodyNode Nothing and throws, and the callers
    ''' turn that into the exception message.
    ''' </summary>
    Private Function handle_APCV_fault(path As String) As String
        Dim reason As String = ""
        Dim code As String = ""
        Dim detail As String = ""
        Dim xmlDoc As New XmlDocument()
        xmlDoc.Load(path)

        Dim bodyList As XmlNodeList = xmlDoc.DocumentElement.GetElementsByTagName("soap:Fault")
        Dim bodyNode As XmlNode = bodyList(0)

        For Each node As XmlNode In bodyNode.ChildNodes
            Select Case node.LocalName.ToUpper
                Case "REASON"
                    ' The first child of Reason holds the text, for example "Une erreur est
                    ' survenue" in the sample below.
                    reason = node.FirstChild.InnerText
                Case "DETAIL"
                    ' The detail element's InnerText joins all nested text with no separators.
                    ' CodeErreur is looked up in that element's namespace, so the sample below
                    ' gives code 120NF15.
                    detail = node.FirstChild.InnerText
                    Dim codeNode As XmlNode = node.FirstChild.Item("CodeErreur", node.FirstChild.NamespaceURI)
                    If codeNode IsNot Nothing Then code = codeNode.InnerText
            End Select
        Next

        ' When no CodeErreur is found, code stays empty and the text ends with "(code: )".
        Return reason & vbCrLf & detail & " (code: " & code & ")"
        '<Reason>
        '  <soap:Text xml:lang="en-US">Une erreur est survenue</soap:Text>
        '</Reason>
        '<Detail>
        '  <err:SOAPFaultDetail xmlns:err="http://www.cnamts.fr/si/dmt/FaultDetail/1/0">
        '    <err:ProduitErreur>DMT</err:ProduitErreur>
        '    <err:VersionDuSchemaProduit>1.00</err:VersionDuSchemaProduit>
        '    <err:CodeErreur>120NF15</err:CodeErreur>
        '    <err:RequeteEmise>
        '      <err:Identifiant Instance="TOICI" IdVersion="PRDT01PV01">TOICI</err:Identifiant>
        '      <err:Action>authentifierUtilisateurProximite</err:Action>
        '    </err:RequeteEmise>
        '    <err:FaultDescriptors>
        '      <err:FaultDescriptor errorClass="Technique">
        '        <err:errorCode>026</err:errorCode>
        '        <err:errorReason>Token Vitale expiré</err:errorReason>
        '      </err:FaultDescriptor>
        '    </err:FaultDescriptors>
        '  </err:SOAPFaultDetail>
        '</Detail>
    End Function
    ''' <summary>
    ''' Loads the given response file, or DMTResponse.xml in the application's TLSI folder, then
    ''' walks the first REPMTRAIT element. A file without that element leaves bodyNode Nothing and
    ''' throws.
    ''' </summary>
    Public Function handle_APCV_response(Optional ByVal path_reponse As String = Nothing) As Boolean

        Dim xmlDoc As New XmlDocument()
        ' In VB an empty string equals Nothing, so passing "" also selects the default file.
        If path_reponse <> Nothing Then
            xmlDoc.Load(path_reponse)
        Else
            xmlDoc.Load(My.Application.Info.DirectoryPath & "\TLSI\DMTResponse.xml")
        End If

        Dim bodyList As XmlNodeList = xmlDoc.DocumentElement.GetElementsByTagName("REPMTRAIT")

        Dim bodyNode As XmlNode = bodyList(0)

        For Each node As XmlNode In bodyNode.ChildNodes
            Select Case node.LocalName.ToUpper
                Case "DECLARATION"
                    For Each innode As XmlNode In node.ChildNodes
                        Select Case innode.LocalName.ToUpper
                            Case "ORGANISME"
                                For Each orgnode As XmlNode In innode.ChildNodes
                                    Select Case orgnode.LocalName.ToUpper
                                        Case "GRANDREGIME"

                                        Case "ORGANISME"

                                        Case "NOM"
                                    End Select

                                Next
                            Case "NUMERO"
                        End Select
                    Next

                Case "TEMPS"

            End Select
        Next

        If NIR_Beneficiaire <> "" Then
            Return False
        End If

        Return False

    End Function
    ''' <summary>
    ''' Rebuilds the global VITALE data from an ApCV profile. It fills the insured block and one
    ''' beneficiary block per person, fills ins_assure_apcv with matching identity entries, and sets
    ''' indbvit past the last beneficiary. VITALE.benef index 1 is the card user and index i + 2 is
    ''' the i-th extra individual. Returns True on success; on any exception it logs, shows a popup
    ''' and returns False, leaving the globals partly rebuilt.
    ''' </summary>
    Public Function handle_APCV_response_2(ByRef profilAPCV As ServiceAUTH_APCV.ProfilApCVType) As Boolean

        Try
            ' A demonstration card only triggers a warning; processing continues as for any other
            ' card.
            If profilAPCV.Identification.type = ServiceAUTH_APCV.TypeCarteType.D Then teleservices_librairie.afficherPopUp("Attention Support ApCV de démonstration", PopupErreurType.Warning, "")
            lastType = profilAPCV.Identification.type
            ' Pour la mise à jour de valeurs vitales à partir du contenu apcv
            chargerconstcommelirevitale()
            chargerconstcommedroitsvitaleunquarante()

            ins_assure_apcv.Clear()
            Dim INS_histo_princip As New INDIVIDU_INS

            ServiceCommon.numserie = profilAPCV.Identification.numSerie

            VITALE = New cartevitale
            VITALE.accidenttravail.Type = 0
            VITALE.accidenttravail.Fields = New String(0) {} ' End init mal venue d'avoir à faire ça
            VITALE.accidenttravail.FieldsCount = 0
            VITALE.amofamille.Type = 0
            VITALE.amofamille.Fields = New String(0) {} ' End init mal venue d'avoir à faire ça

            VITALE.amofamille.FieldsCount = 0
            VITALE.Initialize()

            VITALE.cbenef(1).nbdonneescomp = 0
            VITALE.cbenef(1).nbmutuelle = 0
            VITALE.cbenef(1).nbpercc = 0
            VITALE.cbenef(1).nbperdamo = 0
            VITALE.cbenef(1).nbpermutuelle = 0
            ' Allocates fifteen insured fields, indices 0 to 14, filled from the profile; the
            ' management code is always "00".
            VITALE.assure.Fields = New String(14) {}
            VITALE.assure.Type = 101

            VITALE.assure.Fields(VITALE_NUMERO_SERIE) = profilAPCV.Identification.numSerie

            VITALE.assure.Fields(VITALE_TYPE_IDENTIFICATION) = profilAPCV.Identification.type
            VITALE.assure.Fields(VITALE_NUMERO_IMMAT) = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.ContratAMO.NIRAssure.Value
            VITALE.assure.Fields(VITALE_CLE_MATRICULE) = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.ContratAMO.NIRAssure.cle
            VITALE.assure.Fields(VITALE_CODE_REGIME) = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.ContratAMO.OrganismeAMO.codeRegime
            VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.ContratAMO.OrganismeAMO.codeCentre
            VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.ContratAMO.OrganismeAMO.codeCaisse
            VITALE.assure.Fields(VITALE_CODE_GESTION) = "00"

            If profilAPCV.Individu IsNot Nothing Then
                ' The upper bound Length + 1 leaves index 0 unused, index 1 for the user, and 2 to
                ' Length + 1 for the others; two individuals give bounds 0 to 3. Without
                ' individuals only benef is resized, to hold the user at index 1.
                ReDim VITALE.benef(profilAPCV.Individu.Length + 1)
                ReDim VITALE.cbenef(profilAPCV.Individu.Length + 1)
            Else
                ReDim VITALE.benef(1)
            End If

            INS_histo_princip.ins_histo = New List(Of INS)

            Dim ins_histo_courant As New INS

            ' The user's active INS becomes the only history entry, stamped with the current time.
            ins_histo_courant.OID = profilAPCV.Utilisateur.IdentitePatient.INSACTIF.OID
            ins_histo_courant.dateVerif = DateTime.Now

            ins_histo_courant.num_identifiant = profilAPCV.Utilisateur.IdentitePatient.INSACTIF.IdIndividu.NumIdentifiant
            ins_histo_courant.cle = profilAPCV.Utilisateur.IdentitePatient.INSACTIF.IdIndividu.Cle

            INS_histo_princip.ins_histo.Add(ins_histo_courant)

            ' NirIndividu is the identifier number followed directly by its key.
            INS_histo_princip.NirIndividu = profilAPCV.Utilisateur.IdentitePatient.INSACTIF.IdIndividu.NumIdentifiant & profilAPCV.Utilisateur.IdentitePatient.INSACTIF.IdIndividu.Cle

            INS_histo_princip.sexe = profilAPCV.Utilisateur.IdentitePatient.TIQ.Sexe
            INS_histo_princip.DateNaissance = profilAPCV.Utilisateur.IdentitePatient.TIQ.DateNaissance
            INS_histo_princip.LieuNaissance = profilAPCV.Utilisateur.IdentitePatient.TIQ.LieuNaissance
            INS_histo_princip.nom_naissance = profilAPCV.Utilisateur.IdentitePatient.TIQ.NomNaissance
            INS_histo_princip.prenom = profilAPCV.Utilisateur.IdentitePatient.TIQ.Prenom

            ' Falls back to the AMO first name, upper-cased, when the identity has none. The usual
            ' name below likewise falls back to the birth name.
            If videsinothing(INS_histo_princip.prenom).Length = 0 Then INS_histo_princip.prenom = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.Prenom.ToUpper

            INS_histo_princip.prenoms = profilAPCV.Utilisateur.IdentitePatient.TIQ.ListePrenom
            INS_histo_princip.nom_utilise = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.NomUsage

            If videsinothing(INS_histo_princip.nom_utilise).Length = 0 Then INS_histo_princip.nom_utilise = INS_histo_princip.nom_naissance

            ins_assure_apcv.Add(INS_histo_princip)

            ' Allocates eighteen fields, indices 0 to 17, so that FieldsCount matches the array.
            ReDim VITALE.benef(1).Fields(17)
            VITALE.benef(1).FieldsCount = 18 '8 PB si à zéro alors code erreur 546 dans suite /expert
            VITALE.benef(1).Type = 104
            VITALE.benef(1).Fields(VITALE_NOM_PATRO) = videsinothing(profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.NomFamille)
            VITALE.benef(1).Fields(VITALE_NOM_USUEL) = INS_histo_princip.nom_utilise

            VITALE.benef(1).Fields(VITALE_PRENOM) = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.Prenom.ToUpper
            Dim dateNaissance As String = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.DateNaissance.Value
            ' Reads the date by position as yyyy-MM-dd, so "1985-03-12" becomes "198503120000". A
            ' shorter value throws and aborts the whole profile load.
            VITALE.benef(1).Fields(VITALE_DATE_NAISSANCE) = dateNaissance.Substring(0, 4) & dateNaissance.Substring(5, 2) & dateNaissance.Substring(8, 2) & "0000" 'à ras minuit =0000
            VITALE.benef(1).Fields(VITALE_RANG_GEMELLAIRE) = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.DateNaissance.rang
            VITALE.benef(1).Fields(VITALE_NIR_CERTIFIE) = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.NIRCertifie.Value
            VITALE.benef(1).Fields(VITALE_CLE_NIR_CERTIFIE) = profilAPCV.Utilisateur.CarteVitaleIndividu.IdentiteAMO.NIRCertifie.cle
            VITALE.benef(1).Fields(VITALE_QUALITE) = "0"    'toujours 0  (assuré)    

            If profilAPCV.Individu IsNot Nothing Then
                For i = 0 To profilAPCV.Individu.Length - 1
                    Dim INS_histo As New INDIVIDU_INS
                    INS_histo.ins_histo = New List(Of INS)

                    Dim ins_une_version As New INS
                    ' An individual without patient identity gets an INS entry with an empty
                    ' identifier and no identity fields. Its card block is still filled from
                    ' CarteVitaleIndividu.
                    If profilAPCV.Individu(i).IdentitePatient Is Nothing Then
                        ins_une_version.num_identifiant = ""
                    Else
                        ins_une_version.OID = profilAPCV.Individu(i).IdentitePatient.INSACTIF.OID
                        ins_une_version.dateVerif = DateTime.Now

                        ins_une_version.num_identifiant = profilAPCV.Individu(i).IdentitePatient.INSACTIF.IdIndividu.NumIdentifiant
                        ins_une_version.cle = profilAPCV.Individu(i).IdentitePatient.INSACTIF.IdIndividu.Cle

                        INS_histo.NirIndividu = profilAPCV.Individu(i).IdentitePatient.INSACTIF.IdIndividu.NumIdentifiant & profilAPCV.Individu(i).IdentitePatient.INSACTIF.IdIndividu.Cle

                        INS_histo.sexe = profilAPCV.Individu(i).IdentitePatient.TIQ.Sexe
                        INS_histo.DateNaissance = profilAPCV.Individu(i).IdentitePatient.TIQ.DateNaissance
                        INS_histo.LieuNaissance = profilAPCV.Individu(i).IdentitePatient.TIQ.LieuNaissance
                        INS_histo.nom_naissance = profilAPCV.Individu(i).IdentitePatient.TIQ.NomNaissance
                        INS_histo.prenom = profilAPCV.Individu(i).IdentitePatient.TIQ.Prenom
                        INS_histo.prenoms = profilAPCV.Individu(i).IdentitePatient.TIQ.ListePrenom
                    End If

                    INS_histo.ins_histo.Add(ins_une_version)
                    ' Unlike the user, extra individuals keep the AMO first name without
                    ' upper-casing, and their usual name has no birth-name fallback.
                    If videsinothing(INS_histo.prenom).Length = 0 Then INS_histo.prenom = profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.Prenom
                    INS_histo.nom_utilise = profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.NomUsage

                    ins_assure_apcv.Add(INS_histo)

                    ReDim VITALE.benef(i + 2).Fields(17)
                    VITALE.benef(i + 2).FieldsCount = 18 '8 PB si à zéro alors code erreur 546 dans suite /expert
                    VITALE.benef(i + 2).Type = 104
                    ' Names and first names of extra individuals are stripped of accents; the
                    ' user's are stored as received.
                    VITALE.benef(i + 2).Fields(VITALE_NOM_PATRO) = normalizeSansAccent(videsinothing(profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.NomFamille))
                    VITALE.benef(i + 2).Fields(VITALE_NOM_USUEL) = normalizeSansAccent(videsinothing(profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.NomUsage))
                    VITALE.benef(i + 2).Fields(VITALE_PRENOM) = normalizeSansAccent(profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.Prenom)
                    dateNaissance = profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.DateNaissance.Value
                    VITALE.benef(i + 2).Fields(VITALE_DATE_NAISSANCE) = dateNaissance.Substring(0, 4) & dateNaissance.Substring(5, 2) & dateNaissance.Substring(8, 2) & "0000" 'à ras minuit =0000
                    VITALE.benef(i + 2).Fields(VITALE_RANG_GEMELLAIRE) = profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.DateNaissance.rang
                    VITALE.benef(i + 2).Fields(VITALE_NIR_CERTIFIE) = profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.NIRCertifie.Value
                    VITALE.benef(i + 2).Fields(VITALE_CLE_NIR_CERTIFIE) = profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.NIRCertifie.cle
                    ' Quality comes from the profile here, while the user's quality is fixed at 0.
                    VITALE.benef(i + 2).Fields(VITALE_QUALITE) = profilAPCV.Individu(i).CarteVitaleIndividu.IdentiteAMO.Qualite
                Next
            End If

            ' indbvit ends one past the last filled beneficiary: 2 with no extra individuals, 4
            ' with two.
            structures_publiques_cartevitale.indbvit = 2

            If profilAPCV.Individu IsNot Nothing Then
                indbvit += profilAPCV.Individu.Length
            End If


            Return True
        Catch ex As Exception
            Log(ex.Message & vbCrLf & ex.StackTrace)
            gererErreur(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows the given text after a fixed French lead-in, in an error popup; the failure paths
    ''' above report through it.
    ''' </summary>
    Private Sub gererErreur(erreur As String)
        Dim message As String = "Une erreur est survenue durant l'appel du service." & vbCrLf & vbCrLf & erreur
        teleservices_librairie.afficherPopUp(message, PopupErreurType.Erreur, "")
    End Sub

    ''' <summary>
    ''' Remaps each character through two parallel 71-character tables: a character at position n of
    ''' strSource is replaced by the character at position n of strDest, and anything else is kept.
    ''' For example, 'a' becomes 'q', 'é' becomes '2', and digits pass through unchanged.
    ''' </summary>
    Private Function Azerty2Qwerty(ByVal strTexteAModifier As String) As String
        Dim str As String

        Dim strSource As String = _
                 "azertyuiopqsdfghjklmwxcvbn,;:!AZERTYUIOPQSDFGHJKLMWXCVBN?./§&é""'(-è_çà)"
        Dim strDest As String = _
          "qwertyuiopasdfghjkl;zxcvbnm,./QWERTYUIOPASDFGHJKL;ZXCVBNM,./1234567890-"

        str = ""

        ' String.IndexOf(Char) is an ordinal search, so Option Compare Text does not make the
        ' lookup ignore case; 'A' and 'a' map separately.
        For Each c As Char In strTexteAModifier
            'find the index of this char
            Dim index As Integer = strSource.IndexOf(c)

            If (index <> -1) Then
                'character is remapped
                str = str & strDest.ElementAt(index)
            Else
                str = str & c
            End If
        Next

        Return str

    End Function


End Module
