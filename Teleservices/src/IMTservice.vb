' Asks a remote web service which doctor (MT) is linked to a beneficiary, keeps each day's reply
' on disk, and turns the reply into the shared medecinIMT record and two status values.
' interrogerMedecin builds the request through Create_interrogeIMT from shared patient fields.
' When allowed, it reuses a reply cached earlier the same day; otherwise it calls the service,
' stores the reply and passes it to handle_IMT_response. Most outcomes end in lanceCallBack,
' either directly or through gereErreur, which runs the caller's callback on frmSync's thread when
' that field is set. Option Compare Text makes the string =, <> and Select Case comparisons in
' this file case-insensitive, including the application-name checks and the reply-code selection.
Option Compare Text

Imports System.Drawing.Printing
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography.Pkcs
Imports System.ServiceModel
Imports System.ServiceModel.Configuration
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports Teleservices.Structures_publiques_generales
Imports Teleservices.Structures_publiques_services

Public Module IMTservice

    ''' <summary>
    ''' Form used by lanceCallBack to marshal callbacks; when it is Nothing, the callback runs on
    ''' the thread that finished the query.
    ''' </summary>
    Public frmSync As Form
    ''' <summary>
    ''' Result of the last query: handle_IMT_response replaces it with a new record for each parsed
    ''' reply, while the error paths only overwrite its message, and gereErreur its temps.
    ''' </summary>
    Public medecinIMT As MTstructure
    Public useVitale As Boolean
    ''' <summary>
    ''' When set, service faults and communication failures are also written as a small errors XML
    ''' document to TLSI\IMTResponse.xml under the startup folder.
    ''' </summary>
    Public directCall As Boolean
    Public nom_Usuel As String
    Public nom_Famille As String
    Public prenom_Beneficiaire As String
    Public nom_Patronymique As String
    Public prenom_Usuel As String
    Public type_Carte As String
    Private commandlineargs As String()
    Public datereference As String

    ''' <summary>
    ''' When True, interrogerMedecin skips the same-day cache and always calls the service.
    ''' </summary>
    Public forcerAppelDuService As Boolean = False
    Dim messagecompletude As String = ""
    Private noreq As Long = 0
    Dim messageerreur As String = ""
    Dim messagelog As String = ""
    Private loadingform As Boolean = True
    ''' <summary>
    ''' Gate for lanceCallBack: for applications other than the one named in its check, callbacks
    ''' wait until this becomes True.
    ''' </summary>
    Public initOK As Boolean = False

    Public Event adr_exit()
    ''' <summary>
    ''' Indique si l'appel automatique du service est actif
    ''' </summary>
    Public Function imt_active() As Boolean
        ' Reads appelAuto_IMT from section general of the tcecini profile file; a missing key
        ' defaults to 1, so automatic calls stay active unless the key holds another value such as
        ' 0.
        If GetPrivateProfileInt("general", "appelAuto_IMT", 1, tcecini) = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    '#########################################
    'Crée l'objet à interroger 
    '#########################################
    Public Function Create_interrogeIMT() As SI_REQMT_SI_REQMT

        ' Built purely from shared patient fields with no validation, so their values are sent as
        ' they stand.
        Dim RequetteIMT As New SI_REQMT_SI_REQMT
        RequetteIMT.Temps = DateTime.UtcNow
        ' TempsSpecified must be True for the XML serializer to emit the Temps value.
        RequetteIMT.TempsSpecified = True
        RequetteIMT.BENEFICIAIRE = New Teleservices.Beneficiaire_SI_REQMT

        RequetteIMT.BENEFICIAIRE.DateNai = ServiceCommon.GetDateText_YYYY_MM_DD_FromXMLDate(Date_Naissance)
        RequetteIMT.BENEFICIAIRE.RangNai = rang

        ' Nir is attached only when the beneficiary number is non-empty, while NirOD is always
        ' sent.
        If NIR_Beneficiaire.Length > 0 Then

            RequetteIMT.BENEFICIAIRE.Nir = New Teleservices.Matricule_SI_REQMT
            RequetteIMT.BENEFICIAIRE.Nir.Num = NIR_Beneficiaire
            RequetteIMT.BENEFICIAIRE.Nir.Cle = Cle_NIR_Beneficiaire
        End If
        'linstauration du niod est invesed avec SSV donc c'est correct
        RequetteIMT.BENEFICIAIRE.NirOD = New Teleservices.Matricule_SI_REQMT
        RequetteIMT.BENEFICIAIRE.NirOD.Num = NIR_Assure
        RequetteIMT.BENEFICIAIRE.NirOD.Cle = Cle_NIR_Assure
        RequetteIMT.BENEFICIAIRE.COUVERTURE = New Teleservices.Couverture_SI_REQMT
        ' Empty codes are set to Nothing on the shared fields themselves, so the request carries
        ' no value rather than an empty string, and later readers of Code_Centre and Code_Caisse
        ' also see Nothing.
        If Code_Centre = "" Then Code_Centre = Nothing
        If Code_Caisse = "" Then Code_Caisse = Nothing
        RequetteIMT.BENEFICIAIRE.COUVERTURE.EntiteGestion = Code_Centre
        RequetteIMT.BENEFICIAIRE.COUVERTURE.Organisme = Code_Caisse

        RequetteIMT.BENEFICIAIRE.COUVERTURE.GrandRegime = Code_Regime
        Return RequetteIMT

    End Function
    '#########################################
    'Interroger le service DMT pour savoir si le medecin possede draorelib et adri_exit, voir dasl'onglet send name drarolib
    '#########################################
    Public Sub interrogerMedecin(Optional ByVal methode As BasicCallbackMethode = Nothing, Optional ByVal frmSync As Form = Nothing)

        Try
            ' Replies are cached under TLSI\Reponses_IMT, one XML file per insured number, key,
            ' birth date, rank and day.
            Dim cheminDossier As String = My.Application.Info.DirectoryPath & "\TLSI\Reponses_IMT\"

            If Not Directory.Exists(cheminDossier) Then Directory.CreateDirectory(cheminDossier)
            Dim di As New IO.DirectoryInfo(cheminDossier)
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo

            ' Deletes files last written before midnight today, so only today's replies can be
            ' reused.
            For Each fi In aryFi
                If fi.LastWriteTime.CompareTo(DateTime.Today) < 0 Then
                    fi.Delete()
                End If
            Next

            Dim dateJour As Date = GetDateText_YYYY_MM_DD_From_DD_MM_YYYY(CStr(DateTime.Now))
            ' Day stamp in yyyyMMdd form: a month of 3 and a day of 5 give 0305 after the
            ' four-digit year.
            Dim datejJourS As String = Format(Year(dateJour), "0000") & Format(Month(dateJour), "00") & Format(dateJour.Day, "00")
            ' The same patient identifiers on the same day produce the same file name, so a repeat
            ' query finds the cache file.
            Dim filenamereponse As String = NIR_Assure & Cle_NIR_Assure & Date_Naissance & rang & datejJourS
            Dim messagexml = New XmlDocument()
            Dim messagexmlPath As String = cheminDossier & filenamereponse & ".xml"

            If Not forcerAppelDuService Then
                Try
                    If File.Exists(messagexmlPath) Then
                        messagexml.Load(messagexmlPath)
                        ' The Temps element in namespace urn:ir:si_infomt supplies the cache date;
                        ' a cache file without it fails on x.InnerText and is only logged, leading
                        ' to a live call.
                        Dim temps = messagexml.GetElementsByTagName("Temps", "urn:ir:si_infomt")
                        If temps.Count = 0 Then temps = messagexml.GetElementsByTagName("Temps", "urn:ir:si_infomt")
                        Dim x As XmlElement = temps(0)
                        Dim ValueString As String = x.InnerText
                        Dim ValueDate As Date = ValueString
                        ' DateDiff counts day boundaries from today to the cached Temps: a reply
                        ' stamped earlier today gives 0 and is reused, while one from the previous
                        ' day gives -1 and the service is called again.
                        If DateDiff(DateInterval.Day, DateTime.Today, ValueDate) >= 0 Then

                            ' The cached reply is copied to IMTResponse.xml in the startup folder
                            ' and parsed straight from the cache file.
                            messagexml.Save(Application.StartupPath & "/TLSI/IMTResponse.xml")
                            handle_IMT_response(methode, messagexmlPath)
                            Return
                        End If
                    End If

                Catch ex As Exception
                    ' Any failure while reading or parsing the cache, including one thrown inside
                    ' handle_IMT_response, is only logged, and the code then falls through to a
                    ' live service call.
                    Dim er As String
                    If ex.InnerException Is Nothing Then
                        er = "exception dans appeler IMT : " & ex.Message & " " & ex.StackTrace

                    Else
                        er = "exception dans appeler IMT : " & ex.Message & " " & ex.InnerException.Message & " " & ex.StackTrace
                    End If

                    Log(er)


                End Try
            End If

            Dim imtServiceClient As New Teleservices.DMTServiceClient
            Dim headerSecurity As New Teleservices.SecurityHeaderType

            Dim lastSequenceNumber As Long = 0
            ' Appends a DEB start marker with a zero sequence number to FisiIMT.log before each
            ' live call.
            Dim debugString As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;DEB;" & Format(lastSequenceNumber, "00000000") & vbCrLf
            My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiIMT.log", debugString, True)

            If GetPrivateProfileInt("FisiHRI", "tracexmlrq", 0, tcecini) = 1 Then

            End If
            Dim numSerieBinary As String = numserie.TrimStart("0"c).PadLeft(12, "0"c)
            ' Default identifier is the identifier type followed by its key; replacement mode
            ' overrides it below.
            Dim identifiantMedecin As String = identifiant_Type & cle_Identifiant_Type

            ' In replacement mode the replacing doctor's identifier is sent. TELTAREX appends
            ' its key, other applications send the identifier alone.
            If moderemplacement = 1 Then
                If nomApplication = "TELTAREX" Then
                    identifiantMedecin = identremplace & cleidentremplace
                Else
                    identifiantMedecin = (identremplace)
                End If
            End If

            ' Sets up authentication data and the client endpoint; on failure the sub exits with
            ' no callback and no status change.
            Dim common_service_initResult As Boolean = common_service_initialization(useVitale, identifiantMedecin, Code_specialite, type_Id_National & id_National, numserie.PadLeft(12, "0"c), compteur, G_resCPS, G_resVitale, imtServiceClient.Endpoint, "", "")

            If Not common_service_initResult Then Exit Sub

            Dim contexteLps As ContexteLPS

            ' The LPS context identifiers and versions depend on the application name and on
            ' whether encoursagrement is 1 or carte_de_test is set.
            If nomApplication = "TELTAREX" Then
                Dim appver As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00")
                If encoursagrement = 1 Or carte_de_test Then
                    contexteLps = CreateContexteLPS(type_Id_National & id_National, "TELTAREX", "LTS07NF19AW0", "9.01", appver)

                Else
                    contexteLps = CreateContexteLPS(type_Id_National & id_National, "TELTAREX", "LTS07NF19EW1", "9.04", appver)

                End If
            Else


                If encoursagrement = 1 Or carte_de_test Then
                    contexteLps = CreateContexteLPS(type_Id_National & id_National, "TRANSCAM", "TRN00NF12AW0", "2.07", versiontc)

                Else
                    contexteLps = CreateContexteLPS(type_Id_National & id_National, "TRANSCAM", "TRN00NF12CW1", "2.15", versiontc)

                End If
            End If

            Try

                ' The BAM context, the empty security header and a freshly generated message ID
                ' are combined with the request into one InfoMTRequest.
                Dim contexteBam As ContexteBAM = Create_Bam(type_Id_National & id_National, False)
                Dim requeteMT As SI_REQMT_SI_REQMT = Create_interrogeIMT()
                If requeteMT.Temps.ToString Is Nothing Or requeteMT.ToString = "" Then
                    Dim exception As New Exception("<Temps> incorrect ou non défini, appel du service impossible")
                    Throw exception
                End If
                ' Writes a copy of the outgoing request to testIMT.xml before sending.
                Teleservices.ServiceCommon.SerializeToFile(cheminInstanceApplication & "/TLSI/testIMT.xml", requeteMT, "https://qualiflps.services-ps.ameli.fr/lps")

                Dim requeteIMT As New InfoMTRequest(contexteLps, headerSecurity, contexteBam, ServiceCommon.CreateMessageID(), requeteMT)


                Dim injection As Integer = GetPrivateProfileInt("agrement", "injection", 0, tcecini)
                ' With agrement/injection set to 1 in the profile, no call is made: a popup waits
                ' while a response file is put in place, and handle_IMT_response then reads
                ' IMTResponse.xml from the instance folder.
                If injection = 1 Then
                    structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Injecter le fichier et appuyer sur ok", PopupErreurType.OKOnly, "")
                Else


                    ' The reply is saved twice: to IMTResponse.xml for the parse that follows, and
                    ' to the dated cache file for later same-day reuse.
                    Dim RepondreIMT As InfoMTResponse = imtServiceClient.LireMT(requeteIMT)
                    Teleservices.ServiceCommon.SerializeToFile(cheminInstanceApplication & "/TLSI/IMTResponse.xml", RepondreIMT, "https://qualiflps.services-ps.ameli.fr/lps")
                    Teleservices.ServiceCommon.SerializeToFile(messagexmlPath, RepondreIMT, "https://qualiflps.services-ps.ameli.fr/lps")

                End If
                handle_IMT_response(methode)
            Catch eVoid As FaultException
                ' SOAP faults get their code and text from GetMessageFault; they are logged,
                ' optionally written as an errors document, and end in gereErreur.
                Dim errorCode As String = ""
                Dim message As String = ServiceCommon.GetMessageFault(eVoid, errorCode)
                debugString = DateTime.Now.ToLongDateString() & ": message id = " & contexteLps.Id & ": cps = " & id_National & ": lpsInst = " & contexteLps.LPS.Instance & " : erreur = " & message
                My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiIMT.log", debugString, True)

                If directCall Then
                    Dim UTF8 As New System.Text.UTF8Encoding(True)
                    ' File number 98 opened for Output overwrites any earlier IMTResponse.xml; the
                    ' header declares ISO8859-1 and the message text is XML-escaped.
                    FileOpen(98, Application.StartupPath & "\TLSI\IMTResponse.xml", OpenMode.Output)
                    PrintLine(98, "<?xml version=""1.0"" encoding=""ISO8859-1"" ?>")

                    PrintLine(98, "<errors>")
                    PrintLine(98, "     <error>")
                    PrintLine(98, "         <code>" & errorCode & "</code>")
                    PrintLine(98, "         <message>" & System.Security.SecurityElement.Escape(message) & "</message>")
                    PrintLine(98, "     </error>")
                    PrintLine(98, "</errors>")
                    FileClose(98)
                Else
                End If
                ' Only message is changed here; the other fields of medecinIMT keep whatever the
                ' previous result left.
                medecinIMT.message = message
                gereErreur(methode)

                Exit Sub
            Finally
                ' Closes the client on every exit from the inner block; exceptions other than
                ' FaultException then go on to the outer handlers.
                ServiceCommon.fermerClientWcf(imtServiceClient)
            End Try

        Catch eServ As CommunicationObjectAbortedException
        Catch eCom As CommunicationException
            ' Reached for other communication failures; CommunicationObjectAbortedException, a
            ' subclass of CommunicationException, is caught just above and ends with no log,
            ' status change or callback.
            Dim message = eCom.Message
            Dim ping As Ping = New Ping()
            Dim reply As PingReply
            Try

                ' A 500 ms ping to a public host decides the message: on success the original
                ' communication error text is kept; on any other status, or if the ping throws, a
                ' connectivity message replaces it.
                reply = ping.Send("google.fr", 500)

                If reply.Status = IPStatus.Success Then

                Else
                    message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
                End If
            Catch ex As Exception
                message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
            End Try
            ping.Dispose()

            ' This entry goes to FisiIMT.log in the startup folder, not the instance folder used
            ' by the other log lines.
            Dim debugString As String = DateTime.Now.ToLongDateString() & ": cps = " & id_National & " : erreur = " & message
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "/TLSI/FisiIMT.log", debugString, True)

            If directCall Then
                Dim utF8Encoding = New UTF8Encoding(True)
                FileOpen(98, Application.StartupPath & "\TLSI\IMTResponse.xml", OpenMode.Output)
                PrintLine(98, "<?xml version=""1.0"" encoding=""ISO8859-1"" ?>")
                PrintLine(98, "<errors>")
                PrintLine(98, "     <error>")
                PrintLine(98, "         <code></code>")
                PrintLine(98, "         <message>" & System.Security.SecurityElement.Escape(message) & "</message>")
                PrintLine(98, "     </error>")
                PrintLine(98, "</errors>")
                FileClose(98)
            Else
            End If
            ' Like the fault path, this path always sets the message and runs the callback,
            ' whether or not directCall is set.
            medecinIMT.message = message
            gereErreur(methode)
        Catch ex As ThreadAbortException

            ' In the .NET Framework a ThreadAbortException is raised again when this handler ends,
            ' so the log entry and callback run but the abort still proceeds.
            Dim debugString As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;Thread Aborted" & vbCrLf
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "/TLSI/FisiIMT.log", debugString, True)
            gereErreur(methode)
        Catch ex As Exception

            Dim debugString As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;ERR;" & ex.Message & vbCrLf
            My.Computer.FileSystem.WriteAllText(cheminInstanceApplication & "/TLSI/FisiIMT.log", debugString, True)
            ' Any other exception is reported to the user as an unreadable or badly inserted CPS,
            ' whatever its actual cause.
            medecinIMT.message = "CPS illisible ou mal introduite. " & Environment.NewLine & "Veuillez relire la CPS via le bouton du menu "
            gereErreur(methode)
        End Try
    End Sub
    Public Sub gereErreur(ByVal methode As BasicCallbackMethode)
        ' Marks the run as failed and stamps the time before the callback reads the result.
        statutIMT_exec = statutIMTType.Erreur
        medecinIMT.temps = Date.Now
        lanceCallBack(methode)
    End Sub
    ''' <summary>
    ''' Outside TELTAREX, this waits in 200 ms steps until initOK is true, with no time limit.
    ''' </summary>
    Public Sub lanceCallBack(ByVal methode As BasicCallbackMethode)
        ' With no callback, nothing happens, not even the wait on initOK.
        If methode IsNot Nothing Then
            If Not nomApplication = "TELTAREX" Then
                While Not initOK
                    Thread.Sleep(200)
                End While
            End If
            If frmSync Is Nothing Then 'appel du service hors eybis
                methode()
            Else
                ' Invoke runs the callback synchronously on the form's thread and blocks until it
                ' returns.
                frmSync.Invoke(methode)
            End If
        End If
    End Sub
    Public Sub handle_IMT_response(ByVal methode As BasicCallbackMethode, Optional ByVal path_reponse As String = Nothing)

        Dim doc As New XmlDocument()
        ' In VB string comparison Nothing equals an empty string, so both fall back to
        ' IMTResponse.xml in the instance folder.
        If path_reponse <> Nothing Then
            doc.Load(path_reponse)
        Else
            doc.Load(cheminInstanceApplication & "\TLSI\IMTResponse.xml")

        End If
        ' Only the first SI_INFOMT element is read; if there is none, MNode is Nothing and the
        ' loop throws. The Try blocks below have only empty Finally clauses, so every exception
        ' reaches the caller and the callback does not run.
        Dim MNodes As XmlNodeList = doc.DocumentElement.GetElementsByTagName("SI_INFOMT")
        Dim MNode As XmlNode = MNodes(0)
        ' A fresh record drops every field of the previous result, so fields absent from this
        ' reply stay unset.
        medecinIMT = New MTstructure
        Dim NodeLevel0 As XmlNode, NodeLevel1 As XmlNode, objetnoeud As XmlNode, NodeLevel2 As XmlNode

        Try
            For Each NodeLevel1 In MNode.ChildNodes
                ' Elements are matched on their upper-cased LocalName, which ignores namespace
                ' prefixes and case; unknown elements are skipped.
                Select Case NodeLevel1.LocalName.ToUpper
                    Case "BENEFICIAIRE"
                        Try
                            For Each objetnoeud In NodeLevel1.ChildNodes
                                Select Case objetnoeud.LocalName.ToUpper
                                    Case "NIROD"
                                        Try
                                            For Each NodeLevel0 In objetnoeud.ChildNodes
                                                Select Case NodeLevel0.LocalName.ToUpper
                                                    Case "NUM"
                                                        medecinIMT.nirBeneficiaire = NodeLevel0.InnerText
                                                    Case "CLE"
                                                        medecinIMT.cleBeneficiaire = NodeLevel0.InnerText
                                                End Select
                                            Next
                                        Finally
                                        End Try
                                    Case "DATENAI"
                                        medecinIMT.dateBeneficiaire = objetnoeud.InnerText
                                    Case "RANGNAI"
                                        medecinIMT.rangBeneficiaire = objetnoeud.InnerText
                                    Case "IMT"
                                        Try
                                            For Each NodeLevel0 In objetnoeud.ChildNodes
                                                Select Case NodeLevel0.LocalName.ToUpper
                                                    Case "IDENTIFIANT"
                                                        ' The identifier type is found by searching the
                                                        ' element's whole markup for ADELI, then PSAM, then
                                                        ' RPPS; the first match wins, and an identifier
                                                        ' matching none is dropped.
                                                        If NodeLevel0.OuterXml.ToString().Contains("ADELI") Then
                                                            medecinIMT.idAdeli = NodeLevel0.InnerText
                                                        ElseIf NodeLevel0.OuterXml.ToString().Contains("PSAM") Then
                                                            medecinIMT.idPsam = NodeLevel0.InnerText
                                                        ElseIf NodeLevel0.OuterXml.ToString().Contains("RPPS") Then
                                                            medecinIMT.idRPPS = NodeLevel0.InnerText
                                                        End If
                                                    Case "NOMUSAGE"
                                                        medecinIMT.Nom = NodeLevel0.InnerText
                                                    Case "PRENOM"
                                                        medecinIMT.Prenom = NodeLevel0.InnerText
                                                    Case "ADRESSE"
                                                        Try
                                                            For Each NodeLevel2 In NodeLevel0.ChildNodes
                                                                Select Case NodeLevel2.LocalName.ToUpper
                                                                    Case "COMPLEMENT"
                                                                        medecinIMT.complement = NodeLevel2.InnerText
                                                                    Case "NUMEROVOIE"
                                                                        medecinIMT.numAddresse = NodeLevel2.InnerText
                                                                    Case "NOMVOIE"
                                                                        medecinIMT.nomVoie = NodeLevel2.InnerText
                                                                    Case "CODEPOSTAL"
                                                                        medecinIMT.codePostal = NodeLevel2.InnerText
                                                                    Case "COMMUNE"
                                                                        medecinIMT.commune = NodeLevel2.InnerText
                                                                    Case "INDICEREPETITION"
                                                                        medecinIMT.repetition = NodeLevel2.InnerText
                                                                    Case "CODEPAYS"
                                                                        medecinIMT.pays = NodeLevel2.InnerText
                                                                    Case "TYPEVOIE"
                                                                        medecinIMT.typeVoie = NodeLevel2.InnerText
                                                                End Select
                                                            Next
                                                        Finally
                                                        End Try
                                                    Case Else
                                                End Select
                                            Next
                                        Finally
                                        End Try
                                    Case Else
                                End Select
                            Next
                        Finally

                        End Try

                    Case "MESSAGE"
                        Try
                            For Each objetnoeud In NodeLevel1.ChildNodes
                                Select Case objetnoeud.LocalName.ToUpper
                                    Case "CODE"
                                        medecinIMT.code = objetnoeud.InnerText
                                    Case "LIBELLE"
                                        medecinIMT.message = objetnoeud.InnerText
                                End Select
                            Next
                        Finally
                        End Try
                    Case "TEMPS"
                        ' Temps is parsed as an XML dateTime and converted to UTC; malformed text
                        ' throws to the caller.
                        medecinIMT.temps = XmlConvert.ToDateTime(NodeLevel1.InnerText, XmlDateTimeSerializationMode.Utc)

                End Select
            Next
        Finally

        End Try
        ' Code 00 maps to a visible doctor and 10 to a doctor not found or not visible; any other
        ' value, including an empty or absent code, gives ne_sais_pas with status Erreur.
        Select Case medecinIMT.code
            Case "00"
                statutIMT_result = statutIMTResult.Medecin_IMT_visible
                statutIMT_exec = statutIMTType.Execute
            Case "10"
                statutIMT_result = statutIMTResult.Medecin_non_IMT_ou_invisible
                statutIMT_exec = statutIMTType.Execute_non_visible

            Case Else 'en cas d'erreur lors de l'appel ou pour quelque raison que ce soit on a pas l'eclairage donc on n'est pas certain
                statutIMT_result = statutIMTResult.ne_sais_pas
                statutIMT_exec = statutIMTType.Erreur
        End Select


        ' The callback runs only after both statuses are set, so it reads a complete result.
        lanceCallBack(methode)


    End Sub

End Module
