' Looks up and verifies a patient's identity with a remote SOAP service, using module-level
' patient fields that callers fill before calling interrogerINS or verifierINS. Each call first
' reuses a response cached in TLSI\Reponses_INS for the same patient and day. Otherwise it builds
' the LPS and BAM contexts, calls the proxy and writes the answer to INSResponse.xml and to the
' cache. handle_INS_response or handle_INS_response_verif parses the answer into ins_assure, whose
' code ("00" on success) decides what is saved, shown, logged or called back. Option Compare Text
' makes the module's = and <> string tests case-insensitive.
Option Compare Text
Imports BASE_ENCAPSU_ACCESS
Imports CDA_Sharp.ClinicalDocumentArchitecture
Imports System.Reflection
Imports System.Xml
Imports System.Net.NetworkInformation
Imports System.ServiceModel
Imports Teleservices.ServiceCPE
Imports System.Dynamic
Imports System.IO
Imports System.Threading
Imports TLSi_AssertionLibrary
Imports TLSi_AssertionLibrary2
Imports System.ServiceModel.Description
Imports System.Text
Imports QrCodeGenerator
Imports Teleservices.ServiceICIR
Imports System.Text.RegularExpressions

''' <summary>
''' Every field below is shared by all calls: callers set the patient traits and mode flags, run
''' interrogerINS or verifierINS, then read the outcome from ins_assure and retourOK.
''' </summary>
Public Module INSservice

    ''' <summary>
    ''' Form whose Invoke runs callbacks on its UI thread; each public call stores its frmSync
    ''' argument here, so afficheResultINS_verif uses the form of the latest call.
    ''' </summary>
    Public frmSync As Form
    Dim messagecompletude As String = ""
    Dim noreq As Long = 0
    Dim messageerreur As String = ""
    Dim messagelog As String = ""
    ''' <summary>
    ''' When True, interrogerINS and verifierINS skip the same-day cache lookup and always contact
    ''' the service, though the fresh response is still written to the cache.
    ''' </summary>
    Public forcerAppelDuService As Boolean = False
    Dim loadingform As Boolean = True
    ''' <summary>
    ''' Outcome of the latest parse or error: code "00" means one identity was found, gereErreur
    ''' uses "99" by default, "98" is shown as a missing card, and "01" and "02" get their own
    ''' automatic-mode messages.
    ''' </summary>
    Public ins_assure As INDIVIDU_INS
    ''' <summary>
    ''' Copied into ins_assure.TypeValidation after every parse; interrogerINS fills it from the
    ''' stored identity status when it is empty and clears it on the card path unless in console
    ''' mode.
    ''' </summary>
    Public typeDocumentIdentite As String = ""
    ''' <summary>
    ''' Traits sent by the search without card; interrogerINS rewrites its DateNaissance, Prenom and
    ''' LieuNaissance while looping, so values read after a call are those of the last request.
    ''' </summary>
    Public insBENEC As ServiceICIR.TraitsDIdentite1
    Public niveauconfiance As Integer = 1
    ''' <summary>
    ''' Individual sent to the verification; its INSFourni identifier is part of the cache file name
    ''' and is filled from NIR_Assure and Cle_NIR_Assure when empty.
    ''' </summary>
    Public ins_verif As ServiceIDIR.Individu
    ''' <summary>
    ''' Selects the card search in interrogerINS, is passed on to common_service_initialization and
    ''' sets the access type text written by getLog.
    ''' </summary>
    Public useVitale As Boolean
    ''' <summary>
    ''' When set, service and connection errors are also written as a small &lt;errors&gt; XML
    ''' document over INSResponse.xml, so a caller that reads that file sees the failure instead of
    ''' an earlier answer.
    ''' </summary>
    Public directCall As Boolean
    ''' <summary>
    ''' First names tried one at a time by interrogerINS; the last pass sends them all joined by
    ''' spaces.
    ''' </summary>
    Public prenoms As String()

    Public numPatientBase As String
    Public nom_Usuel As String
    Public nom_Famille As String
    ''' <summary>
    ''' Accepts runs of upper-case letters joined by apostrophes, spaces or up to two hyphens; each
    ''' group is optional, so a match may be empty.
    ''' </summary>
    Public regexNom As New Regex("(('?[A-Z]+('| )?)*-{0,2}([A-Z]+('| )?)*)*")
    Public prenom_Beneficiaire As String
    Public Event adr_exit()
    Dim commandlineargs As String()
    Public datereference As String
    ''' <summary>
    ''' Cleared at the start of verifierINS and set True only by handle_INS_response_verif when
    ''' verificationSansMajINS is on and the code is "00".
    ''' </summary>
    Public retourOK As Boolean = False
    ''' <summary>
    ''' Read only together with verificationSeulementSansInterface in rappelerVerifINS: with both
    ''' True the result goes through afficheResultINS_verif instead of the direct callback.
    ''' </summary>
    Public verificationMiSeulementSansInterface As Boolean = False
    ''' <summary>
    ''' True si on ne veut que la verif sans passer par les interfaces graphiques
    ''' En mode console
    ''' </summary>
    Public verificationSeulementSansInterface As Boolean = False
    ''' <summary>
    ''' true si la verif ne met pas à jour la BD
    ''' </summary>
    Public verificationSansMajINS As Boolean = False
    ''' <summary>
    ''' In the search without card, each first name is sent first without and then with the
    ''' birthplace, and errors are handed to callback_Erreur_INS_automatique rather than shown in a
    ''' popup.
    ''' </summary>
    Public verificationAutomatiqueSansClic As Boolean = False
    Public forcerFichierKo As Boolean = False
    Public forcerFichierOk As Boolean = False
    ''' <summary>
    ''' Lets verifierINS go on when neither ins_verif nor NIR_Assure supplies an identifier.
    ''' </summary>
    Public verificationSansBesoinINS As Boolean = False
    ''' <summary>
    ''' Receives the error text in automatic mode; when it is Nothing, afficheResultINS falls back
    ''' to a popup.
    ''' </summary>
    Public callback_Erreur_INS_automatique As StringCallbackMethode = Nothing

    ''' <summary>
    ''' Builds the card-search beneficiary from the module's birth date, rang and NIR fields;
    ''' interrogerINS calls it once with the birth name and may call it again with the usage name.
    ''' </summary>
    Public Function Create_beneficiaireINS(nom_naissance As String) As ServiceICIR.Beneficiaire
        Dim beneficiaireINS As New ServiceICIR.Beneficiaire
        beneficiaireINS.NomNaissance = nom_naissance
        ' An empty birth name is stored as Nothing, so the field holds no value rather than an
        ' empty string.
        If beneficiaireINS.NomNaissance = "" Then beneficiaireINS.NomNaissance = Nothing
        beneficiaireINS.DateNaissance = GetDateText_YYYY_MM_DD_FromXMLDate(Date_Naissance)
        beneficiaireINS.RangNaissance = rang
        ' The individual's matricule is attached only when a beneficiary NIR exists; the insured's
        ' matricule is always set.
        If NIR_Beneficiaire.Length > 0 Then
            beneficiaireINS.MatriculeIndividu = New ServiceICIR.Matricule
            beneficiaireINS.MatriculeIndividu.NumIdentifiant = NIR_Beneficiaire
        End If

        beneficiaireINS.MatriculeOD = New ServiceICIR.Matricule
        beneficiaireINS.MatriculeOD.NumIdentifiant = NIR_Assure
        Return beneficiaireINS
    End Function
    ''' <summary>
    ''' Appends one getLog line to FisiINS.log, creating the empty file first when it does not
    ''' exist.
    ''' </summary>
    Public Sub logMessageSimpleFISI_INS(typeRequete As String, resultat As String)
        If (Not File.Exists(teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/FisiINS.log")) Then
            Dim fs As FileStream = File.Create(teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/FisiINS.log")
            ' Closing the created stream releases the file before WriteAllText appends to it.
            fs.Close()
        End If
        Dim message As String = getLog(typeRequete, resultat)

        My.Computer.FileSystem.WriteAllText(teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/FisiINS.log", message, True)
    End Sub
    ''' <summary>
    ''' Builds one semicolon-separated log record: a timestamp with hundredths, REQUETE, the request
    ''' type, the result, the practitioner, the patient number and the access type, then optionally
    ''' the request, ending with ";" and CRLF.
    ''' </summary>
    Public Function getLog(typeRequete As String, resultat As String, Optional requete As String = "") As String
        Dim message As String
        Dim typeAcces As String = ""
        If useVitale Then
            typeAcces = "VIA CARTE VITALE"
        Else
            typeAcces = "VIA BASE PATIENTS SANS CARTE VITALE"
        End If
        message = Format(Now(), "dd/MM/yyyy;HH:mm:ss:ff") & ";REQUETE;" & typeRequete & ";" & resultat & ";PRATICIEN:" & ServiceCommon.id_National & ";PATIENT:" & numPatientBase & ";TYPE D'ACCES:" & typeAcces
        ' Line breaks in the serialized request become "__" so each record stays on one line; for
        ' example "<a>" CRLF "<b>" is logged as "<a>__<b>".
        If requete.Length > 0 Then
            message = message & ";REQUETE INS:" & requete.Replace(vbCrLf, "__")
        End If
        message = message & ";" & vbCrLf
        Return message
    End Function
    ''' <summary>
    ''' Appends a timestamped history line to FisiINS_HISTO.log, creating the TLSI folder and the
    ''' file when missing. Because donnPat is ByRef, the name, first names and identifier copied
    ''' from new_statut also change the caller's record.
    ''' </summary>
    Public Sub logMessageSimpleFISI_INS_HISTO(ByRef donnPat As donnpatass, message As String, Optional new_statut As INDIVIDU_INS = Nothing)
        If (Not (Directory.Exists(teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/"))) Then
            Directory.CreateDirectory(teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/")
        End If
        If (Not File.Exists(teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/FisiINS_HISTO.log")) Then
            Dim fs As FileStream = File.Create(teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/FisiINS_HISTO.log")
            fs.Close()
        End If
        If (Not new_statut Is Nothing) Then
            donnPat.nomNaissance = new_statut.nom_naissance
            donnPat.prenom = new_statut.prenoms
            ' Only the first history entry, the active identifier, is copied; an empty history
            ' leaves numeroimm as it was.
            If (new_statut.ins_histo.Count > 0) Then
                donnPat.numeroimm = new_statut.ins_histo(0).num_identifiant
            End If

        End If
        Dim complementMessage As String
        ' The identifier is followed by getCleNir of itself, so the log shows it together with its
        ' computed key.
        complementMessage = System.DateTime.Now.ToString() & " ; PRATICIEN : " & id_National & " ; NOM PATIENT : " & donnPat.nomNaissance & " ; PRENOM PATIENT : " & donnPat.prenom & " ; INS PATIENT : " & donnPat.numeroimm & getCleNir(donnPat.numeroimm) & " ; ID : " & donnPat.identPatient & " ; " & message & vbCrLf
        My.Computer.FileSystem.WriteAllText(teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/FisiINS_HISTO.log", complementMessage, True)
    End Sub
    ''' <summary>
    ''' True when pr1 equals a leading run of whole words of listePrenoms, with hyphens read as
    ''' spaces and case ignored. Example: pr1 "ANNE-MARIE" and list "ANNE MARIE LOUISE" build
    ''' "ANNE", then "ANNE MARIE", which matches; "MARIE" alone never matches because every
    ''' candidate starts at the first word.
    ''' </summary>
    Public Function Prenom1Ok(pr1 As String, listePrenoms As String) As Boolean
        Dim res As Boolean = False
        Dim pr As String = pr1.Replace("-", " ").ToUpper
        ' The list is split on a single space, so a double space yields an empty word and the
        ' candidate gains an extra space.
        Dim prs() As String = listePrenoms.Split(" ")
        Dim txt As String = ""
        For i = 0 To prs.Length - 1
            If txt.Length > 0 Then txt = txt & " "
            txt = txt + prs(i)
            If pr = txt.Replace("-", " ").ToUpper Then
                res = True
                Exit For
            End If
        Next
        Return res
    End Function

    ' The end of a verification, live or from the cache: console mode, unless only partly console, always runs
    ' the callback; the other path runs it only when the code is not 00.
    Private Sub rappelerVerifINS(methode As BasicCallbackMethode, frmSync As Form)
        If (verificationSeulementSansInterface And Not verificationMiSeulementSansInterface) Then
            If Not methode Is Nothing Then
                If frmSync Is Nothing Then
                    methode.Invoke()
                Else
                    frmSync.Invoke(methode)
                End If
            End If
        Else
            afficheResultINS_verif(methode)
        End If
    End Sub

    ''' <summary>
    ''' Verifies a stored identity. It purges old cache files and reuses today's cached response
    ''' when valid; otherwise it may ask the user through Form_INS, then either loads a response
    ''' file the user chose or calls verifierInsAvecTraitsIdentite. The parsed result ends up in
    ''' ins_assure, retourOK and the patient record, and the callback runs through rappelerVerifINS.
    ''' </summary>
    Public Sub verifierINS(Optional methode As BasicCallbackMethode = Nothing, Optional frmSync As Form = Nothing, Optional bar As ProgressBar = Nothing) '
        ' Reset first so that any early return or error leaves retourOK False.
        retourOK = False
        Try
            INSservice.frmSync = frmSync
            Dim progress As Boolean = (Not bar Is Nothing)
            Dim dossierTLSI As String = My.Application.Info.DirectoryPath & "\TLSI\Reponses_INS\"
            If (Not Directory.Exists(dossierTLSI)) Then
                Directory.CreateDirectory(dossierTLSI)
            End If

            Dim di As New IO.DirectoryInfo(dossierTLSI)
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fiTemp As IO.FileInfo
            ' Deletes every cached response last written before today; together with the day stamp
            ' in the file name, this limits cache reuse to the current day.
            For Each fiTemp In aryFi
                If (fiTemp.LastWriteTime.CompareTo(Date.Today) < 0) Then
                    fiTemp.Delete()
                End If
            Next
            Dim dateCourante As Date = GetDateText_YYYY_MM_DD_From_DD_MM_YYYY(Date.Now)
            ' Eight-digit year, month and day stamp, zero padded, that ends the cache file name.
            Dim annee_Courante As String = Format(Year(dateCourante), "0000") & Format(Month(dateCourante), "00") & Format(dateCourante.Day, "00")
            ' With verificationSansMajINS the patient record is not prepared; otherwise
            ' initVerifPatientINS runs before any lookup.
            If verificationSansMajINS Then

            Else
                Call teleservices_lib_dmp.initVerifPatientINS(numPatientBase)
            End If
            ' Cache key made of the identifier, the XML birth date, rang and today's stamp, so
            ' repeating a verification for the same patient on the same day finds the same file.
            Dim nomfichier As String = ins_verif.INSFourni.IdIndividu.NumIdentifiant & getXMLDateFromText(Date_Naissance, False) & rang & annee_Courante
            Dim docXml As XmlDocument = New XmlDocument()
            Dim fichier As String = dossierTLSI + nomfichier + ".xml"
            If progress Then bar.Value = 40
            If Not forcerAppelDuService Then
                Try
                    If IO.File.Exists(fichier) Then
                        If progress Then bar.Value = 50
                        docXml.Load(fichier)
                        ' The response time is read from the first Temps element in namespace
                        ' urn:ir:si_infomt; a document without it is never used as a cache hit.
                        Dim childnodes As XmlNodeList = docXml.GetElementsByTagName("Temps", "urn:ir:si_infomt")
                        If childnodes.Count = 0 Then
                            childnodes = docXml.GetElementsByTagName("Temps", "urn:ir:si_infomt")
                        End If
                        If childnodes.Count > 0 Then
                            Dim temps As XmlElement = CType(childnodes.Item(0), XmlElement)
                            Dim timeIn As String = temps.InnerText
                            Dim dateReponseIntegre As Date = CType(timeIn, DateTime)
                            ' The cached answer is used only when DateDiff in days from today to
                            ' its Temps value is zero or more; for example, a Temps exactly two
                            ' days before today's midnight gives -2 and falls through to the live
                            ' call.
                            Dim difAge = DateDiff(DateInterval.Day, Date.Today, dateReponseIntegre)
                            ' A cache hit is processed by handle_INS_response_verif and the
                            ' callback is run as after a live call.
                            If (difAge >= 0) Then
                                If progress Then bar.Value = 80
                                ' Copying the cached answer to INSResponse.xml keeps that file
                                ' consistent with a live call for anything that reads it
                                ' afterwards.
                                docXml.Save(Application.StartupPath & "/TLSI/INSResponse.xml")
                                If progress Then bar.Value = 100
                                statutIMT_exec = StatutIMTType.IMT_OK
                                handle_INS_response_verif(fichier)
                                rappelerVerifINS(methode, frmSync)
                                Return
                            End If
                        End If
                    End If
                Catch ex As Exception
                    Dim msg As String
                    If ex.InnerException Is Nothing Then
                        msg = "exception dans appeler INS : " + ex.Message + " " + ex.StackTrace
                    Else
                        msg = "exception dans appeler INS : " + ex.Message + " " + ex.InnerException.Message + " " + ex.StackTrace
                    End If
                    OutilsCommunication.Log(msg)
                End Try
            End If
            Dim proxy As New ServiceIDIR.DIRServiceClient()

            ' One-element assertion array whose element is created empty here and passed to the
            ' request as is.
            Dim assertions1(0) As ServiceIDIR.AssertionType
            assertions1(0) = New ServiceIDIR.AssertionType()
            Dim numMatricule As String = ""
            Dim identifiant As String = identifiant_Type + cle_Identifiant_Type
            ' In VB, comparing a String with Nothing treats Nothing as "", so an empty serial also
            ' skips this. Otherwise leading zeros are stripped and the result is left-padded to
            ' 12, e.g. "00123" becomes "000000000123".
            If numserie <> Nothing Then
                numMatricule = numserie.TrimStart("0"c).PadLeft(12, "0"c)
            End If
            ' Outside IXRANIX, replacement mode 1 substitutes the replacing practitioner's
            ' identifier and key.
            If Not nomApplication = "IXRANIX" Then 'remplacement
                If moderemplacement = 1 Then
                    identifiant = identremplace + cleidentremplace
                End If
            End If
            ' common_service_initialization sets up the proxy endpoint; on failure the method ends
            ' with no message, callback or log here.
            If common_service_initialization(useVitale, identifiant, Code_specialite, type_Id_National & id_National, numMatricule.PadLeft(12, "0"c), compteur, G_resCPS, G_resVitale, proxy.Endpoint, "", "") = False Then
                Exit Sub
            End If

            If progress Then bar.Value = 50
            Dim ctxLPS As ContexteLPS = createCustomContexteLPS()
            If progress Then bar.Value = 60
            Try
                'fichier non present ou non valide
                Dim ctxBAM As ContexteBAM = Create_Bam(type_Id_National & id_National, False)
                ctxBAM.COUVERTURE = New Couverture
                ' With no identifier supplied, the insured's NIR and key are used. If that is
                ' empty too and verificationSansBesoinINS is off, the method stops, showing a
                ' popup only when the interface is allowed.
                If ins_verif.INSFourni.IdIndividu.NumIdentifiant = "" Then
                    ins_verif.INSFourni.IdIndividu.NumIdentifiant = NIR_Assure
                    ins_verif.INSFourni.IdIndividu.Cle = Cle_NIR_Assure
                    If ins_verif.INSFourni.IdIndividu.NumIdentifiant = "" And Not verificationSansBesoinINS Then
                        If Not verificationSeulementSansInterface Then
                            teleservices_librairie.afficherPopUp("Aucun INS stocké pour le patient séléctionné", PopupErreurType.OK, "")
                        End If

                        OutilsCommunication.Log("Aucun INS stocké pour le patient séléctionné")
                        Return
                    End If
                End If

                Dim ok As Boolean = True
                ' In console mode the form is built but not shown, so ok stays True and the
                ' service path is taken.
                Dim frm_ResultIns As New Form_INS(Nothing, "verification", ins_verif)
                If Not verificationSeulementSansInterface Then
                    frm_ResultIns.ShowDialog()
                    ok = IIf(frm_ResultIns.DialogResult = DialogResult.OK, True, False)
                End If
                If ok = True Then
                    ' si ok, voir si un fichier passe par argument avec un NIR INS renvoyé 
                    Dim fichierRetourAppli As Boolean = False
                    ' Only checked in interactive mode, since in console mode the form was never
                    ' shown.
                    If (Not verificationSeulementSansInterface) Then
                        If (frm_ResultIns.fichierINS.Length > 0) Then
                            fichierRetourAppli = True
                        End If
                    End If
                    If fichierRetourAppli Then
                        Dim xmldoc As New XmlDocument
                        xmldoc.Load(frm_ResultIns.fichierINS)
                        ' A SOAP envelope is unwrapped: the inner XML of its first child has the
                        ' ns1: and ns2: prefixes removed, is wrapped in a
                        ' rechercherInsAvecTraitsIdentiteResponse root with a default namespace,
                        ' and is written back over the same file. On failure the error is logged
                        ' and the file is used as it stands.
                        If xmldoc.DocumentElement.Name.Contains("Envelope") Then
                            Try
                                Dim nouvXml As String = xmldoc.DocumentElement.FirstChild.InnerXml
                                nouvXml = nouvXml.Replace("ns1:", "")
                                nouvXml = nouvXml.Replace("ns2:", "")
                                Dim contenuNouveauXml As String = "<rechercherInsAvecTraitsIdentiteResponse xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd = ""http://www.w3.org/2001/XMLSchema"" xmlns=""https://qualiflps.services-ps.ameli.fr/lps"">"
                                contenuNouveauXml = contenuNouveauXml & vbCrLf & nouvXml
                                contenuNouveauXml = contenuNouveauXml & vbCrLf & "</rechercherInsAvecTraitsIdentiteResponse>"
                                StreamUtil.ExporterDataDansFichier(System.Text.Encoding.UTF8.GetBytes(contenuNouveauXml), frm_ResultIns.fichierINS)

                            Catch ex As Exception
                                OutilsCommunication.Log("verifierNirINSRecu erreur 2 " & ex.Message)
                            End Try
                        Else

                        End If

                        ' handle_INS_response_verif is then called without a path, so it reads
                        ' this copy of the chosen file.
                        File.Copy(frm_ResultIns.fichierINS, Application.StartupPath & "/TLSI/INSResponse.xml", True)
                        handle_INS_response_verif()
                    Else
                        ' The request is serialized to testINS.xml before sending, and the
                        ' response to INSResponse.xml and to the cache file so that a later
                        ' verification the same day can reuse it.
                        Dim req As New ServiceIDIR.Requete
                        req.IndividuVerifie = ins_verif
                        Dim rech As New ServiceIDIR.verifierInsAvecTraitsIdentite(assertions1, ctxLPS, CreateMessageID(), ctxBAM, req)
                        SerializeToFile(Application.StartupPath & "/TLSI/testINS.xml", rech, "https://qualiflps.services-ps.ameli.fr/lps")
                        Dim reponse As ServiceIDIR.verifierInsAvecTraitsIdentiteResponse = proxy.verifierInsAvecTraitsIdentite(rech)
                        SerializeToFile(Application.StartupPath & "/TLSI/INSResponse.xml", reponse, "https://qualiflps.services-ps.ameli.fr/lps")
                        SerializeToFile(fichier, reponse, "https://qualiflps.services-ps.ameli.fr/lps")
                        handle_INS_response_verif()
                    End If
                Else
                    ' A cancelled dialog ends the method with no callback and nothing saved.
                    Return
                End If
                If progress Then bar.Value = 100
                rappelerVerifINS(methode, frmSync)

            Catch e As System.ServiceModel.FaultException
                ' getMessageFault returns the fault text and fills errorCode. With directCall the
                ' code and escaped text go to INSResponse.xml and nothing is shown; otherwise
                ' gereErreur displays them.
                Dim errorCode As String = ""
                Dim message As String = getMessageFault(e, errorCode)
                logMessageSimpleFISI_INS("VERIFICATION", "Erreur : " & message)
                If directCall Then
                    Dim encodage = New UTF8Encoding(True)
                    ' FileOpen in Output mode truncates the file; SecurityElement.Escape keeps
                    ' characters such as & and < in the message from breaking the XML.
                    FileOpen(98, Application.StartupPath & "\TLSI\INSResponse.xml", OpenMode.Output)
                    PrintLine(98, "<?xml version=""1.0"" encoding=""ISO8859-1"" ?>")
                    PrintLine(98, "<errors>")
                    PrintLine(98, "     <error>")
                    PrintLine(98, "         <code>" & errorCode & "</code>")
                    PrintLine(98, "         <message>" & System.Security.SecurityElement.Escape(message) & "</message>")
                    PrintLine(98, "     </error>")
                    PrintLine(98, "</errors>")
                    FileClose(98)
                Else
                    gereErreur(message, errorCode)
                End If
                Return
            End Try

        Catch ec As CommunicationObjectAbortedException

        Catch ex As CommunicationException
            Dim message As String = ex.Message
            ' A ping with a 500 ms timeout to a public host checks connectivity; a non-success
            ' reply or any ping exception replaces the message with a connection hint.
            Dim pinger As New Ping()
            Try
                Dim reply As PingReply = pinger.Send("google.fr", 500)
                If (reply.Status = IPStatus.Success) Then
                Else
                    message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
                End If
            Catch
                message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
            End Try
            logMessageSimpleFISI_INS("VERIFICATION", "Erreur : " & message)
            If directCall Then
                Dim encodage = New UTF8Encoding(True)
                FileOpen(98, Application.StartupPath & "\TLSI\INSResponse.xml", OpenMode.Output)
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
            ' Unlike the fault path, the error is displayed whether or not directCall wrote the
            ' error file.
            gereErreur(message)

        Catch ex As ThreadAbortException
            logMessageSimpleFISI_INS("VERIFICATION", "Erreur : Thread Aborted")
            gereErreur()
        Catch e As TLSi_AssertionLibrary.AssertionException
            logMessageSimpleFISI_INS("VERIFICATION", "Erreur : " & e.Message)
            gereErreur(e.ToString)
        Catch e As Exception
            logMessageSimpleFISI_INS("VERIFICATION", "Erreur : " & e.Message)
            gereErreur(e.Message)
        End Try


    End Sub
    ''' <summary>
    ''' True when either injectionINS1 or injectionINS2 in section agrement of the ini file equals
    ''' 1; a missing key reads as 0.
    ''' </summary>
    Public Function getInjection() As Boolean
        Dim injection1 As Integer = DeclareCS32.GetPrivateProfileInt("agrement", "injectionINS1", 0, tcecini)
        Dim injection2 As Integer = DeclareCS32.GetPrivateProfileInt("agrement", "injectionINS2", 0, tcecini)
        Return (injection1 = 1 Or injection2 = 1)
    End Function

    ''' <summary>
    ''' Converti la date texte au format date texte pour l'ins
    ''' </summary>
    Private Function convertDate(dateText As String) As String
        ' Takes the first eight characters and inserts hyphens after the fourth and the sixth,
        ' e.g. "12345678xx" becomes "1234-56-78"; a shorter input throws.
        Dim result As String = ""
        For i As Integer = 0 To 7
            result = result & dateText(i)
            If (i = 3) Or (i = 5) Then
                result = result & "-"
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' Looks up an identity from the card data or from traits, first reusing today's cached
    ''' response when allowed. The card path may retry with the usage name; the traits path loops
    ''' over first names and, in automatic mode, over birthplace variants. The result in ins_assure
    ''' is shown, saved or marked invalid, and callback_Succes_INS runs only for code "00".
    ''' </summary>
    Public Sub interrogerINS(Optional callback_Succes_INS As BasicCallbackMethode = Nothing, Optional frmSync As Form = Nothing, Optional callback_valide As BasicCallbackMethode = Nothing, Optional bar As ProgressBar = Nothing) '
        Try
            INSservice.frmSync = frmSync
            Dim progress As Boolean = (Not bar Is Nothing)
            Dim dossierTLSI As String = My.Application.Info.DirectoryPath & "\TLSI\Reponses_INS\"
            If (Not Directory.Exists(dossierTLSI)) Then
                Directory.CreateDirectory(dossierTLSI)
            End If

            Dim di As New IO.DirectoryInfo(dossierTLSI)
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fiTemp As IO.FileInfo
            For Each fiTemp In aryFi
                If (fiTemp.LastWriteTime.CompareTo(Date.Today) < 0) Then
                    fiTemp.Delete()
                End If
            Next
            Dim dateCourante As Date = Date.Now
            Dim annee_Courante As String = Format(Year(dateCourante), "0000") & Format(Month(dateCourante), "00") & Format(dateCourante.Day, "00")
            ' A "DD/MM/YYYY" birth date is reshaped to YYYYMMDD followed by "000000"; other forms
            ' go into the cache name unchanged.
            Dim dateNaissTexte As String = videsinothing(Date_Naissance)
            If dateNaissTexte.Contains("/") Then
                dateNaissTexte = Mid(Date_Naissance, 7, 4) & Mid(Date_Naissance, 4, 2) & Mid(Date_Naissance, 1, 2) & "000000"
            End If
            ' This cache key uses the NIR with its key rather than the ins_verif identifier used
            ' by verifierINS.
            Dim nomfichier As String = NIR_Assure & Cle_NIR_Assure & dateNaissTexte & rang & annee_Courante
            Dim docXml As XmlDocument = New XmlDocument()
            Dim fichier As String = dossierTLSI + nomfichier + ".xml"
            If progress Then bar.Value = 40
            If Not forcerAppelDuService Then
                Try
                    If IO.File.Exists(fichier) Then
                        If progress Then bar.Value = 50
                        docXml.Load(fichier)
                        Dim childnodes As XmlNodeList = docXml.GetElementsByTagName("Temps", "urn:ir:si_infomt")
                        If childnodes.Count = 0 Then
                            childnodes = docXml.GetElementsByTagName("Temps", "urn:ir:si_infomt")
                        End If
                        If childnodes.Count > 0 Then
                            Dim temps As XmlElement = CType(childnodes.Item(0), XmlElement)
                            Dim timeIn As String = temps.InnerText
                            Dim dateReponseIntegre As Date = CType(timeIn, DateTime)
                            Dim difAge = DateDiff(DateInterval.Day, Date.Today, dateReponseIntegre)
                            ' A cache hit is parsed and saved at once with
                            ' enregistrerINSApresInterface, without the result dialog or the
                            ' callback_Succes_INS that the live path runs.
                            If (difAge >= 0) Then
                                If progress Then bar.Value = 80
                                docXml.Save(Application.StartupPath & "/TLSI/INSResponse.xml")
                                If progress Then bar.Value = 100
                                handle_INS_response("", fichier)
                                enregistrerINSApresInterface()
                                Return
                            End If
                        End If
                    End If
                Catch ex As Exception
                    Dim msg As String
                    If ex.InnerException Is Nothing Then
                        msg = "exception dans appeler INS : " + ex.Message + " " + ex.StackTrace
                    Else
                        msg = "exception dans appeler INS : " + ex.Message + " " + ex.InnerException.Message + " " + ex.StackTrace
                    End If
                    OutilsCommunication.Log(msg)

                End Try
            End If
            Dim proxy As New ServiceICIR.CIRServiceClient()
            Dim assertions1(0) As ServiceICIR.AssertionType
            ' Unlike verifierINS, numserie is trimmed without a Nothing test; it is padded to 12
            ' digits the same way.
            Dim numMatricule As String = numserie.TrimStart("0"c).PadLeft(12, "0"c)
            Dim identifiant As String = identifiant_Type + cle_Identifiant_Type
            If Not nomApplication = "IXRANIX" Then 'remplacement
                If moderemplacement = 1 Then
                    identifiant = identremplace + cleidentremplace

                End If
            End If
            If common_service_initialization(useVitale, identifiant, Code_specialite, type_Id_National & id_National, numMatricule, compteur,
                                               G_resCPS, G_resVitale, proxy.Endpoint, "", "") = False Then
                Return
            End If
            ' The mutual TLS client certificate is attached only when one was loaded.
            If (Not certificatMTLS Is Nothing) Then
                proxy.ClientCredentials.ClientCertificate.Certificate = certificatMTLS
            End If
            If progress Then bar.Value = 50
            Dim ctxLPS As ContexteLPS = createCustomContexteLPS()
            If progress Then bar.Value = 60
            Try
                'fichier non present ou non valide
                ' The document shown (appelINS_preparation's typeDoc), else the one stored with the patient's INS.
                If typeDocumentIdentite = "" AndAlso Not teleservices_lib_dmp Is Nothing Then
                    typeDocumentIdentite = teleservices_lib_dmp.getStatutIdentite(numPatientBase).Item2
                End If
                Dim ctxBAM As ContexteBAM = Create_Bam(type_Id_National & id_National, False)

                ' customBamINS clears the keys and coverage codes before the card search.
                ctxBAM = customBamINS(ctxBAM)

                If useVitale Then
                    ' Interactive mode drops the document type for card searches.
                    If Not verificationSeulementSansInterface Then
                        typeDocumentIdentite = ""
                    End If
                    ' When no birth name is known, the usage name field of the card's first
                    ' beneficiary is used.
                    If ServiceCommon.nom_patronymique = "" Then ServiceCommon.nom_patronymique = VITALE.benef(1).Fields(VITALE_NOM_USUEL)

                    Dim beneficiaireINS As ServiceICIR.Beneficiaire = Create_beneficiaireINS(ServiceCommon.nom_patronymique)
                    Dim reqVit As New rechercherInsAvecCarteVitale(assertions1, ctxLPS, CreateMessageID(), ctxBAM, beneficiaireINS)
                    ' The request body is serialized now so that handle_INS_response can write it
                    ' to the log.
                    Dim xml As String = SerializeContenuToString(reqVit.RECVITALE, "https://qualiflps.services-ps.ameli.fr/lps")
                    ' With injectionINS1 = 1 the request is written to testINS.xml, the service
                    ' response is discarded, and the user is asked to place the response file;
                    ' handle_INS_response then reads INSResponse.xml.
                    Dim injection1 As Integer = DeclareCS32.GetPrivateProfileInt("agrement", "injectionINS1", 0, tcecini)
                    If injection1 = 1 Then
                        SerializeToFile(Application.StartupPath & "/TLSI/testINS.xml", reqVit, "https://qualiflps.services-ps.ameli.fr/lps")
                        Try
                            Dim reponseVit As ServiceICIR.rechercherInsAvecCarteVitaleResponse = proxy.rechercherInsAvecCarteVitale(reqVit)
                        Catch ex As Exception
                        End Try

                        teleservices_librairie.afficherPopUp("Injecter le fichier et appuyer sur ok", PopupErreurType.OK, "")
                    Else
                        Dim reponseVit As ServiceICIR.rechercherInsAvecCarteVitaleResponse = proxy.rechercherInsAvecCarteVitale(reqVit)
                        SerializeToFile(Application.StartupPath & "/TLSI/INSResponse.xml", reponseVit, "https://qualiflps.services-ps.ameli.fr/lps")
                        SerializeToFile(fichier, reponseVit, "https://qualiflps.services-ps.ameli.fr/lps")
                    End If
                    handle_INS_response(xml)

                    ' A second card search is made when the first did not return "00" and a usage
                    ' name different from the birth name exists; the contexts and message ID are
                    ' rebuilt, and its parse replaces ins_assure.
                    If ins_assure.code <> "00" And ServiceCommon.nom_usuel <> "" And ServiceCommon.nom_usuel <> ServiceCommon.nom_patronymique Then
                        ctxLPS = createCustomContexteLPS()
                        ctxBAM = Create_Bam(type_Id_National & id_National, False)
                        ctxBAM = customBamINS(ctxBAM)
                        beneficiaireINS = Create_beneficiaireINS(ServiceCommon.nom_usuel)
                        reqVit = New rechercherInsAvecCarteVitale(assertions1, ctxLPS, CreateMessageID(), ctxBAM, beneficiaireINS)
                        xml = SerializeContenuToString(reqVit.RECVITALE, "https://qualiflps.services-ps.ameli.fr/lps")
                        injection1 = DeclareCS32.GetPrivateProfileInt("agrement", "injectionINS2", 0, tcecini)
                        If injection1 = 1 Then
                            Try
                                Dim reponseVit As ServiceICIR.rechercherInsAvecCarteVitaleResponse = proxy.rechercherInsAvecCarteVitale(reqVit)
                            Catch ex As Exception
                            End Try
                            SerializeToFile(Application.StartupPath & "/TLSI/testINS.xml", reqVit, "https://qualiflps.services-ps.ameli.fr/lps")
                            teleservices_librairie.afficherPopUp("Injecter le fichier et appuyer sur ok", PopupErreurType.OK, "")
                        Else
                            Dim reponseVit As ServiceICIR.rechercherInsAvecCarteVitaleResponse = proxy.rechercherInsAvecCarteVitale(reqVit)
                            SerializeToFile(Application.StartupPath & "/TLSI/INSResponse.xml", reponseVit, "https://qualiflps.services-ps.ameli.fr/lps")
                            SerializeToFile(fichier, reponseVit, "https://qualiflps.services-ps.ameli.fr/lps")
                        End If

                        handle_INS_response(xml)
                    End If
                Else

                    ' Outer loop: in interactive mode it repeats the form and the searches while
                    ' the code is "02", after showing that result, so that the user can add traits
                    ' such as the birthplace.
                    Dim ok As Boolean = True
                    Dim frm_ResultIns As Form_INS
                    Dim fichierRetour As String = ""
                    ' The birthplace entered is kept so that automatic retries can restore it
                    ' after sending without it.
                    Dim nom_lieuNaissance As String = insBENEC.LieuNaissance
                    Do
                        If Not verificationSeulementSansInterface Then
                            frm_ResultIns = New Form_INS(insBENEC, "interrogation", Nothing)
                            frm_ResultIns.ShowDialog()
                            ok = IIf(frm_ResultIns.DialogResult = DialogResult.OK, True, False)
                            fichierRetour = frm_ResultIns.fichierINS
                        End If
                        ' Normalizes the birth date to year-month-day with hyphens before it is
                        ' sent.
                        Dim date_naiss As String = convertDate(getXMLDateFromText(insBENEC.DateNaissance, True))
                        insBENEC.DateNaissance = date_naiss
                        If ok = True Then
                            ' Each index sends one first name, except the last, which sends all of
                            ' them joined. Example with {"A","B"}: first "A", then "A B"; with a
                            ' single name, only that name is sent.
                            For i = 0 To prenoms.Count - 1
                                ' True in automatic mode, so the inner Do can make a second pass
                                ' for the same first name.
                                Dim continuerAveclieuNaissanceNull As Boolean
                                If verificationAutomatiqueSansClic Then
                                    continuerAveclieuNaissanceNull = True
                                Else
                                    continuerAveclieuNaissanceNull = False
                                End If
                                Do
                                    ' Automatic mode trace: a filled birthplace is cleared for the
                                    ' first pass and the flag stays True; on the second pass the
                                    ' now empty birthplace is restored and the flag is cleared,
                                    ' ending the loop. An originally empty birthplace gives a
                                    ' single pass.
                                    If verificationAutomatiqueSansClic Then
                                        If videsinothing(insBENEC.LieuNaissance).Length > 0 Then
                                            insBENEC.LieuNaissance = Nothing
                                        Else
                                            continuerAveclieuNaissanceNull = False
                                            insBENEC.LieuNaissance = nom_lieuNaissance
                                        End If
                                    End If
                                    ' Contexts are rebuilt for each request; here the coverage is
                                    ' replaced by an empty Couverture rather than passed through
                                    ' customBamINS.
                                    ctxLPS = createCustomContexteLPS()
                                    ctxBAM = Create_Bam(type_Id_National & id_National, False)
                                    ctxBAM.COUVERTURE = New Couverture
                                    ' Prenom is reset to a one-element array on each pass, so only
                                    ' the chosen first name or the joined list is sent.
                                    insBENEC.Prenom = New String() {""}
                                    If (i = prenoms.Count - 1) Then
                                        insBENEC.Prenom(0) = Trim(Join(prenoms, " "))
                                    Else
                                        insBENEC.Prenom(0) = prenoms(i)
                                    End If
                                    Dim rech As New ServiceICIR.rechercherInsAvecTraitsIdentite(assertions1, ctxLPS, CreateMessageID(), ctxBAM, insBENEC)
                                    SerializeToFile(Application.StartupPath & "/TLSI/testINS.xml", rech, "https://qualiflps.services-ps.ameli.fr/lps")
                                    Dim xml As String = SerializeContenuToString(rech.RECSANSVITALE, "https://qualiflps.services-ps.ameli.fr/lps")
                                    ' injectionINS2 values: 1 asks the user to place a response
                                    ' file, 2 to 5 load fixed response files for some trait
                                    ' values, and any other value calls the service.
                                    Dim injection2 As Integer = DeclareCS32.GetPrivateProfileInt("agrement", "injectionINS2", 0, tcecini)
                                    If injection2 = 1 Then
                                        Try
                                            Dim reponse As ServiceICIR.rechercherInsAvecTraitsIdentiteResponse = proxy.rechercherInsAvecTraitsIdentite(rech)
                                        Catch ex As Exception

                                        End Try
                                        teleservices_librairie.afficherPopUp("Injecter le fichier et appuyer sur ok", PopupErreurType.OK, "")
                                    Else
                                        Dim typeReponse As String = ""
                                        If injection2 = 2 Then
                                            If (Date_Naissance = "01/11/1985" And insBENEC.NomNaissance = "BRANCHY") Then
                                                If videsinothing(insBENEC.LieuNaissance).Length = 0 Then
                                                    typeReponse = "O:/Segur de la santé DSR/Annexes V2/ins_jeux-d-essais_v20250206/JDD/Rep_CR02_Plusieurs identites trouvees.xml"
                                                Else
                                                    typeReponse = "O:/Segur de la santé DSR/Annexes V2/ins_jeux-d-essais_v20250206/JDD/Reponse_numcasINSI_01_CasNominal1.xml"
                                                End If
                                            End If
                                        ElseIf injection2 = 3 Then
                                            typeReponse = "O:/Segur de la santé DSR/Annexes V2/ins_jeux-d-essais_v20250206/JDD/REP_CR01_Aucune identite trouvee.xml"
                                        ElseIf injection2 = 4 Then
                                            typeReponse = "O:/Segur de la santé DSR/Annexes V2/ins_jeux-d-essais_v20250206/JDD/Rep_CR02_Plusieurs identites trouvees.xml"
                                        ElseIf injection2 = 5 Then
                                            If (Date_Naissance = "01/01/1976" And insBENEC.NomNaissance = "CLERICO") Then
                                                typeReponse = "O:\Segur de la santé DSR\Ressources/Reponse_numcasINSI_01_CLERICO_Come.xml"
                                            Else
                                                typeReponse = "O:/Segur de la santé DSR/Annexes V2/ins_jeux-d-essais_v20250206/JDD/Reponse_numcasINSI_01_CasNominal1.xml"

                                            End If

                                        Else

                                        End If
                                        ' The last endpoint behavior is used as the
                                        ' MessageInspector; its accesDelegueParProxy flag and its
                                        ' captured request and SOAP action let the call be
                                        ' forwarded through accesPSC.AppelServiceAPIPSC.
                                        Dim message As MessageInspector = proxy.Endpoint.EndpointBehaviors(proxy.Endpoint.EndpointBehaviors.Count - 1)
                                        Try
                                            If Not typeReponse.Length = 0 Then
                                                docXml.Load(typeReponse)
                                                docXml.Save(Application.StartupPath & "/TLSI/INSResponse.xml")
                                                docXml.Save(fichier)
                                            End If
                                            ' The service is called when no canned file was
                                            ' loaded, or whenever delegated access is on, in which
                                            ' case its answer overwrites the loaded file.
                                            If message.accesDelegueParProxy Or typeReponse.Length = 0 Then
                                                Dim reponseReech As ServiceICIR.rechercherInsAvecTraitsIdentiteResponse = proxy.rechercherInsAvecTraitsIdentite(rech)
                                                SerializeToFile(Application.StartupPath & "/TLSI/INSResponse.xml", reponseReech, "https://qualiflps.services-ps.ameli.fr/lps")
                                                SerializeToFile(fichier, reponseReech, "https://qualiflps.services-ps.ameli.fr/lps")
                                            End If
                                        Catch ex As ServiceModel.CommunicationObjectAbortedException
                                            If message.accesDelegueParProxy Then
                                                accesPSC.AppelServiceAPIPSC(message.RequestMessage, message.soapAction, "")
                                            Else
                                                Throw ex
                                            End If
                                        Catch ex As OperationCanceledException
                                            accesPSC.AppelServiceAPIPSC(message.RequestMessage, message.soapAction, "")
                                        End Try

                                    End If
                                    ' Parses INSResponse.xml; a "00" answer with missing data
                                    ' throws RetourINSException, which the outer handler catches.
                                    handle_INS_response(xml)
                                    ' Exit For leaves both loops on success, or when there is a
                                    ' single first name and no second pass is pending; otherwise
                                    ' the next pass or first name is tried.
                                    If ins_assure.code = "00" Or (prenoms.Count = 1 And Not continuerAveclieuNaissanceNull) Then
                                        Exit For
                                    End If
                                Loop While continuerAveclieuNaissanceNull
                            Next

                        Else
                            Return
                        End If
                        ' Showing the "02" result before looping tells the user why the form
                        ' reappears.
                        If ins_assure.code = "02" And Not verificationSeulementSansInterface Then
                            afficheResultINS()
                        End If

                    Loop While (ins_assure.code = "02" And Not verificationSeulementSansInterface)
                End If
                If progress Then bar.Value = 100
                Dim ok2 As Boolean = True
                ' The result is shown in interactive mode, and in automatic mode only for errors,
                ' which afficheResultINS hands to the callback; in plain console mode ok2 stays
                ' True.
                If (Not verificationSeulementSansInterface Or (verificationAutomatiqueSansClic And ins_assure.code <> "00")) Then
                    ok2 = afficheResultINS()
                End If
                ' afficheResultINS returns True only for a confirmed "00", so in interactive mode
                ' an error is not recorded here, while console mode records it as invalid through
                ' enregistrerINSApresInterface.
                If ok2 Then
                    enregistrerINSApresInterface()
                    If ins_assure.code = "00" Then
                        If Not callback_Succes_INS Is Nothing Then
                            If frmSync Is Nothing Then
                                callback_Succes_INS.Invoke()
                            Else
                                frmSync.Invoke(callback_Succes_INS)
                            End If
                        End If

                    End If
                End If

            Catch e As System.ServiceModel.FaultException
                ' Here gereErreur runs before the error file is written, and with the default code
                ' "99" because errorCode is not passed.
                Dim errorCode As String = ""
                Dim message As String = getMessageFault(e, errorCode)
                logMessageSimpleFISI_INS("INTERROGATION", "erreur = " & message & vbCrLf & e.StackTrace)
                gereErreur(message)
                If directCall Then
                    Dim encodage = New UTF8Encoding(True)
                    FileOpen(98, Application.StartupPath & "\TLSI\INSResponse.xml", OpenMode.Output)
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
                Return
            End Try


        Catch ec As CommunicationObjectAbortedException

        Catch ex As CommunicationException
            Dim message As String = ex.Message
            Dim pinger As New Ping()
            Try
                Dim reply As PingReply = pinger.Send("google.fr", 500)
                If (reply.Status = IPStatus.Success) Then
                Else
                    message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
                End If
            Catch
                message = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
            End Try
            logMessageSimpleFISI_INS("INTERROGATION", "erreur = " & message & vbCrLf & ex.StackTrace)
            If directCall Then
                Dim encodage = New UTF8Encoding(True)
                FileOpen(98, Application.StartupPath & "\TLSI\INSResponse.xml", OpenMode.Output)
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

            gereErreur(message)

        Catch ex As ThreadAbortException
            logMessageSimpleFISI_INS("INTERROGATION", "erreur = Thread Aborted")
            gereErreur()
        Catch e As TLSi_AssertionLibrary.AssertionException
            logMessageSimpleFISI_INS("INTERROGATION", "erreur = " & e.Message & vbCrLf & e.StackTrace)
            gereErreur(e.ToString)
        Catch e As RetourINSException
            ' Thrown only after a "00" parse, hence the code written in the log.
            logMessageSimpleFISI_INS("INTERROGATION", "code: 00 Message: " & e.erreur & vbCrLf & e.StackTrace)
            gereErreur(e.erreur)
        Catch ex As Exception

            logMessageSimpleFISI_INS("INTERROGATION", "erreur = " & ex.Message & vbCrLf & ex.StackTrace)
            gereErreur(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Raised by handle_INS_response when a "00" answer is unusable; the text is kept in erreur,
    ''' and the base Exception message is not set from it.
    ''' </summary>
    Public Class RetourINSException
        Inherits Exception
        Public erreur As String
        Sub New(ByVal message As String)
            erreur = message
        End Sub
    End Class
    ''' <summary>
    ''' Returns True only when the code is "00" and the user accepts the ResultINS comparison with
    ''' the local record; every other code shows or forwards a message and returns False.
    ''' </summary>
    Private Function afficheResultINS(Optional bar As ProgressBar = Nothing) As Boolean
        If ins_assure.code = "00" Then
            Dim ins_local As INDIVIDU_INS = teleservices_lib_dmp.getIndividusINS(teleservices_librairie.getIdentifiantPatientCourant())
            ' The local record is compared using the birth date and first name that were sent, not
            ' the stored ones.
            ins_local.DateNaissance = insBENEC.DateNaissance
            ins_local.prenom = insBENEC.Prenom(0)
            Dim frm_ResultIns As New ResultINS(ins_assure, ins_local)
            frm_ResultIns.ShowDialog()
            If Not bar Is Nothing Then bar.Value = 0
            If frm_ResultIns.DialogResult = DialogResult.OK Then
                Return True

            Else
                Return False
            End If
        ElseIf ins_assure.code = "98" Then
            teleservices_librairie.afficherPopUp("CPS Absente veuillez la réintroduire (code: " & ins_assure.code & ")", PopupErreurType.OK, "")
            Return False
        Else

            ' String.Contains is ordinal and unaffected by Option Compare Text, so these service
            ' texts must match exactly to be replaced by guidance for the user.
            If ins_assure.libelle.Contains("Le service est temporairement inaccessible") And ins_assure.code = "99" Then
                ins_assure.libelle = "Le patient n'a pas été retrouvé" & vbCrLf & vbCrLf & "Vérifier que vous avez bien rentré les informations du patient" & vbCrLf & "En particulier : Vérifiez que vous avez le bon Nom de Naissance et la bonne Date de Naissance" & vbCrLf & vbCrLf & "Il se peut aussi que le service soit indisponible"
            End If
            If ins_assure.libelle.Contains("Index: 0, Size: 0") And ins_assure.code = "99" Then
                ins_assure.libelle = "Plusieurs Patients trouvés avec ces Informations" & vbCrLf & "Si vous n'avez pas rentré le lieu de naissance vous devez le remplir pour valider l'ins" & vbCrLf & "Vous pouvez aussi rajouter les prénoms de naissance"
            End If
            ' Automatic mode with a callback reports by code without a popup; otherwise the label
            ' and code are shown.
            If verificationAutomatiqueSansClic And Not callback_Erreur_INS_automatique Is Nothing Then
                If ins_assure.code = "01" Then
                    callback_Erreur_INS_automatique.Invoke("Aucune identité n’a été trouvée par le téléservice INSi (code: " & ins_assure.code & ")")
                ElseIf ins_assure.code = "02" Then
                    callback_Erreur_INS_automatique.Invoke(" Plusieurs identités approchantes ont été trouvées par le téléservice INSi. (code: " & ins_assure.code & ")")
                Else
                    callback_Erreur_INS_automatique.Invoke(ins_assure.libelle & " (code: " & ins_assure.code & ")")
                End If

            Else
                teleservices_librairie.afficherPopUp(ins_assure.libelle & " (code: " & ins_assure.code & ")", PopupErreurType.OK, "")
            End If
            ' A patient still pending validation is rolled back to the status of the previous
            ' history entry, or to unknown when there is none.
            If teleservices_lib_dmp.getStatutIdentite(numPatientBase).Item1 = statutIdentite.IdentiteEnCoursValidation Then
                Dim infPatient = teleservices_lib_dmp.rafraichirIndividusINS(numPatientBase)
                If infPatient.ins_histo.Count > 1 Then
                    teleservices_lib_dmp.setStatutIdentite(infPatient.ins_histo(1).statut, numPatientBase, insBENEC.NomNaissance)
                Else
                    teleservices_lib_dmp.setStatutIdentite(statutIdentite.IdentiteInconnue, numPatientBase, insBENEC.NomNaissance)
                End If

            End If

            Return False
        End If
    End Function
    ''' <summary>
    ''' Shows the result only with a test card; the callback runs only when the code is not "00".
    ''' </summary>
    Private Sub afficheResultINS_verif(Optional methode As BasicCallbackMethode = Nothing, Optional bar As ProgressBar = Nothing)
        If carte_de_test Then
            teleservices_librairie.afficherPopUp(ins_assure.libelle & " (code: " & ins_assure.code & ")", PopupErreurType.OK, "")
        End If
        If Not methode Is Nothing Then
            If ins_assure.code <> "00" Then
                If frmSync Is Nothing Then
                    methode.Invoke()
                Else
                    frmSync.Invoke(methode)
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Saves a "00" identity; otherwise marks the patient invalid and sets an error flag whose last
    ''' argument is False, unlike the True used by the verification path.
    ''' </summary>
    Private Sub enregistrerINSApresInterface()

        If ins_assure.code = "00" Then
            Call teleservices_lib_dmp.enregistrePatientINS(numPatientBase, True)
        Else
            Call teleservices_lib_dmp.setStatutIdentite(statutIdentite.IdentiteInvalide, numPatientBase, ins_assure.prenom)
            Call teleservices_lib_dmp.setErreurIdentitePatient(numPatientBase, "Verification Invalide, Verifier documents d'identité", False)
        End If
    End Sub
    ''' <summary>
    ''' Parses a search response from path_reponse or INSResponse.xml into a new ins_assure, logs
    ''' it, and checks that a "00" identity is complete. RESULTAT is looked up by qualified name
    ''' first, then in the INSiResultat namespace; if both fail, results is Nothing and reading its
    ''' children throws to the caller.
    ''' </summary>
    Public Sub handle_INS_response(requete As String, Optional path_reponse As String = Nothing)
        Dim docXml As XmlDocument = New XmlDocument()
        If path_reponse <> Nothing Then
            docXml.Load(path_reponse)
        Else
            docXml.Load(Application.StartupPath & "/TLSI/INSResponse.xml")
        End If
        Dim b As XmlNodeList = docXml.DocumentElement.GetElementsByTagName("RESULTAT")
        If b.Item(0) Is Nothing Then
            b = docXml.DocumentElement.GetElementsByTagName("RESULTAT", "http://www.cnamts.fr/INSiResultat")
        End If
        Dim results As XmlNode = b.Item(0)

        ' Entry 0 holds the active identifier and INSHISTO entries are appended after it.
        ' NirIndividu starts as the beneficiary NIR with its key, or else the insured's, until
        ' INSACTIF overwrites it.
        ins_assure = New INDIVIDU_INS
        ins_assure.ins_histo = New List(Of INS)
        ins_assure.ins_histo.Add(New INS)
        If NIR_Beneficiaire.Length > 0 Then
            ins_assure.NirIndividu = NIR_Beneficiaire & Cle_NIR_Beneficiaire
        Else
            ins_assure.NirIndividu = NIR_Assure & Cle_NIR_Assure
        End If
        For Each child As XmlNode In results.ChildNodes

            If child.LocalName = "INDIVIDU" Then
                For Each element As XmlNode In child.ChildNodes
                    Select Case element.LocalName.ToUpper
                        Case "INSACTIF"
                            For Each child2 As XmlNode In element.ChildNodes
                                Select Case child2.LocalName.ToUpper
                                    Case "IDINDIVIDU"
                                        For Each child3 As XmlNode In child2.ChildNodes
                                            Select Case child3.LocalName.ToUpper
                                                Case "NUMIDENTIFIANT"
                                                    ins_assure.ins_histo(0).num_identifiant = child3.InnerText
                                                Case "CLE"
                                                    ins_assure.ins_histo(0).cle = child3.InnerText
                                            End Select
                                            ' Runs after each child, so once both NUMIDENTIFIANT
                                            ' and CLE are read it holds the identifier followed by
                                            ' its key.
                                            ins_assure.NirIndividu = ins_assure.ins_histo(0).num_identifiant & ins_assure.ins_histo(0).cle
                                        Next
                                    Case "OID"
                                        ins_assure.ins_histo(0).OID = child2.InnerText
                                End Select

                            Next
                        Case "INSHISTO"
                            Dim insAncien As New INS
                            For Each child2 As XmlNode In element.ChildNodes
                                Select Case child2.LocalName.ToUpper
                                    Case "IDINDIVIDU"
                                        For Each child3 As XmlNode In child2.ChildNodes
                                            Select Case child3.LocalName.ToUpper
                                                Case "NUMIDENTIFIANT"
                                                    insAncien.num_identifiant = child3.InnerText
                                                Case "CLE"
                                                    insAncien.cle = child3.InnerText
                                            End Select
                                        Next
                                    Case "OID"
                                        insAncien.OID = child2.InnerText
                                End Select

                            Next
                            ins_assure.ins_histo.Add(insAncien)
                        Case "TIQ"
                            For Each child2 As XmlNode In element.ChildNodes
                                Select Case child2.LocalName.ToUpper
                                    Case "NOMNAISSANCE"
                                        ins_assure.nom_naissance = child2.InnerText
                                    Case "PRENOM"
                                        ins_assure.prenom = child2.InnerText
                                    Case "LISTEPRENOM"
                                        ins_assure.prenoms = child2.InnerText
                                    Case "SEXE"
                                        ins_assure.sexe = child2.InnerText
                                    Case "DATENAISSANCE"
                                        ins_assure.DateNaissance = child2.InnerText
                                    Case "LIEUNAISSANCE"
                                        ins_assure.LieuNaissance = child2.InnerText
                                    Case Else

                                End Select
                            Next
                        Case Else

                    End Select

                Next
            ElseIf child.LocalName = "CR" Then
                For Each element As XmlNode In child.ChildNodes
                    Select Case (element.LocalName.ToUpper)
                        Case "CODECR"
                            ins_assure.code = element.InnerText
                        Case "LIBELLECR"
                            ins_assure.libelle = element.InnerText

                    End Select
                Next
            End If
        Next
        ' When PRENOM is missing, the first word of the list is used, e.g. "ANNE MARIE" gives
        ' "ANNE".
        If String.IsNullOrEmpty(ins_assure.prenom) And Not String.IsNullOrEmpty(ins_assure.prenoms) Then
            ins_assure.prenom = ins_assure.prenoms.Split(" ")(0)
        End If
        ' Logging happens before the completeness checks so that incomplete answers are still
        ' recorded.
        logResult(requete, ins_assure, numPatientBase)
        ins_assure.TypeValidation = typeDocumentIdentite
        If ins_assure.code = "00" Then
            Dim evenementDate As Date
            If Not DateTime.TryParse(ins_assure.DateNaissance, evenementDate) Then
                Throw New RetourINSException("Identité trouvée mais date de naissance invalide")
            End If
            ' The message names each empty field; for example, when only the sex is missing it
            ' reads "Identité trouvée mais incomplète (Sexe Vide)".
            If String.IsNullOrEmpty(ins_assure.nom_naissance) Or String.IsNullOrEmpty(ins_assure.prenom) Or String.IsNullOrEmpty(ins_assure.sexe) Or String.IsNullOrEmpty(ins_assure.prenoms) Then
                Dim message As String = "Identité trouvée mais incomplète"
                If String.IsNullOrEmpty(ins_assure.nom_naissance) Then message &= " (Nom de Naissance Vide)"
                If String.IsNullOrEmpty(ins_assure.prenom) Then message &= " (1er Prénom de Naissance Vide)"
                If String.IsNullOrEmpty(ins_assure.sexe) Then message &= " (Sexe Vide)"
                If String.IsNullOrEmpty(ins_assure.prenoms) Then message &= " (Prénoms de Naissance Vides)"
                Throw New RetourINSException(message)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Completes a "YYYY-MM-DD" date whose unknown parts are zero. An unknown year is asked for;
    ''' month and day both unknown give 12-31; an unknown month alone gives 01 and keeps the day; an
    ''' unknown day alone gives 01. Example: "YYYY-00-15" returns "YYYY-01-15". An input without two
    ''' hyphens throws on dates(1) or dates(2).
    ''' </summary>
    Public Function checkDate(dateNaiss As String) As String
        Dim dates As String() = dateNaiss.Split("-")
        Dim annee As String = ""
        Dim mois As String = ""
        Dim jour As String = ""
        ' An unknown year is asked for again while the answer is empty or not numeric.
        If dates(0) = "0000" Then
            Do While annee = "" Or Not IsNumeric(annee)
                ' InputBox returns "" on cancel, so the prompt cannot be left without a numeric
                ' answer.
                annee = InputBox("Année de naissance du patient estimée", "Année non rensignée")
                If annee = "" Or Not IsNumeric(annee) Then teleservices_librairie.afficherPopUp("Annee de naissance obligatoire ou incorrect ", PopupErreurType.OK, "")
            Loop
        Else
            annee = dates(0)
        End If
        If dates(1) = "00" And dates(2) = "00" Then
            mois = "12"
            jour = "31"
        ElseIf dates(1) = "00" Then
            mois = "01"
            jour = dates(2)
        ElseIf dates(2) = "00" Then
            mois = dates(1)
            jour = "01"
        Else
            mois = dates(1)
            jour = dates(2)
        End If
        Return annee & "-" & mois & "-" & jour
    End Function
    ''' <summary>
    ''' Parses a verification response, then saves or flags the patient depending on
    ''' verificationSansMajINS.
    ''' </summary>
    Public Sub handle_INS_response_verif(Optional path_reponse As String = Nothing)
        Dim docXml As XmlDocument = New XmlDocument()
        If path_reponse <> Nothing Then
            docXml.Load(path_reponse)
        Else
            docXml.Load(Application.StartupPath & "/TLSI/INSResponse.xml")
        End If
        ' A response without CrUnitaire is read as a search answer and saved through the search
        ' path, unless verificationSansMajINS is set.
        Dim b As XmlNodeList = docXml.DocumentElement.GetElementsByTagName("CrUnitaire")
        If b.Count = 0 Then
            handle_INS_response("", path_reponse)
            If Not verificationSansMajINS Then enregistrerINSApresInterface()
            Exit Sub
        End If

        ' The code and label come from the children of the first child of the first CrUnitaire.
        Dim results As XmlNode = b.Item(0)
        ins_assure = New INDIVIDU_INS
        ins_assure.ins_histo = New List(Of INS)
        ins_assure.ins_histo.Add(New INS)
        Dim element As XmlNode = results.ChildNodes(0)
        For Each child As XmlNode In element.ChildNodes
            Select Case child.LocalName.ToUpper
                Case "CODE"
                    ins_assure.code = child.InnerText
                Case "LIBELLE"
                    ins_assure.libelle = child.InnerText
            End Select

        Next
        Dim resultRetour As String = ""
        If ins_assure.code = "00" Then
            logMessageSimpleFISI_INS("VERIFICATION", "Code: 00  Message: OK")
        Else
            logMessageSimpleFISI_INS("VERIFICATION", "Erreur Code: " & ins_assure.code & " ," & ins_assure.libelle)
        End If
        ' Without database update, only retourOK changes, plus the error flag on error; otherwise
        ' the identity is also saved or marked invalid.
        If verificationSansMajINS Then
            If ins_assure.code = "00" Then
                retourOK = True

            Else
                retourOK = False
                teleservices_lib_dmp.setErreurIdentitePatient(numPatientBase, "Verification Invalide, Verifier documents d'identité", True)

            End If

        Else
            If ins_assure.code = "00" Then
                Call teleservices_lib_dmp.enregistrePatientINS(numPatientBase, True)
            Else
                Call teleservices_lib_dmp.setStatutIdentite(statutIdentite.IdentiteInvalide, numPatientBase, ins_assure.prenom)
                Call teleservices_lib_dmp.setErreurIdentitePatient(numPatientBase, "Verification Invalide, Verifier documents d'identité", True)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Appends to FisiINS.log a getLog line followed by indented lines for the active identifier,
    ''' the OID, all history identifiers concatenated (the active one first), name, first names, sex
    ''' and birthplace; a label of "OK" is written as a sentence.
    ''' </summary>
    Private Sub logResult(requete As String, assure_ins As INDIVIDU_INS, idPatient As String)
        Dim ins_histo As String = ""
        For Each insItem As INS In assure_ins.ins_histo
            ins_histo = ins_histo & insItem.num_identifiant & insItem.cle
        Next
        Dim libelle As String = assure_ins.libelle
        If libelle = "OK" Then
            libelle = "une identité unique a été trouvée"
        End If

        Dim message As String = getLog("INTERROGATION", "-->Code: " & assure_ins.code & "  Message: " & libelle, requete)
        message = message & "    INS_ACTIF: " & assure_ins.ins_histo(0).num_identifiant & vbCrLf &
        "    O.I.D ACTIF: " & assure_ins.ins_histo(0).OID & vbCrLf &
          "    INS_HISTO: " & ins_histo & vbCrLf &
           "    NOM    : " & assure_ins.nom_naissance & vbCrLf &
          "    PRENOMS: " & assure_ins.prenoms & vbCrLf &
          "    SEXE   : " & assure_ins.sexe & vbCrLf &
           "    LIEU NAISSANCE: " & assure_ins.LieuNaissance & ";" & vbCrLf
        My.Computer.FileSystem.WriteAllText(teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/FisiINS.log", message, True)
    End Sub

    ''' <summary>
    ''' In console mode, returns at once and leaves ins_assure as it was; otherwise replaces it with
    ''' the code (default "99") and the message (default text) and shows it through
    ''' afficheResultINS.
    ''' </summary>
    Private Sub gereErreur(Optional erreur As String = Nothing, Optional code As String = Nothing, Optional bar As ProgressBar = Nothing)
        If verificationSeulementSansInterface Then Exit Sub
        ins_assure = New INDIVIDU_INS
        If code Is Nothing Then
            ins_assure.code = "99"
        Else
            ins_assure.code = code
        End If
        If erreur Is Nothing Then erreur = "Une erreur est survenue lors de l'appel du service"
        ins_assure.libelle = erreur
        afficheResultINS()
    End Sub
    ''' <summary>
    ''' Clears the key of the insured identifier and of the beneficiary NIR, plus the regime,
    ''' organism and centre codes. Any exception, such as a missing COUVERTURE, is ignored, and the
    ''' bam is returned as changed so far.
    ''' </summary>
    Private Function customBamINS(ByVal bam As ContexteBAM) As ContexteBAM
        Try
            If bam.COUVERTURE.ASSURE IsNot Nothing Then
                bam.COUVERTURE.ASSURE.Id.Cle = Nothing
            End If
            If bam.COUVERTURE.BENEFICIAIRE IsNot Nothing AndAlso bam.COUVERTURE.BENEFICIAIRE.Nir IsNot Nothing Then
                bam.COUVERTURE.BENEFICIAIRE.Nir.Cle = Nothing
            End If
            bam.COUVERTURE.GrandRegime = Nothing
            bam.COUVERTURE.Organisme = Nothing
            bam.COUVERTURE.CodeCentre = Nothing
        Catch ex As Exception

        End Try
        Return bam
    End Function
    ''' <summary>
    ''' Chooses the application identifiers per nomApplication, using the test ones when
    ''' encoursagrement is 1 or a test card is in use; KERMYSE uses the TELTAREX values, and other
    ''' names return Nothing. The version is major.minor with the minor on two digits: 3, 5 and 12
    ''' give "3.05.12" for IXRANIX and "3.05" otherwise.
    ''' </summary>
    Private Function createCustomContexteLPS() As ContexteLPS
        If nomApplication = "IXRANIX" Then
            Dim applicationVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00") & "." & My.Application.Info.Version.Build
            If encoursagrement = 1 Or carte_de_test Then
                Return CreateContexteLPS(type_Id_National & id_National, "IXRANIX", "IDAM_TEST_1", "9.04", applicationVersion)
            Else
                Return CreateContexteLPS(type_Id_National & id_National, "IXRANIX", "IDAM_PROD_1", "9.04", applicationVersion)
            End If
        ElseIf nomApplication = "TELTAREX" Or nomApplication = "KERMYSE" Then
            Dim applicationVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00")
            If encoursagrement = 1 Or carte_de_test Then
                Return CreateContexteLPS(type_Id_National & id_National, "TELTAREX", "IDAM_TEST_2", "9.02", applicationVersion)
            Else
                Return CreateContexteLPS(type_Id_National & id_National, "TELTAREX", "IDAM_PROD_2", "9.02", applicationVersion)
            End If
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Builds the QR payload: a fixed header, then fields S1 to S7, each encoded by
    ''' accesINS.encodeC40; S1 is the active identifier with its key and S6 the birth date as
    ''' dd-MM-yyyy. Character 29 ends S2, S3 and S4. An empty history returns "", and a birth date
    ''' that cannot convert to Date throws.
    ''' </summary>
    Public Function creerQrCodeINS(ByRef infIns As INDIVIDU_INS) As String
        If infIns.ins_histo.Count = 0 Then
            Return ""
        End If
        Dim str As String = ""
        str = "IS"
        str = str & "01"
        str = str & "0000000000000000000000"

        str = str & "S1" & accesINS.encodeC40(infIns.ins_histo(0).num_identifiant & infIns.ins_histo(0).cle)
        str = str & "S2" & accesINS.encodeC40(infIns.ins_histo(0).OID) & ChrW(29)
        str = str & "S3" & accesINS.encodeC40(infIns.prenoms) & ChrW(29)
        str = str & "S4" & accesINS.encodeC40(infIns.nom_naissance) & ChrW(29)
        str = str & "S5" & accesINS.encodeC40(infIns.sexe)
        str = str & "S6" & accesINS.encodeC40(CType(infIns.DateNaissance, Date).ToString("dd-MM-yyyy"))
        str = str & "S7" & accesINS.encodeC40(infIns.LieuNaissance)


        Return str
    End Function
    ''' <summary>
    ''' Reads pipe-delimited HL7 v2 text split on carriage returns. For the first MSH segment whose
    ''' second following line is a PID, it finds or creates the patient, stores the birthplace data,
    ''' records the identifier through verifierNirINSRecu, then stops; an MSH in the last two lines
    ''' makes Lines(i + 2) throw.
    ''' </summary>
    Public Sub integrerFluxIdentiteDeString(ByRef strFile As String, emetteur As String)
        Dim patient As DMPLibrary.Tools.CDAReader.clUnePersonne = Nothing
        Dim Lines As String() = strFile.Split(Chr(13))
        For i = 0 To Lines.Length - 1
            If (Lines(i).Trim.Length = 0) Then
                Continue For
            End If
            Dim Cols As String() = Lines(i).Split("|")
            ' Line feeds left by the CR split are removed before the segment names are tested.
            If Cols(0).Replace(Chr(10), "") = "MSH" Then
                Dim colsPID As String() = Lines(i + 2).Split("|")
                If colsPID(0).Replace(Chr(10), "") = "PID" Then

                    patient = New DMPLibrary.Tools.CDAReader.clUnePersonne()
                    ' PID-3 components: 0 is the identifier and 3 the organisation; fewer than
                    ' four components throws.
                    Dim id As String() = colsPID(3).Split("^")
                    patient.id = id(0)
                    patient.idOrganisation = id(3)
                    Dim nom As String() = colsPID(5).Split("~")
                    For j = 0 To nom.Length - 1
                        Dim nom2 As String() = nom(j).Split("^")
                        ' Name type L fills the birth name and first names, D the used name and
                        ' first name, and S is ignored; a repetition with fewer than seven
                        ' components throws.
                        If nom2(6) = "L" Then
                            patient.nom = nom2(0)
                            patient.prenom = nom2(1)
                            patient.prenoms = nom2(1)
                        ElseIf nom2(6) = "D" Then
                            patient.nomUtilise = nom2(0)
                            patient.prenomUtilise = nom2(1)
                        ElseIf nom2(6) = "S" Then

                        End If
                    Next

                    ' PID-7 must be exactly yyyyMMdd or ParseExact throws; it is stored as
                    ' dd/MM/yyyy.
                    patient.dateNaissanceStr = DateTime.ParseExact(colsPID(7), "yyyyMMdd", Nothing).ToString("dd/MM/yyyy")
                    patient.sexe = colsPID(8)
                    Dim col11 As String() = colsPID(11).Split("^")
                    If col11.Length >= 5 Then
                        patient.lieuNaissance = col11(4)
                    End If
                    Dim numPatient As Integer = teleservices_dossier_patient.getNumPatient(patient.nom, patient.nomUtilise, patient.prenom, patient.dateNaissanceStr, "")
                    ' A negative result from getNumPatient means no match, so a new patient is
                    ' created with the received identifier.
                    If (numPatient < 0) Then 'on crée le patient
                        numPatient = teleservices_dossier_patient.CreerPatient(patient.nom, patient.prenom, patient.dateNaissanceStr, "", TypeTPI.TypeTPI_INCONNU, Now(), Now(), patient.id)

                    End If
                    ' Identity data without a NIR is stored only when a birthplace was received.
                    If (patient.lieuNaissance.Length > 0) Then
                        Dim ins_ As New INDIVIDU_INS
                        ins_.sexe = patient.sexe
                        ins_.prenoms = patient.prenoms
                        ins_.LieuNaissance = patient.lieuNaissance
                        ins_.NirIndividu = ""
                        ins_.nom_naissance = patient.nom
                        teleservices_lib_dmp.setIndividuINS(numPatient, ins_)

                        ' For TELTAREX the code_INSEE field is not updated.
                        If (nomApplication = "TELTAREX") Then
                        Else
                            Dim tIpp As DAO.Recordset = teleservices_dossier_patient.getRecordsetPatient(numPatient)
                            If Not tIpp Is Nothing Then
                                If (Not tIpp.EOF) Then
                                    tIpp.Edit()
                                    tIpp.Fields("code_INSEE").Value = patient.lieuNaissance
                                    tIpp.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                                End If
                            End If
                        End If

                    End If
                    If (verifierNirINSRecu(numPatient, patient, emetteur, True)) Then
                    End If


                    Exit For
                Else
                    ' Changing the loop variable skips four lines, plus the usual step of one,
                    ' when the MSH is not followed by a PID.
                    i = i + 4
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Lets the user pick a file, clears numPatientBase and imports the file with a fixed sender; a
    ''' cancelled dialog leaves FileName empty and nothing happens.
    ''' </summary>
    Public Sub integrerFluxIdentite()
        Dim dialogue As New OpenFileDialog()
        dialogue.ShowDialog()
        If (dialogue.FileName.Length > 0) Then
            numPatientBase = ""
            Dim emetteur As String = "_emetteur@emetteur.example"
            If (emetteur.Length > 0) Then
                Dim s As System.IO.FileStream = File.Open(dialogue.FileName, FileMode.Open)
                Dim str As String = StreamUtil.GetStandardStringFromStream(s, False)
                s.Close()
                integrerFluxIdentiteDeString(str, emetteur)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes or updates the latest StatutINS row for a patient from received identity data.
    ''' Returns True when the row was written or already had IdentiteTrouvee, and False when
    ''' dbaseDMP is Nothing.
    ''' </summary>
    Public Function verifierNirINSRecu(num_patient As Integer, patient As DMPLibrary.Tools.CDAReader.clUnePersonne, emetteur As String, Optional flux As Boolean = False) As Boolean
        OutilsCommunication.Log("verifierNirINSRecu num_patient = " & num_patient & " ," & patient.nom)

        Dim insC As String = zerosivide(patient.id)
        Dim oid As String = patient.idOrganisation
        If (patient.sexe.Length = 0) Then
            ' The sex defaults to M when insC starts with 1, and to F otherwise.
            patient.sexe = IIf(Strings.Left(insC, 1) = 1, "M", "F")
        End If


        Dim statutINS As statutIdentite

        Dim update As Boolean = False
        Dim majStatutINS As Boolean = False
        ' Set True before any test, so every Or with it below is True.
        majStatutINS = True


        Dim cfgNir As String = teleservices_dossier_patient.getConfigIniMsSante()
        Dim PerTemp As String = Space$(255)
        ' The sender list comes from key emetteursDeConfiance in section general of the config
        ' file, read into a 255-character buffer, cut to the returned length and split on commas;
        ' with Option Compare Text the sender match ignores case.
        Dim longueur As Integer = gereBaseSqlFISIModule.GetPrivateProfileString("general", "emetteursDeConfiance", "", PerTemp, 255, cfgNir)
        PerTemp = Left(PerTemp, longueur)
        Dim listeEmetteurs As String() = PerTemp.Split(",")
        Dim emetteurConfiance As Boolean = False
        For c As Integer = 0 To listeEmetteurs.Length - 1
            If (listeEmetteurs(c) = emetteur) Then
                emetteurConfiance = True
                Exit For
            End If
        Next
        If (dbaseDMP Is Nothing) Then
            update = False
        Else
            ' Rows are sorted newest first, so the record read and edited is the latest
            ' verification.
            Dim tinss As DAO.Recordset = dbaseDMP.OpenRecordset("Select * FROM StatutINS WHERE idPatient = " & num_patient & " ORDER BY DateVerif DESC")
            Dim ins_old As INDIVIDU_INS = teleservices_lib_dmp.getIndividusINS(num_patient)
            Dim old_statut As statutIdentite = statutIdentite.IdentiteInvalide
            Dim nouveauNir As Boolean = True
            ' With no row yet, a new one is added with status IdentiteTrouvee for a listed sender
            ' and IdentiteEnCoursValidation otherwise.
            If (tinss.EOF) Then
                tinss.AddNew()
                'nouveau patient : inseré avec flux nir emmetteurConf ==> ou solo
                If (emetteurConfiance) Then
                    statutINS = statutIdentite.IdentiteTrouvee
                Else
                    statutINS = statutIdentite.IdentiteEnCoursValidation

                End If
            Else
                Dim nirActuel As String = videsinull(tinss.Fields("NirIndividu"))

                old_statut = tinss.Fields("StatutIns").Value
                ' A latest status of IdentiteTrouvee is never overwritten; the row is left as is
                ' and True is returned.
                If (tinss.Fields("StatutIns").Value = statutIdentite.IdentiteTrouvee) Then
                    nouveauNir = False
                Else
                    ' Any other latest status is edited in place rather than gaining a new row.
                    If (emetteurConfiance Or majStatutINS) Then

                        tinss.Edit()
                    End If
                    If (emetteurConfiance) Then
                        statutINS = statutIdentite.IdentiteTrouvee
                    Else
                        statutINS = statutIdentite.IdentiteEnCoursValidation
                    End If

                End If
            End If
            ' The row is filled with the received data and dated now, and the change is logged
            ' against the earlier data read by getIndividusINS.
            If (nouveauNir And (emetteurConfiance Or majStatutINS)) Then
                tinss.Fields("idPatient").Value = num_patient
                tinss.Fields("InsC").Value = insC
                tinss.Fields("NirIndividu").Value = insC
                tinss.Fields("StatutIns").Value = statutINS
                tinss.Fields("Nom").Value = patient.nom
                tinss.Fields("Prenoms").Value = patient.prenoms
                tinss.Fields("LieuNaissance").Value = patient.lieuNaissance
                tinss.Fields("Sexe").Value = patient.sexe
                tinss.Fields("DateVerif").Value = Date.Now
                tinss.Fields("OID").Value = oid
                tinss.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                Dim new_ins As INDIVIDU_INS = teleservices_lib_dmp.rafraichirIndividusINS(num_patient)
                logChangementStatut(ins_old, new_ins, num_patient)
                update = True
            ElseIf nouveauNir Then
                update = False
            Else
                update = True
            End If
            tinss.Close()
        End If
        Return update
    End Function
End Module
