' Handles a received message folder made of an entete.txt header plus attachments. traiteMessage
' reads the header and detects XDM or HNET messages. It then works through the files in two
' passes. The first pass loads the CDA from an IHE_XDM zip through chargerFichierCDALoc, parses
' HPRIM text with chargerFichierHNET, or shows a DGS-URGENT text. The second pass attaches PDFs or
' plain files to the patient record. Module fields CDAEnCours and metaDataEnCours carry the parsed
' CDA between these calls. Communication_librairie must be assigned before any of them runs.
' Option Compare Text makes every "=" string test case-insensitive, but String.Contains stays
' case-sensitive.
Option Compare Text
Imports OpenPop.Mime
Imports OpenPop.Pop3
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Xml
Imports ionic.zip.ZipFile
Imports DnsClient
Imports TLSi_AssertionLibrary2
Imports Teleservices.OutilsCDA
Imports DMPLibrary
Imports Teleservices.ServiceCommon
Imports MailKit

Public Module traiterMessage
    ''' <summary>
    ''' Set by chargerFichierCDALoc from METADATA.XML, and set to Nothing when the zip has no
    ''' metadata entry.
    ''' </summary>
    Public metaDataEnCours As DMPLibrary.Tools.CDAReader.CDAMetadonnees
    ''' <summary>
    ''' CDA of the message being processed. traiteMessage clears it at the start,
    ''' chargerFichierCDALoc fills it, and chargerFichierHNET and the second attachment pass read
    ''' it.
    ''' </summary>
    Public CDAEnCours As DMPLibrary.Tools.CDAReader.CDAFile

    ''' <summary>
    ''' Receives every save, history and attachment call made here, so it must be set before any
    ''' message is processed.
    ''' </summary>
    Public Communication_librairie As Communication_Interface
#Region "traitement depot via fichier"


    ''' <summary>
    ''' While negative, each traiteMessage call clears aj_emetteur and aj_secu_patient. At zero or
    ''' above, the values from an earlier message are kept and reused.
    ''' </summary>
    Public forcerIdentPatientCDA As Integer = -1
    ''' <summary>
    ''' Reset to False at the start of every traiteMessage call.
    ''' </summary>
    Public erreurVerifierNir As Boolean = False

    ''' <summary>
    ''' Does nothing unless the folder holds entete.txt. Urgent DGS messages are shown only when
    ''' nomApplication matches "IXRANIX", compared case-insensitively. A folder that was processed
    ''' correctly is renamed with a "__" prefix.
    ''' </summary>
    Public Sub interpreteMessageDossierLoc(fol As String, Optional ajoutHistorique As Boolean = True)
        If IO.File.Exists(fol & "/entete.txt") Then
            Dim afficheDGSUrgent As Boolean = False
            If nomApplication = "IXRANIX" Then
                afficheDGSUrgent = True
            Else
                afficheDGSUrgent = False
            End If
            Dim correct As Boolean = traiteMessage(fol, afficheDGSUrgent, ajoutHistorique)
            If correct Then
                If Directory.Exists(fol) Then
                    ' A folder whose name already starts with "__" is left in place.
                    If Left(System.IO.Path.GetFileName(fol), 2) <> "__" Then

                        Try
                            Dim pathEnc As String = System.IO.Path.GetDirectoryName(fol)
                            ' Takes the folder name after its parent path. For example,
                            ' "C:\in\msg1" gives pathEnc "C:\in" and nouveauNom "msg1", and the
                            ' folder moves to "C:\in\__msg1".
                            Dim nouveauNom As String = fol.Substring(pathEnc.Length + 1)
                            System.IO.Directory.Move(fol, pathEnc & "\__" & nouveauNom)
                        Catch ex As Exception
                            Directory.Delete(fol, True)
                        End Try
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Parses an HPRIM biology text and stores its results. infosPatient and LectureFichier read
    ''' the text into module-level fields such as nomPatient, datePreleve, resultats and laboHPRIM,
    ''' which then fill a CDAFile. Returns infosPatient_Entree when only the header identity finds
    ''' the patient. Otherwise it returns an identity built from the parsed fields when a name was
    ''' read, or Nothing. erreur is only ever set to True here, never cleared.
    ''' </summary>
    Public Function chargerFichierHNET(fichier As String, ByRef erreur As Boolean, infosPatient_Entree As INDIVIDU_INS) As INDIVIDU_INS
        Dim res As INDIVIDU_INS = Nothing

        Dim fsource As System.IO.FileStream = System.IO.File.Open(fichier, IO.FileMode.Open)
        Dim str = StreamUtil.GetStandardStringFromStream(fsource, False)
        fsource.Close()

        Dim nomFichier As String = Path.GetFileNameWithoutExtension(fichier)
        ' When the HPRIM text sits in entete.txt, the first five lines are the message header.
        ' Each pass cuts up to and including the next LF. If no LF is left, IndexOf gives -1 and
        ' Substring(0) leaves the text unchanged.
        If nomFichier = "entete" Then
            Dim index As Integer
            index = 0
            For tr As Integer = 0 To 4
                index = str.IndexOf(vbLf)
                str = str.Substring(index + 1)
            Next
        End If

        Try
            ' Quoted-printable decoding; on failure the undecoded text is kept.
            str = DecodeQuotedPrintablesWithEncodingSimple(System.Text.ASCIIEncoding.Default, str, "Q")
        Catch ex As Exception

        End Try


        ' Cleared so a name left over from an earlier file cannot pass the check on nomPatient
        ' below.
        nomPatient = ""
        infosPatient(str, 0)

        Dim fichierCDA As DMPLibrary.Tools.CDAReader.CDAFile
        ' Reuses the CDA already loaded for this message, so the biology results are saved against
        ' it; its title is overwritten.
        If Not CDAEnCours Is Nothing Then
            fichierCDA = CDAEnCours
        Else
            fichierCDA = New DMPLibrary.Tools.CDAReader.CDAFile
        End If
        fichierCDA.titre = nomFichier
        If fichierCDA.titre = "entete" Then
            fichierCDA.titre = "Resultat de Biologie prélevé le " & datePreleve
        End If
        Dim erreurFiltre As Double = 1
        LectureFichier(str, erreurFiltre)
        ' resultats is copied and its first entry dropped; RemoveAt throws when resultats is
        ' empty.
        Dim rest = New List(Of DMPLibrary.Tools.CDAReader.var_biologie)(resultats)
        rest.RemoveAt(0)
        fichierCDA.variables = rest
        fichierCDA.datePrelevement = datePreleve

        fichierCDA.personnePrelevement = New DMPLibrary.Tools.CDAReader.clUnePersonne
        fichierCDA.personnePrelevement.nom = laboHPRIM
        ' getNumPatient returns a negative index when no patient matches. The parsed HPRIM
        ' identity is tried first, then the identity from the message header. res is set only when
        ' that second lookup succeeds.
        Dim ind As Integer = teleservices_dossier_patient.getNumPatient(nomNaissancePatient, nomPatient, prenomPatient, dateNaissPatient, "")
        If ind < 0 Then
            str = "Patient non trouvé : nom Naissance Patient " & nomNaissancePatient & ", nom Patient = " & nomPatient & ", prenom Patient = " & prenomPatient & ", date Naissance = " & dateNaissPatient
            Log(str)

            str = "Recherche Patient : nom Naissance Patient " & infosPatient_Entree.nom_naissance & ", nom Patient = " & infosPatient_Entree.nom_utilise & ", prenom Patient = " & infosPatient_Entree.prenom & ", date Naissance = " & infosPatient_Entree.DateNaissance
            Log(str)
            ind = teleservices_dossier_patient.getNumPatient(infosPatient_Entree.nom_naissance, infosPatient_Entree.nom_utilise, infosPatient_Entree.prenom, infosPatient_Entree.DateNaissance, "")
            If Not (ind < 0) Then
                res = infosPatient_Entree
            End If
        End If

        If ind >= 0 Then
            Try
                ' A failed save is logged and reported through erreur instead of propagating.
                Communication_librairie.saveVariablesBio(fichierCDA, ind)
            Catch ex As Exception
                str = ex.Message & vbCrLf & ex.StackTrace
                Log(str)
                erreur = True
            End Try
        Else
            str = "Patient non trouvé : nom Naissance Patient " & nomNaissancePatient & ", nom Patient = " & nomPatient & ", prenom Patient = " & prenomPatient & ", date Naissance = " & dateNaissPatient
            Log(str)
            erreur = True
        End If

        ' Builds an identity, including the HPRIM NIR, from the parsed fields when a name was read
        ' and the header identity was not used.
        If Not nomPatient.Length = 0 And res Is Nothing Then
            res = New INDIVIDU_INS()
            res.nom_naissance = nomPatient
            res.prenom = prenomPatient
            res.DateNaissance = dateNaissPatient
            res.NirIndividu = nirPatientHPRIM
        End If
        Return res
    End Function

    ''' <summary>
    ''' Reads a CDA zip directly from a file. Returns True only when a CDA entry was found and
    ''' loading was not cancelled. A cancelled load is recorded as an unknown-patient history entry.
    ''' </summary>
    Public Function traiteCDAZip(fichier As String) As Boolean
        Dim rep As Boolean = False
        Dim fileStream As New FileStream(fichier, FileMode.Open)
        Dim archive As System.IO.Compression.ZipArchive = Nothing
        Try
        archive = New System.IO.Compression.ZipArchive(fileStream, IO.Compression.ZipArchiveMode.Read)
        Dim isXdm As Boolean = False
        If System.IO.Path.GetFileName(fichier).ToUpper = "IHE_XDM.ZIP" Then
            isXdm = True
        End If

        Dim metaData As MemoryStream = Nothing

        Dim memPJ As MemoryStream = Nothing
        For Each ent In archive.Entries
            ' Entries with an empty Name are folder entries and are skipped.
            If ent.Name.Length > 0 Then
                If Right(ent.Name, 3).ToUpper = "XML" Then
                    Dim stream As Stream = ent.Open()
                    If ent.Name.ToUpper = "METADATA.XML" Then
                        metaData = New MemoryStream
                        ' The buffer is sized to the entry before copying. The position is reset
                        ' to 0 so the parser reads from the start.
                        metaData.SetLength(ent.Length)
                        StreamUtil.CopyTo(stream, metaData)
                        metaData.Position = 0
                    Else
                        ' SIGN.XML is skipped, and the jump still closes its stream. When several
                        ' other XML entries exist, the last one read becomes memPJ.
                        If ent.Name.ToUpper = "SIGN.XML" Then GoTo suite
                        memPJ = New MemoryStream
                        memPJ.SetLength(ent.Length)
                        StreamUtil.CopyTo(stream, memPJ)
                        memPJ.Position = 0
                    End If
