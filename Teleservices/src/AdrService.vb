' Asks a remote WCF service for a beneficiary's rights and leaves the answer in ADRResponse.xml in
' the instance TLSI folder. ADR_Service runs ADR_Service_Private, logs any exception that escapes
' it and then raises adr_exit. The private routine first purges older files from the response
' folder and reuses a same-day cached response when allowed. Otherwise it initialises the shared
' service context, builds the request with Create_Adr_Request and calls acquerirLesDroits. Inputs
' come from module fields such as dateReference and from shared values, and faults, connectivity
' failures and other errors are appended to FisiADR.log. Option Compare Text makes the = and <>
' string tests in this module case-insensitive.
Option Compare Text

Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Security.Cryptography.X509Certificates
Imports System.Net

Imports System.ServiceModel
Imports System.ServiceModel.Channels


Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Text

Public Module AdrService

    Public useVitale As Boolean
    Public directCall As Boolean

    ''' <summary>
    ''' Raised at the end of ADR_Service once the lookup has run, whether it succeeded or an
    ''' exception was caught and logged.
    ''' </summary>
    Public Event adr_exit()
    ''' <summary>
    ''' The status string returned by the private routine is discarded here, and the argument is not
    ''' read.
    ''' </summary>
    Public Sub ADR_Service(ByVal args As String)

        Dim messageErreur As String = ""

        Try

            ADR_Service_Private()
        Catch ex As Exception        'autre exception'
            If ex.InnerException Is Nothing Then messageErreur = "exception dans appeler ADR : " & ex.Message & " " & ex.StackTrace Else messageErreur = "exception dans appeler ADR  : " & ex.Message & " " & ex.InnerException.Message & " " & ex.StackTrace

            Log(messageErreur)
        End Try

        RaiseEvent adr_exit()
    End Sub

    ''' <summary>
    ''' Returns a status string: Retour 1 when a cached file is reused, Retour 2 when initialisation
    ''' fails, Retour 3 on a service fault, Retour 4 on a communication failure, Retour 5 on a
    ''' thread abort, Retour 6 on any other error and Retour 7 after a completed live call.
    ''' </summary>
    Private Function ADR_Service_Private() As Object
        Try

            messagecompletude = ""

            ' suppression des fichiers commencant par adr et passsés
            Dim cheminRep As String = cheminInstanceApplication & "\TLSI\Reponses_ADR\"
            ' The folder is created when missing so that the purge and the cache check below can
            ' work on it.
            If Directory.Exists(cheminRep) = False Then
                Directory.CreateDirectory(cheminRep)
            End If
            Dim dir As New DirectoryInfo(cheminRep)
            Dim finfo() As FileInfo = dir.GetFiles
            Dim fi As FileInfo
            For Each fi In finfo
                ' Date.Today is midnight, so any file last written before today is deleted; a file
                ' written late yesterday goes too, and only same-day responses can act as cache.
                If fi.LastWriteTime.CompareTo(Date.Today) < 0 Then
                    fi.Delete()
                End If
            Next

            Dim dateDroit As Date = ServiceCommon.GetDateText_YYYY_MM_DD_From_DD_MM_YYYY(dateReference)
            ' Builds an eight-digit YYYYMMDD stamp with zero padding, so month 3 and day 5 become
            ' 03 and 05.
            Dim TotalDateYYYYMMDD As String = Format(Year(dateDroit), "0000") & Format(Month(dateDroit), "00") & Format(dateDroit.Day, "00")
            ' The cache file name joins the insured NIR, its key, the birth date, the birth rank
            ' and that stamp, giving one file per beneficiary and reference date.
            Dim NIRRESP As String = NIR_Assure & Cle_NIR_Assure & Date_Naissance & rang & TotalDateYYYYMMDD
            Dim xml As New XmlDocument
            Dim nomFichier As String = cheminRep & NIRRESP & ".xml"

            '---------------------------------
            ' controle de l'existence d'un fichier or de date.today
            ' dans ce cas on retourne directement ce fichier
            '---------------------------------
            Dim presenceDeVitale As Boolean = False
            ' brancher ici le code vitale qui demande de générer le fichier d'urgence
            If Not structures_publiques_cartevitale.VITALE.assure.Fields Is Nothing Then
                ' When the card's regime, fund and centre fields hold exactly these fixed codes,
                ' forcing is turned off and the cache path is redirected to a fixed response file
                ' in the TLSI folder.
                If structures_publiques_cartevitale.VITALE.assure.Fields(VITALE_CODE_REGIME) = "01" And structures_publiques_cartevitale.VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = "999" And structures_publiques_cartevitale.VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = "9999" Then
                    presenceDeVitale = True
                    Teleservices.ADRService.forcerAppelDuService = False
                    nomFichier = cheminInstanceApplication & "\TLSI\REP ADRi J. MARTIN.xml"
                End If
            End If

            ' With forcing off, a cached file is reused only if its DatedelaReponse is today or
            ' later; otherwise control falls through to the live call.
            If Teleservices.ADRService.forcerAppelDuService = False Then
                Try
                    If File.Exists(nomFichier) Then
                        xml.Load(nomFichier)
                        Dim nodelist As XmlNodeList
                        nodelist = xml.GetElementsByTagName("DatedelaReponse")

                        ' The first lookup matches the qualified name, so a prefixed element is
                        ' missed and is searched again by local name in the response namespace.
                        If nodelist.Count = 0 Then
                            nodelist = xml.GetElementsByTagName("DatedelaReponse", "urn:ir:se_info_adr")

                        End If
                        ' If neither lookup matches, Item(0) is Nothing and reading InnerText
                        ' throws; the Catch below logs it and the live call still runs.
                        Dim dateDeLaReponse As XmlElement = CType(nodelist.Item(0), XmlElement)
                        Dim dateReponse As String = dateDeLaReponse.InnerText
                        ' Implicit Visual Basic conversion parses the text with the current
                        ' culture, and text that cannot be parsed also ends in the Catch below.
                        Dim dateRep As Date = dateReponse
                        Dim datediff As Integer
                        ' DateDiff counts days from today to the response date: a response dated
                        ' today gives 0 and is reused, while one dated yesterday gives -1 and is
                        ' fetched again.
                        datediff = DateAndTime.DateDiff(DateInterval.Day, Date.Today, dateRep)
                        If datediff >= 0 Then
                            ' The cached document is copied to ADRResponse.xml, the file a live
                            ' call also writes, so both paths leave their result in the same
                            ' place.
                            xml.Save(cheminInstanceApplication & "/TLSI/ADRResponse.xml")
                            Return "Retour 1"
                        End If
                    End If
                Catch ex As Exception        'autre exception'
                    Dim messageErreur As String

                    If ex.InnerException Is Nothing Then messageErreur = "exception dans appeler ADR : " & ex.Message & " " & ex.StackTrace Else messageErreur = "exception dans appeler ADR  : " & ex.Message & " " & ex.InnerException.Message & " " & ex.StackTrace

                    Log(messageErreur)
                End Try

            End If
            ' invocation du service
            '
            ' on recupere la version automatiquement
            Dim port As New ADRServicePortTypeClient
            Dim sh As New SecurityHeaderType
            Dim moderemplacement As Integer

            moderemplacement = structures_publiques_cps.moderemplacement
            noreq = 0
            messagelog = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;DEB;" & Format(noreq, "00000000") & vbCrLf
            Dim os As String = numserie.TrimStart("0"c).PadLeft(12, "0"c)
            ' By default the identifier is the identifier type followed by its key.
            Dim identifiant As String = ServiceCommon.identifiant_Type & ServiceCommon.cle_Identifiant_Type

            ' In replacement mode the replaced identifier is sent. Only TELTAREX appends its key.
            If moderemplacement = 1 Then
                If nomApplication = "TELTAREX" Then
                    identifiant = identremplace & cleidentremplace
                Else
                    identifiant = identremplace
                End If
            End If

            ' Initialises the shared service context from the card data, identifier, speciality,
            ' national id, the 12-digit zero-padded serial and the endpoint; if that fails nothing
            ' is sent.
            If ServiceCommon.common_service_initialization(useVitale, identifiant, ServiceCommon.Code_specialite, ServiceCommon.type_Id_National & ServiceCommon.id_National, numserie.PadLeft(12, "0"c), compteur, G_resCPS, G_resVitale, port.Endpoint, "", "") = False Then Return "Retour 2"

            Dim lps As ContexteLPS
            If nomApplication = "TELTAREX" Then
                ' Major and minor form the version, with the minor padded to two digits, so
                ' version 2.5 becomes 2.05.
                Dim versionAssembly As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00")
                ' Agreement mode or a test card selects the first set of application identifiers
                ' and versions, otherwise the second; the other application branch follows the
                ' same rule with its own values.
                If encoursagrement = 1 Or carte_de_test = True Then
                    lps = ServiceCommon.CreateContexteLPS(ServiceCommon.type_Id_National & ServiceCommon.id_National, "TELTAREX", "LTS07NF19AW0", "8.08", versionAssembly)
                Else
                    lps = ServiceCommon.CreateContexteLPS(ServiceCommon.type_Id_National & ServiceCommon.id_National, "TELTAREX", "LTS07NF19EW1", "9.04", versionAssembly)
                End If

            Else
                If encoursagrement = 1 Or carte_de_test = True Then
                    lps = ServiceCommon.CreateContexteLPS(ServiceCommon.type_Id_National & ServiceCommon.id_National, "TRANSCAM", "TRN00NF12AW0", "2.07", versiontc)
                Else
                    lps = ServiceCommon.CreateContexteLPS(ServiceCommon.type_Id_National & ServiceCommon.id_National, "TRANSCAM", "TRN00NF12CW1", "2.15", versiontc)
                End If
            End If

            Try

                Dim bam As ContexteBAM = ServiceCommon.Create_Bam(ServiceCommon.type_Id_National & ServiceCommon.id_National, False)

                Dim requete As Requete_SE_REQ_ADR = Create_Adr_Request()


                ' The outgoing request is written to testAdr.xml before it is sent.
                ServiceCommon.SerializeToFile(cheminInstanceApplication & "/TLSI/testAdr.xml", requete, "http://www.InterRegimes.fr/HR5")
                Dim demande As New acquerirLesDroitsRequest(sh, lps, ServiceCommon.CreateMessageID(), bam, requete)
                Dim repDemande As acquerirLesDroitsResponse

                ' A failure here that is not a fault leaves this Try through its Finally and is
                ' handled by the outer Catch blocks according to its type.
                repDemande = port.acquerirLesDroits(demande)

                ' On success the response goes both to ADRResponse.xml and to the dated cache
                ' file, so a later run on the same day can reuse it through the check above.
                ServiceCommon.SerializeToFile(cheminInstanceApplication & "/TLSI/ADRResponse.xml", repDemande, "http://www.InterRegimes.fr/HR5")
                ServiceCommon.SerializeToFile(nomFichier, repDemande, "http://www.InterRegimes.fr/HR5")


            Catch ex As FaultException      ' faultexception standard

                ' FaultException derives from CommunicationException, so service faults are
                ' handled here and never reach the outer connectivity handler.
                Dim faultex As FaultException = ex
                Dim faultCode As String = ""

                ' No local messageErreur is in scope here, so the fault text is stored in the
                ' module-level field.
                messageErreur = ServiceCommon.GetMessageFault(faultex, faultCode)

                messagelog = Date.Today.ToString("dd/MM/yyyy") & " " & Date.Now.TimeOfDay.ToString & ": message id = " & lps.Id & ": cps = " & id_National & ": lpsInst = " & lps.LPS.Instance & " : erreur = " & messageErreur
                ' Appends a line with the message id, card id and LPS instance to FisiADR.log; the
                ' True argument appends rather than overwrites.
                My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiADR.log", messagelog, True)
                If faultCode = "siram_120" Then
                    ' erreur de communication. On efface l'assertion
                    Dim nomFichierAssertion As String = cheminInstanceApplication & "/TLSI/assertionPS.xml"
                    ' File.Delete raises no error when the file is already absent.
                    File.Delete(nomFichierAssertion)
                End If


                ' With directCall set, ADRResponse.xml is replaced by a small error document
                ' holding the fault code and message; OpenMode.Output truncates any existing
                ' content.
                If directCall Then
                    Dim enc As New System.Text.UTF8Encoding(True)
                    FileOpen(98, cheminInstanceApplication & "\TLSI\ADRResponse.xml", OpenMode.Output)
                    PrintLine(98, "<?xml version=""1.0"" encoding=""ISO8859-1"" ?>")
                    PrintLine(98, "<errors>")
                    PrintLine(98, "     <error>")
                    PrintLine(98, "         <code>" & faultCode & "</code>")
                    ' Escape turns characters such as < and & into entities so the message cannot
                    ' break the XML.
                    PrintLine(98, "         <message>" & System.Security.SecurityElement.Escape(messageErreur) & "</message>")
                    PrintLine(98, "     </error>")
                    PrintLine(98, "</errors>")
                    FileClose(98)

                Else


                End If
                ' The Finally below still runs after this Return, so the client is closed after
                ' both a success and a fault.
                Return "Retour 3"

            Finally
                ServiceCommon.fermerClientWcf(port)
            End Try

        Catch ex As CommunicationObjectAbortedException
            ' This handler must stay ahead of the CommunicationException one, because the aborted
            ' exception derives from it and would otherwise be caught there.
            Return "Retour 4"

        Catch ex As CommunicationException
            ' coupure internet
            ' 
            ' message d'erreur
            Dim messageerreur1 As String = ex.Message
            ' A 500 ms ping to a public host picks the message: success keeps the service's own
            ' text, while a failed status or any ping exception, such as a failed name lookup,
            ' replaces it with the connectivity warning.
            Dim myPing As New System.Net.NetworkInformation.Ping
            Try
                Dim reply As System.Net.NetworkInformation.PingReply = myPing.Send("google.fr", 500)


                If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                    ' rien le message du service est pertinent

                Else
                    messageerreur1 = "Votre connection Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
                End If
            Catch ex2 As Exception
                messageerreur1 = "Votre connection Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
            End Try

            ' The log line holds the long date, the card id and the chosen message.
            messagelog = Date.Now.ToLongDateString & ": cps = " & id_National & " : erreur = " & messageerreur1
            ' This path writes under cheminInstanceApplication, like the other paths.
            My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiADR.log", messagelog, True)

            ' This is the same error document as the fault path, but with an empty code because no
            ' fault code exists here.
            If directCall Then
                Dim enc As New System.Text.UTF8Encoding(True)
                FileOpen(98, cheminInstanceApplication & "\TLSI\ADRResponse.xml", OpenMode.Output)
                PrintLine(98, "<?xml version=""1.0"" encoding=""ISO8859-1"" ?>")
                PrintLine(98, "<errors>")
                PrintLine(98, "     <error>")
                PrintLine(98, "         <code></code>")
                PrintLine(98, "         <message>" & System.Security.SecurityElement.Escape(messageerreur1) & "</message>")
                PrintLine(98, "     </error>")
                PrintLine(98, "</errors>")
                FileClose(98)

            Else


            End If
            Return "Retour 4"

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is logged with a fixed marker in the semicolon-separated format.
            messagelog = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;Thread Aborted" & vbCrLf
            My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiADR.log", messagelog, True)
            Return "Retour 5"      ' thread aboted

        Catch ex As Exception      'autre exception'
            ' Any other exception, including a failure while saving the response after a
            ' successful call, is logged with its message.
            messagelog = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;" & ex.Message & vbCrLf
            My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiADR.log", messagelog, True)
            Return "Retour 6"
        End Try
        ' Reached only when the live call and both response writes succeed, since every other path
        ' returns earlier.
        If messagecompletude <> "" Then
            teleservices_librairie.afficherPopUp(messagecompletude, PopupErreurType.OK, "")
        End If
        Return "Retour 7"
    End Function


    ''' <summary>
    ''' Set before ADR_Service runs; it feeds both the cache file name and the request's
    ''' DatedeReference.
    ''' </summary>
    Public dateReference As String
    Public nature As String
    Public nom_Usuel As String
    Public nom_Famille As String
    Public prenom_Beneficiaire As String
    Public nom_Patronymique As String
    Public prenom_Usuel As String
    Public type_Carte As String
    ''' <summary>
    ''' Cleared at the start of each run and shown in a popup after a successful call when it is not
    ''' empty.
    ''' </summary>
    Private messagecompletude As String = ""

    Private noreq As Int64 = 0
    Private messageErreur As String = ""
    Private messagelog As String = ""
    Private commandlineargs() As String
    ''' <summary>
    ''' When True the same-day cache check is skipped and the service is called; the fixed-card case
    ''' sets it back to False.
    ''' </summary>
    Public forcerAppelDuService As Boolean = False
    Private loadingForm As Boolean = True

    ''' <summary>
    ''' Builds the request from dateReference and the shared birth date, rank and NIR values;
    ''' ADR_Service_Private sends it after initialisation.
    ''' </summary>
    Public Function Create_Adr_Request() As Requete_SE_REQ_ADR
        Dim request As New Requete_SE_REQ_ADR
        request.DatedeReference = ServiceCommon.GetDateText_YYYY_MM_DD_From_DD_MM_YYYY(dateReference)
        ''
        '' requete 
        request.BeneficiaireDeSoins = New BeneficiaireDeSoins_SE_REQ_ADR
        request.BeneficiaireDeSoins.DatedeNaissance = GetDateText_YYYY_MM_DD_FromXMLDate(Date_Naissance)
        request.BeneficiaireDeSoins.SituationAdministrativeAMO = New SituationAdministrativeAMO_SE_REQ_ADR
        request.BeneficiaireDeSoins.SituationAdministrativeAMO.RangdeNaissance = rang
        ' The beneficiary's own NIR is added only when present and different from the insured's; a
        ' beneficiary who is the insured is sent with the insured NIR alone.
        If NIR_Beneficiaire.Length > 0 And NIR_Beneficiaire <> NIR_Assure Then
            request.BeneficiaireDeSoins.NIRcertifie = New Matricule_SE_REQ_ADR
            request.BeneficiaireDeSoins.NIRcertifie.Num = NIR_Beneficiaire
            request.BeneficiaireDeSoins.NIRcertifie.Cle = Cle_NIR_Beneficiaire
        End If
        request.BeneficiaireDeSoins.Assure = New Assure_SE_REQ_ADR
        request.BeneficiaireDeSoins.Assure.NIRassure = New Matricule_SE_REQ_ADR
        request.BeneficiaireDeSoins.Assure.NIRassure.Num = NIR_Assure
        request.BeneficiaireDeSoins.Assure.NIRassure.Cle = Cle_NIR_Assure


        Return request
    End Function

End Module