suite:
                    stream.Close()
                End If
            End If
        Next
        If Not memPJ Is Nothing Then
            Dim annule As Boolean = False
            Dim str = chargerFichierCDALoc(memPJ, metaData, fichier, "emetteur", annule, Nothing)

            memPJ.Close()
            If annule Then
                Communication_librairie.ajouteHistoriqueCDAPatientInconnuDeCDA(fichier)
                rep = False
            Else
                rep = True
            End If
        End If
        Finally
        ' Runs on every path, including an invalid zip that makes the ZipArchive constructor
        ' throw, so the file handle is always released.
        If Not archive Is Nothing Then archive.Dispose()
        archive = Nothing
        fileStream.Close()
        fileStream = Nothing
        End Try
        Return rep
    End Function

    ''' <summary>
    ''' Parses metadata and CDA into the module fields before delegating to
    ''' Communication_librairie.chargerFichierCDA. If the CDA cannot be read or has no patient, it
    ''' sets annule to True and returns "" without delegating. Otherwise both the result and annule
    ''' come from the library.
    ''' </summary>
    Public Function chargerFichierCDALoc(memPJ As MemoryStream, memPJMetaData As MemoryStream, folderPath As String, emetteur As String, ByRef annule As Boolean, infosPatient As INDIVIDU_INS) As String
        If Not memPJMetaData Is Nothing Then
            metaDataEnCours = DMPLibrary.Tools.CDAReader.getBinaryFileFromCDAMetaData(memPJMetaData)
        Else
            metaDataEnCours = Nothing
        End If
        CDAEnCours = DMPLibrary.Tools.CDAReader.getBinaryFileFromCDA(memPJ)
        If CDAEnCours Is Nothing Then
            Dim st As String = "Impossible de charger le CDA"
            Log(st)
            annule = True
            Return ""
        End If
        If CDAEnCours.patient Is Nothing Then
            Log("Pas de Patient dans le CDA")
            annule = True
            Return ""
        End If
        Return Communication_librairie.chargerFichierCDA(memPJ, folderPath, emetteur, annule)
    End Function

    ''' <summary>
    ''' Returns False when the message has no attachments, when a CDA load is cancelled, when an
    ''' exception occurs on a zip, or when HNET parsing reports an error. A cancelled CDA and a
    ''' failed attachment both return at once, skipping the remaining files.
    ''' </summary>
    Public Function traiteMessage(folderPath As String, Optional afficheDGSUrgent As Boolean = False, Optional ajoutHistorique As Boolean = True) As Boolean
        If forcerIdentPatientCDA < 0 Then
            aj_emetteur = Nothing
            aj_secu_patient = Nothing
        End If
        ' Opened without checking, so entete.txt must exist; interpreteMessageDossierLoc checks
        ' for it before calling.
        Dim fsource As System.IO.FileStream = New System.IO.FileStream(folderPath & "/entete.txt", IO.FileMode.Open)
        Dim str = StreamUtil.GetStandardStringFromStream(fsource, False)
        fsource.Close()
        Dim isXDM As Boolean = False
        Dim FlagXDM As String = "XDM/1.0/DDM"
        ' Contains is case-sensitive even under Option Compare Text, so the flags must match
        ' exactly.
        If str.Contains(FlagXDM) Then
            isXDM = True
        End If
        Dim isHnet As Boolean = False
        Dim FlagHNET As String = "HNET.1/MSG"
        If str.Contains(FlagHNET) Then
            isHnet = True
        End If
        Log("Traitement du message " & folderPath)
        Dim strEntete As String
        Dim entete As String() = str.Split(vbCr)
        For i As Integer = 0 To entete.Count - 1
            entete(i) = entete(i).Replace(vbLf, "")
        Next
        Communication_librairie.setMedecin(entete(0))
        strEntete = ""
        ' The third header line is optional and stays "" when missing.
        If entete.Length > 2 Then
            strEntete = entete(2)
        End If
        erreurVerifierNir = False
        Dim correct As Boolean = True
        Dim traitementEffectue As Boolean = False
        CDAEnCours = Nothing
        Dim infosPatient_Entete As INDIVIDU_INS = Nothing
        infosPatient_Entete = OutilsCDA.getInformationsPatient(entete)
        Log("Infos patients dans entete message Nom = " & infosPatient_Entete.nom_naissance & ", Prenom = " & infosPatient_Entete.prenom)

        Dim allListeFic As IEnumerable(Of String) = Directory.EnumerateFiles(folderPath)
        ' EnumerateFiles is lazy, so each Count walks the folder again. A folder holding only
        ' entete.txt is marked incorrect unless it is an HNET message.
        If allListeFic.Count = 1 And Not isHnet Then
            correct = False
            Log("Le message ne contient pas de pièces jointes, il sera ignoré")
        End If
        For Each fic As String In allListeFic
            Dim fileName As String = System.IO.Path.GetFileName(fic)
            ' entete.txt is skipped only when other files exist. A lone entete.txt is itself
            ' processed, for example as HNET text, and chargerFichierHNET then cuts its header
            ' lines.
            If fileName = "entete.txt" And allListeFic.Count > 1 Then GoTo suivant

            If System.IO.Path.GetExtension(fic).ToUpper = ".ZIP" Then
                fsource = New System.IO.FileStream(fic, IO.FileMode.Open)
                Dim archive As System.IO.Compression.ZipArchive = Nothing
                Try
                archive = New System.IO.Compression.ZipArchive(fsource, IO.Compression.ZipArchiveMode.Read)
                ' Only the IHE_XDM zip of an XDM message is read; any other zip is opened and then
                ' ignored.
                If isXDM And System.IO.Path.GetFileName(fic).ToUpper.Contains("IHE_XDM.ZIP") Then
                    Dim metaData As MemoryStream = Nothing

                    Dim memPJ As MemoryStream = Nothing
                    For Each ent In archive.Entries
                        If ent.Name.Length > 0 Then
                            If Right(ent.Name, 3).ToUpper = "XML" Then
                                Dim stream As Stream = ent.Open()
                                If ent.Name.ToUpper = "METADATA.XML" Then
                                    metaData = New MemoryStream
                                    metaData.SetLength(ent.Length)
                                    StreamUtil.CopyTo(stream, metaData)
                                    metaData.Position = 0
                                Else
                                    If ent.Name.ToUpper = "SIGN.XML" Then GoTo suite
                                    memPJ = New MemoryStream
                                    memPJ.SetLength(ent.Length)
                                    StreamUtil.CopyTo(stream, memPJ)
                                    memPJ.Position = 0
                                End If
suite:
                                stream.Close()
                            End If
                        End If
                    Next
                    Try
                        If Not memPJ Is Nothing Then

                            Dim annule As Boolean = False
                            Log("chargement Fichier CDA")

                            Dim str2 As String = chargerFichierCDALoc(memPJ, metaData, folderPath, entete(1), annule, infosPatient_Entete)

                            ' On cancellation the patient identity from the CDA, when present,
                            ' replaces the header identity. Sex "M" maps to "H" and anything else
                            ' to "F". The history is written, every stream is released, and the
                            ' method returns without running the second pass.
                            If annule Then
                                correct = False
                                If ajoutHistorique Then

                                    If Not CDAEnCours Is Nothing AndAlso Not CDAEnCours.patient Is Nothing Then
                                        infosPatient_Entete.nom_naissance = CDAEnCours.patient.nom
                                        infosPatient_Entete.nom_utilise = CDAEnCours.patient.nomUtilise
                                        infosPatient_Entete.prenom = CDAEnCours.patient.prenom
                                        infosPatient_Entete.DateNaissance = CDAEnCours.patient.dateNaissanceStr
                                        infosPatient_Entete.sexe = IIf(CDAEnCours.patient.sexe = "M", "H", "F")
                                        infosPatient_Entete.LieuNaissance = CDAEnCours.patient.lieuNaissance
                                    End If

                                    Communication_librairie.ajouteHistoriqueCDAPatientInconnu(folderPath, strEntete, entete(1), infosPatient_Entete)
                                End If
                                memPJ.Close()
                                If Not metaData Is Nothing Then metaData.Close()
                                archive.Dispose()
                                archive = Nothing
                                fsource.Close()
                                fsource = Nothing
                                Return False
                            End If
                            ' CDAEnCours is not Nothing here, because chargerFichierCDALoc sets
                            ' annule when it is. The document history is left unchanged only when
                            ' the folder holds a PDF and the CDA type is "SYNTH".
                            For Each fic2 In allListeFic
                                If System.IO.Path.GetExtension(fic2).ToUpper = ".PDF" Then
                                    traitementEffectue = True
                                    Exit For
                                End If
                            Next
                            If Not traitementEffectue Or CDAEnCours.codeTypeCDA <> "SYNTH" Then
                                If str2.Length > 0 Then
                                    Communication_librairie.majHistoriqueDocument(str2)
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ' The error is shown, the message is marked incorrect, and processing
                        ' moves on to the next file.
                        correct = False
                        MsgBox(ex.Message & vbCrLf & ex.StackTrace)
                    Finally
                        If Not memPJ Is Nothing Then memPJ.Close()
                        If Not metaData Is Nothing Then metaData.Close()
                    End Try
                End If
                Finally
                If Not archive Is Nothing Then archive.Dispose()
                archive = Nothing
                If Not fsource Is Nothing Then fsource.Close()
                fsource = Nothing
                End Try
            ElseIf entete(1).ToUpper.Contains("DGS-URGENT") Then
                If afficheDGSUrgent Then
                    Dim pr1 As Integer = str.IndexOf(vbCrLf)
                    Dim pr2 As Integer = str.IndexOf(vbCrLf, pr1 + 1)
                    Dim pr3 As Integer = str.IndexOf(vbCrLf, pr2 + 1)
                    Dim strMsg As String = str.Substring(pr3, str.Length - pr3)
                    Try
                        MessageUrgent._MessageUrgent(strMsg)
                    Catch ex As Exception
                        MsgBox(ex.Message & vbCrLf & ex.StackTrace)
                    End Try
                End If
            ElseIf isHnet And (System.IO.Path.GetExtension(fic).ToUpper = ".TXT" Or System.IO.Path.GetExtension(fic).ToUpper = ".HPM") And Not fic.Contains("verifKO.txt") Then
                Log("chargerFichierHNET str = " & fic)
                Dim erreur As Boolean = False
                Dim infosPatient As INDIVIDU_INS = chargerFichierHNET(fic, erreur, infosPatient_Entete)
                If Not infosPatient Is Nothing Then
                    infosPatient_Entete = infosPatient
                End If
                If erreur Then
                    correct = False
                End If
            End If
suivant:

        Next
        For Each fic As String In allListeFic
            Dim fileName As String = System.IO.Path.GetFileName(fic)
            If fileName = "entete.txt" Then GoTo suivant2
            ' And binds tighter than Or, so a PDF is always attached. Any other file is attached
            ' only in a plain message with no CDA loaded, no XDM flag and no HNET flag.
            If CDAEnCours Is Nothing And Not isXDM And Not isHnet Or System.IO.Path.GetExtension(fic).ToUpper = ".PDF" Then
                If Not infosPatient_Entete Is Nothing Then

                    If System.IO.Path.GetExtension(fic).ToUpper = ".PDF" Then
                        traitementEffectue = True
                    End If
                    ' In an XDM message with a loaded CDA, the CDA patient identity, including the
                    ' NIR from patient.id, replaces the header identity before attaching.
                    If isXDM And Not CDAEnCours Is Nothing Then
                        infosPatient_Entete.nom_naissance = CDAEnCours.patient.nom
                        infosPatient_Entete.nom_utilise = CDAEnCours.patient.nomUtilise
                        infosPatient_Entete.prenom = CDAEnCours.patient.prenom
                        infosPatient_Entete.DateNaissance = CDAEnCours.patient.dateNaissanceStr
                        infosPatient_Entete.sexe = IIf(CDAEnCours.patient.sexe = "M", "H", "F")
                        infosPatient_Entete.LieuNaissance = CDAEnCours.patient.lieuNaissance
                        infosPatient_Entete.NirIndividu = CDAEnCours.patient.id
                    End If
                    ' A VB String equals Nothing when it is empty too. So the first attached file
                    ' sets the sender and NIR, and later files keep them.
                    If aj_emetteur = Nothing Then
                        aj_emetteur = entete(1)
                    End If
                    If aj_secu_patient = Nothing Then
                        aj_secu_patient = infosPatient_Entete.NirIndividu
                    End If
                    Log("Ajout de la pieces jointe " & fic & " dans le dossier patient pour : " & infosPatient_Entete.nom_naissance.ToUpper & " " & infosPatient_Entete.prenom.ToLower & " (" & infosPatient_Entete.DateNaissance & ")")
                    Dim res As Boolean = Communication_librairie.ajouterPiecesJointesDossierPatient(isXDM, fic, entete(0), strEntete, infosPatient_Entete.nom_naissance, infosPatient_Entete.nom_utilise, infosPatient_Entete.prenom, infosPatient_Entete.DateNaissance)
                    ' A failed attachment ends processing at once, and the remaining files are not
                    ' attached.
                    If Not res Then
                        Return False
                    End If

                End If
            End If
suivant2:
        Next
        Log("fin traiteMessage")
        ' Stays True unless one of the first-pass checks above cleared it.
        Return correct
    End Function
#End Region
End Module
