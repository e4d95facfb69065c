Option Compare Text

Imports System.Xml
Imports DMPLibrary
Imports DMPLibrary.ServicesDMP
Imports Teleservices
Imports Teleservices.structures_publiques_dmp

''' <summary>
''' Parameters of the DMP link and of the document being sent, the local DMP database
''' (documents sent or queued, INS history, log) and the calls to DMPLibrary's services.
''' </summary>
Public Module dmp

    Public afficherMessagesDMP As Boolean = True
    ''' <summary>
    ''' Instance of the previous version of the document being sent; "" for a first send.
    ''' </summary>
    Public ancienneInstanceDocument As String = ""
    Public estNouveauPatient As Boolean = False
    ''' <summary>
    ''' State of the document last checked by verifierDocumentBdd.
    ''' </summary>
    Public etatDmp As etat_dmp = etat_dmp.NonPresent
    ''' <summary>
    ''' Folder where documents are queued for the DMP.
    ''' </summary>
    Public cheminFileDMP As String = ""
    Public correspVisibilite As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Longest search range, in months, that may include reimbursement data ([DMP] hr_max_mois).
    ''' </summary>
    Public hr_max_mois As Integer = 24
    Public mode_bris_de_glace As Boolean = False
    ''' <summary>
    ''' Reason given for a break-glass access, sent with it.
    ''' </summary>
    Public raisonBrisDeGlace As String = ""

    Public Enum modificationDMP
        Envoi = 0
        Consultation = 1
        Telechargement = 2
        MiseAJourStatut = 3
        ModificationIdentite = 4
    End Enum

    Public Structure stListeDocuments
        Public table As String
        Public ident As String
        Public titre As String
    End Structure

    Public Structure stLpsInfos
        Public lps_nom As String
        Public lps_oid As String
        Public lps_version As String
    End Structure

    ''' <summary>
    ''' Values of the document being sent: kept in memory only. Every other parameter is also
    ''' kept in the [DMP] section of the user's ini file.
    ''' </summary>
    Private ReadOnly parametresDocument() As String = {"document", "idTableDocument", "idDocumentDansTable", "titreDocument", "commentaireDocument"}
    Private parametres As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub setDMPParameter(ByVal parameter As String, ByVal value As String)
        If value Is Nothing Then value = ""
        parametres(parameter) = value
        If Array.IndexOf(parametresDocument, parameter) < 0 AndAlso Not String.IsNullOrEmpty(structures_publiques_generales.Filenameini) Then
            DeclareCS32.WritePrivateProfileString(appnameiniDMP, parameter, value, structures_publiques_generales.Filenameini)
        End If
    End Sub

    Public Function getDMPParameter(ByVal parameter As String) As String
        If parametres.ContainsKey(parameter) Then Return parametres(parameter)
        If Array.IndexOf(parametresDocument, parameter) >= 0 OrElse String.IsNullOrEmpty(structures_publiques_generales.Filenameini) Then Return ""
        Dim retour As String = Space(255)
        Dim n As Integer = DeclareCS32.GetPrivateProfileString(appnameiniDMP, parameter, "", retour, 250, structures_publiques_generales.Filenameini)
        Return Left(retour, n)
    End Function

    ''' <summary>
    ''' Copies the current patient, the document parameters and the access mode into a service
    ''' before it is called.
    ''' </summary>
    Public Sub fillStandardFields(ByVal service As BaseService)
        If getDMPParameter("lps_nom").Length > 0 Then service.lps_nom = getDMPParameter("lps_nom")
        If getDMPParameter("savoirFaireRPPS").Length > 0 Then service.savoirFaireRPPS = getDMPParameter("savoirFaireRPPS")
        service.patientIns = fonctionsCommunes.videsinothing(nirPatient)
        BaseService.NIR_Assure = service.patientIns
        BaseService._oidNIRPatient = fonctionsCommunes.videsinothing(oidNirPatient)
        service.nom_Usuel = fonctionsCommunes.videsinothing(nom)
        service.prenom_Beneficiaire = fonctionsCommunes.videsinothing(prenom)
        If ins_individu_courant IsNot Nothing Then
            If Not String.IsNullOrEmpty(ins_individu_courant.sexe) Then service.sexePatient = ins_individu_courant.sexe
            ' The DMP messages take the birth date as yyyyMMdd.
            If IsDate(ins_individu_courant.DateNaissance) Then service.date_Naissance = CDate(ins_individu_courant.DateNaissance).ToString("yyyyMMdd")
        End If
        service.titreDocument = getDMPParameter("titreDocument")
        service.commentaireDocument = getDMPParameter("commentaireDocument")
        service.documentPath = getDMPParameter("document")
        service.ancienneInstanceDocumentId = ancienneInstanceDocument
        If mode_bris_de_glace Then
            service.purposeOfUseDMP = VIHF.tPurposeOfUse.BrizDeGlace
            service.modeAccesRaison = raisonBrisDeGlace
        End If
    End Sub

    '*********************************************
    '* identité du patient (INS).
    '*********************************************
    ''' <summary>
    ''' Takes the current patient's INS for the DMP. Only a qualified INS is accepted; otherwise a
    ''' message says why (when messages are on) and False is returned.
    ''' </summary>
    Public Function recupererINSC() As Boolean
        If ins_individu_courant Is Nothing AndAlso structures_publiques_generalesVB.teleservices_lib_dmp IsNot Nothing AndAlso patient <> 0 Then
            ins_individu_courant = structures_publiques_generalesVB.teleservices_lib_dmp.getIndividusINS(CStr(patient))
        End If
        If ins_individu_courant Is Nothing OrElse ins_individu_courant.ins_histo Is Nothing OrElse ins_individu_courant.ins_histo.Count = 0 Then
            If afficherMessagesDMP Then MessageBox.Show("Le patient n'a pas d'INS : l'accès au DMP est impossible")
            Return False
        End If
        Dim ins As Structures_publiques_services.INS = ins_individu_courant.ins_histo(0)
        If ins.statut <> Structures_publiques_services.statutIdentite.qualifiee OrElse String.IsNullOrEmpty(ins.num_identifiant) Then
            If afficherMessagesDMP Then MessageBox.Show("L'INS du patient n'est pas qualifiée : l'accès au DMP est impossible")
            Return False
        End If
        nirPatient = ins.num_identifiant & ins.cle
        oidNirPatient = fonctionsCommunes.videsinothing(ins.OID)
        Return True
    End Function

    ''' <summary>
    ''' Loads the patient's INS history as the current identity and puts its newest qualified
    ''' traits into INSservice.ins_verif.
    ''' </summary>
    Public Sub initPatientVerifINS(ByVal numPatient As String)
        If structures_publiques_generalesVB.teleservices_lib_dmp Is Nothing Then Exit Sub
        ins_individu_courant = structures_publiques_generalesVB.teleservices_lib_dmp.getIndividusINS(numPatient)
        For Each ins As Structures_publiques_services.INS In ins_individu_courant.ins_histo
            If ins.statut = Structures_publiques_services.statutIdentite.qualifiee Then
                INSservice.ins_verif.TraitsIdentiteIndividu.NomNaissance = ins_individu_courant.nom_naissance
                INSservice.ins_verif.TraitsIdentiteIndividu.ListePrenom = ins_individu_courant.prenoms
                INSservice.ins_verif.TraitsIdentiteIndividu.LieuNaissance = ins_individu_courant.LieuNaissance
                INSservice.ins_verif.TraitsIdentiteIndividu.Sexe = ins_individu_courant.sexe
                INSservice.ins_verif.INSFourni.IdIndividu.NumIdentifiant = ins.num_identifiant
                INSservice.ins_verif.INSFourni.IdIndividu.Cle = ins.cle
                INSservice.ins_verif.INSFourni.OID = ins.OID
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Newest StatutIns row of a patient, or Nothing (the recordset is left open on it).
    ''' </summary>
    Private Function dernierStatutIns(ByVal idPatient As String) As DAO.Recordset
        If dbaseDMP Is Nothing Then Return Nothing
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from StatutIns order by DateVerif desc", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do While Not rs.EOF
            If CStr(rs.Fields("idPatient").Value) = Trim(idPatient) Then Return rs
            rs.MoveNext()
        Loop
        rs.Close()
        Return Nothing
    End Function

    ''' <summary>
    ''' Date of the patient's newest INS check; Date.MinValue when there is none.
    ''' </summary>
    Public Function getDateVerifINS(ByVal idPatient As String) As Date
        Dim rs As DAO.Recordset = dernierStatutIns(idPatient)
        If rs Is Nothing Then Return Date.MinValue
        Dim dt As Date = Date.MinValue
        If Not IsDBNull(rs.Fields("DateVerif").Value) Then dt = rs.Fields("DateVerif").Value
        rs.Close()
        Return dt
    End Function

    ''' <summary>
    ''' Takes the qualified status off every row of the patient (they become fournie). True when a
    ''' row changed.
    ''' </summary>
    Public Function retirerVerifINS(ByVal idPatient As String) As Boolean
        If dbaseDMP Is Nothing Then Return False
        Dim retire As Boolean = False
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from StatutIns", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do While Not rs.EOF
            If CStr(rs.Fields("idPatient").Value) = Trim(idPatient) AndAlso rs.Fields("StatutIns").Value = Structures_publiques_services.statutIdentite.qualifiee Then
                rs.Edit()
                rs.Fields("StatutIns").Value = Structures_publiques_services.statutIdentite.fournie
                rs.Update()
                retire = True
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        Return retire
    End Function

    ''' <summary>
    ''' Sets the status (and, when given, the proof document type) of the patient's newest INS row.
    ''' </summary>
    Public Function setIdentitePatient(ByVal statut As Structures_publiques_services.statutIdentite, ByVal idPatient As String, Optional ByVal typeDoc As String = Nothing) As Boolean
        Dim rs As DAO.Recordset = dernierStatutIns(idPatient)
        If rs Is Nothing Then Return False
        rs.Edit()
        rs.Fields("StatutIns").Value = statut
        If typeDoc IsNot Nothing Then rs.Fields("TypeValidation").Value = typeDoc
        rs.Update()
        rs.Close()
        ins_individu_courant = Nothing
        Return True
    End Function

    ''' <summary>
    ''' True when the patient's newest INS row is qualified and carries its check date.
    ''' </summary>
    Public Function dateINSValide(ByVal idPatient As String) As Boolean
        Dim rs As DAO.Recordset = dernierStatutIns(idPatient)
        If rs Is Nothing Then Return False
        Dim valide As Boolean = rs.Fields("StatutIns").Value = Structures_publiques_services.statutIdentite.qualifiee And Not IsDBNull(rs.Fields("DateVerif").Value)
        rs.Close()
        Return valide
    End Function

    ''' <summary>
    ''' True when the patient's newest INS row names the identity document that proves it.
    ''' </summary>
    Public Function ajouterJustificatif(ByVal idPatient As String) As Boolean
        Dim rs As DAO.Recordset = dernierStatutIns(idPatient)
        If rs Is Nothing Then Return False
        Dim justifie As Boolean = fonctionsCommunes.videsinull(rs.Fields("TypeValidation")).Length > 0
        rs.Close()
        Return justifie
    End Function

    ''' <summary>
    ''' Ids of the patients that have an INS number.
    ''' </summary>
    Public Function getArrayIdPatient() As ArrayList
        Dim liste As New ArrayList
        If dbaseDMP Is Nothing Then Return liste
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select idPatient, NirIndividu from StatutIns", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do While Not rs.EOF
            If fonctionsCommunes.videsinull(rs.Fields("NirIndividu")).Length > 0 AndAlso Not liste.Contains(CStr(rs.Fields("idPatient").Value)) Then liste.Add(CStr(rs.Fields("idPatient").Value))
            rs.MoveNext()
        Loop
        rs.Close()
        Return liste
    End Function

    ''' <summary>
    ''' Ids of the patients whose INS (number and key) is insC.
    ''' </summary>
    Public Function rechercherInsC(ByVal insC As String) As ArrayList
        Dim liste As New ArrayList
        If dbaseDMP Is Nothing Then Return liste
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select idPatient, NirIndividu, InsC from StatutIns", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do While Not rs.EOF
            If (fonctionsCommunes.videsinull(rs.Fields("NirIndividu")) = insC Or fonctionsCommunes.videsinull(rs.Fields("InsC")) = insC) AndAlso Not liste.Contains(CStr(rs.Fields("idPatient").Value)) Then
                liste.Add(CStr(rs.Fields("idPatient").Value))
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        Return liste
    End Function

    ''' <summary>
    ''' Logs a change of the identity traits of a patient whose INS is known. True when a trait
    ''' differs from the current INS identity, so that the change must be sent.
    ''' </summary>
    Public Function logModificationIdentite(ByVal idPatient As String, ByVal nomPatient As String, ByVal prenomPatient As String, ByVal nomNaissance As String, ByVal dateNaissance As String, ByVal lieuNaissance As String, ByVal sexe As String, ByVal commentaire As String) As Boolean
        If ins_individu_courant Is Nothing OrElse ins_individu_courant.ins_histo Is Nothing OrElse ins_individu_courant.ins_histo.Count = 0 Then Return False
        Dim change As New List(Of String)
        If fonctionsCommunes.videsinothing(ins_individu_courant.nom_naissance) <> nomNaissance Then change.Add("nom de naissance : " & nomNaissance)
        If fonctionsCommunes.videsinothing(ins_individu_courant.prenoms).Split(" "c)(0) <> prenomPatient.Split(" "c)(0) Then change.Add("prénom : " & prenomPatient)
        If IsDate(dateNaissance) AndAlso IsDate(ins_individu_courant.DateNaissance) AndAlso CDate(dateNaissance) <> CDate(ins_individu_courant.DateNaissance) Then change.Add("date de naissance : " & dateNaissance)
        If sexe.Length > 0 AndAlso fonctionsCommunes.videsinothing(ins_individu_courant.sexe) <> sexe Then change.Add("sexe : " & sexe)
        If change.Count = 0 Then Return False
        logModificationDMP(idPatient, "", nomPatient & " " & prenomPatient & " : " & String.Join(", ", change.ToArray) & IIf(commentaire.Length > 0, " (" & commentaire & ")", ""), "", modificationDMP.ModificationIdentite)
        Return True
    End Function

    ''' <summary>
    ''' Adds a row to the DMP log (LogDMP) of the local DMP database.
    ''' </summary>
    Public Sub logModificationDMP(ByVal idPatient As String, ByVal uuid As String, ByVal nomDocument As String, ByVal rpps As String, ByVal typeModification As modificationDMP)
        If dbaseDMP Is Nothing Then Exit Sub
        Try
            Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from LogDMP", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rs.AddNew()
            rs.Fields("date_log").Value = Date.Now
            rs.Fields("idPatient").Value = fonctionsCommunes.videsinothing(idPatient)
            rs.Fields("uuid").Value = fonctionsCommunes.videsinothing(uuid)
            rs.Fields("nomDocument").Value = Left(fonctionsCommunes.videsinothing(nomDocument), 255)
            rs.Fields("rpps").Value = fonctionsCommunes.videsinothing(rpps)
            rs.Fields("typeModification").Value = CInt(typeModification)
            rs.Update()
            rs.Close()
        Catch ex As Exception
            Log("logModificationDMP : " & ex.Message)
        End Try
    End Sub

    '*********************************************
    '* documents locaux (Historique_DMP).
    '*********************************************
    ''' <summary>
    ''' Row of Historique_DMP for a document, or Nothing (the recordset is left open on it).
    ''' </summary>
    Private Function documentBdd(ByVal idTableDocument As String, ByVal idDocumentDansTable As String) As DAO.Recordset
        If dbaseDMP Is Nothing Then Return Nothing
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from Historique_DMP", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do While Not rs.EOF
            If CStr(rs.Fields("id_table").Value) = Trim(idTableDocument) And CStr(rs.Fields("index_dans_table").Value) = Trim(idDocumentDansTable) Then Return rs
            rs.MoveNext()
        Loop
        rs.Close()
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads the DMP state of a local document into etatDmp. A document already sent gives the
    ''' instance it replaces in ancienneInstanceDocument.
    ''' </summary>
    Public Sub verifierDocumentBdd(ByVal idTableDocument As String, ByVal idDocumentDansTable As String)
        etatDmp = etat_dmp.NonPresent
        Dim rs As DAO.Recordset = documentBdd(idTableDocument, idDocumentDansTable)
        If rs Is Nothing Then Exit Sub
        etatDmp = rs.Fields("etat").Value
        If etatDmp <> etat_dmp.NonPresent And etatDmp <> etat_dmp.Supprime Then
            ancienneInstanceDocument = fonctionsCommunes.videsinull(rs.Fields("instance"))
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' True when nothing has been sent yet to the DMP for the current patient.
    ''' </summary>
    Public Function estNouveauPatientDansDMP() As Boolean
        Return getListeDocumentsDMP().Count = 0
    End Function

    ''' <summary>
    ''' Documents of the current patient recorded in the local DMP database.
    ''' </summary>
    Public Function getListeDocumentsDMP() As List(Of stListeDocuments)
        Dim liste As New List(Of stListeDocuments)
        If dbaseDMP Is Nothing Then Return liste
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from Historique_DMP order by date_envoi", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do While Not rs.EOF
            If CStr(rs.Fields("idPatient").Value) = CStr(patient) Then
                Dim doc As stListeDocuments
                doc.table = CStr(rs.Fields("id_table").Value)
                doc.ident = CStr(rs.Fields("index_dans_table").Value)
                doc.titre = fonctionsCommunes.videsinull(rs.Fields("titre"))
                liste.Add(doc)
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        Return liste
    End Function

    ''' <summary>
    ''' Description of the local document being sent, built from the DMP parameters.
    ''' </summary>
    Public Function getInfosDocumentLocal() As XDSDocumentBaseService.tDocumentInfos
        Dim document As New XDSDocumentBaseService.tDocumentInfos
        document.oid = BaseService.lps_oid & "." & getDMPParameter("idTableDocument") & "." & getDMPParameter("idDocumentDansTable")
        document.nomDocument = getDMPParameter("titreDocument")
        document.commentaireDocument = getDMPParameter("commentaireDocument")
        Return document
    End Function

    Public Function getLpsInfos(ByVal lps_nom As String) As stLpsInfos
        Dim infos As stLpsInfos
        infos.lps_nom = lps_nom
        infos.lps_oid = BaseService.lps_oid
        infos.lps_version = My.Application.Info.Version.ToString
        Return infos
    End Function

    '*********************************************
    '* envoi de documents.
    '*********************************************
    ''' <summary>
    ''' Prepares the service that sends a document of type typeDoc for the current patient.
    ''' Returns Nothing when the patient has no qualified INS (unless forceSansINS) or on error.
    ''' </summary>
    Public Function initialiserEnvoiDocument(ByVal identifiantDocumentLocal As String, ByVal typeDoc As String, ByVal destinataires As List(Of Tools.CDAReader.annuaireSante),
                                             ByVal connectionSecrete As Boolean, ByVal visiblePatient As Boolean, ByVal visiblePS As Boolean, ByVal cacherRepresentants As Boolean,
                                             ByVal purposeOfUse As VIHF.tPurposeOfUse, ByVal raisonBrisDeGlace As String, ByVal forceSansINS As Boolean) As Alimentation
        If Not forceSansINS AndAlso Not recupererINSC() Then Return Nothing
        Try
            Dim alim As New Alimentation
            fillStandardFields(alim)
            alim.codeTypeDocument = typeDoc
            alim.instanceDocumentId = identifiantDocumentLocal
            Dim visibilite As New List(Of String)
            If Not visiblePatient Or connectionSecrete Then visibilite.Add("INVISIBLE_PATIENT")
            If Not visiblePS Then visibilite.Add("MASQUE_PS")
            If cacherRepresentants Then visibilite.Add("INVISIBLE_REPRESENTANTS_LEGAUX")
            alim.visibiliteDocument = visibilite.ToArray
            If purposeOfUse = VIHF.tPurposeOfUse.BrizDeGlace Then
                alim.purposeOfUseDMP = purposeOfUse
                alim.modeAccesRaison = raisonBrisDeGlace
            ElseIf purposeOfUse <> VIHF.tPurposeOfUse.NON_DEFINI Then
                alim.purposeOfUseDMP = purposeOfUse
            End If
            Return alim
        Catch ex As Exception
            If afficherMessagesDMP Then MessageBox.Show("Initialisation de l'envoi DMP impossible : " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Queues a CDA document for the DMP: the file goes into cheminFileDMP and the document is
    ''' recorded in Historique_DMP with the state AEnvoyer.
    ''' </summary>
    Public Function mettreEnFileDEnvoiDocumentCDADansDMP(ByVal alim As Alimentation, ByVal document As XmlDocument, ByVal dateDocument As Date) As tErreursDMP
        Dim resultat As New tErreursDMP
        resultat.CodeErreur = "DMPOk"
        Try
            Dim dossier As String = cheminFileDMP
            If dossier.Length = 0 Then dossier = IO.Path.Combine(Application.StartupPath, "FileDMP")
            If Not IO.Directory.Exists(dossier) Then IO.Directory.CreateDirectory(dossier)
            Dim idTable As String = getDMPParameter("idTableDocument")
            Dim idDocument As String = getDMPParameter("idDocumentDansTable")
            Dim fichier As String = IO.Path.Combine(dossier, patient & "_" & idTable & "_" & idDocument & "_" & dateDocument.ToString("yyyyMMddHHmmss") & ".xml")
            document.Save(fichier)
            choixFile(fichier) = Tuple.Create(alim.visibiliteDocument, alim.commentaireDocument)

            If dbaseDMP IsNot Nothing Then
                Dim rs As DAO.Recordset = documentBdd(idTable, idDocument)
                If rs Is Nothing Then
                    rs = dbaseDMP.OpenRecordset("select * from Historique_DMP", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    rs.AddNew()
                    rs.Fields("id_table").Value = Val(idTable)
                    rs.Fields("index_dans_table").Value = Val(idDocument)
                    rs.Fields("version").Value = 1
                Else
                    rs.Edit()
                    rs.Fields("version").Value = rs.Fields("version").Value + 1
                End If
                rs.Fields("idPatient").Value = patient
                rs.Fields("titre").Value = Left(fonctionsCommunes.videsinothing(alim.titreDocument), 255)
                rs.Fields("typeDocument").Value = fonctionsCommunes.videsinothing(alim.codeTypeDocument)
                rs.Fields("instance").Value = fonctionsCommunes.videsinothing(alim.instanceDocumentId)
                rs.Fields("oid").Value = BaseService.lps_oid & "." & idTable & "." & idDocument
                rs.Fields("fichier").Value = fichier
                rs.Fields("date_envoi").Value = dateDocument
                rs.Fields("etat").Value = etat_dmp.AEnvoyer
                rs.Update()
                rs.Close()
            End If
            logModificationDMP(CStr(patient), "", alim.titreDocument, "", modificationDMP.Envoi)
        Catch ex As Exception
            resultat.CodeErreur = "DMPSystemError"
            resultat.LibelleErreur = ex.Message
        End Try
        If resultat.CodeErreur = "DMPOk" Then resultat = lancerEnvoiFileDMP()
        Return resultat
    End Function

    Private WithEvents minuteurEnvoi As Timer = Nothing
    ' The visibility and the comment chosen for each queued file, which its send takes.
    Private ReadOnly choixFile As New Dictionary(Of String, Tuple(Of String(), String))

    ''' <summary>
    ''' After a document is queued: with [DMP] envoiAutoDMP = 1 the queue is sent in the background [DMP]
    ''' delaiEnvoiDMP minutes later (the document can still be replaced meanwhile); otherwise it is sent at once
    ''' and the outcome returned.
    ''' </summary>
    Private Function lancerEnvoiFileDMP() As tErreursDMP
        If getDMPParameter("envoiAutoDMP") <> "1" Then Return envoyerFileDMP()
        If minuteurEnvoi Is Nothing Then minuteurEnvoi = New Timer
        minuteurEnvoi.Interval = Math.Max(1, CInt(Val(getDMPParameter("delaiEnvoiDMP")) * 60000))
        minuteurEnvoi.Start()
        Dim resultat As New tErreursDMP
        resultat.CodeErreur = "DMPOk"
        Return resultat
    End Function

    Private Sub minuteurEnvoi_Tick(sender As Object, e As EventArgs) Handles minuteurEnvoi.Tick
        minuteurEnvoi.Stop()
        Dim resultat As tErreursDMP = envoyerFileDMP()
        If resultat.CodeErreur <> "DMPOk" And afficherMessagesDMP Then MessageBox.Show("Erreur d'envoi vers le DMP : " & resultat.LibelleErreur)
    End Sub

    ''' <summary>
    ''' Sends the queued documents (Historique_DMP rows in the state AEnvoyer) to the DMP, each CDA of the queue
    ''' folder as one submission. A row goes to Accessible when the DMP takes it, to Erreur otherwise; each send
    ''' is logged in LogDMP, with the DMP's message when it refuses. Returns the first refusal, or DMPOk.
    ''' </summary>
    Public Function envoyerFileDMP() As tErreursDMP
        Dim resultat As New tErreursDMP
        resultat.CodeErreur = "DMPOk"
        If dbaseDMP Is Nothing Then Return resultat
        Dim file As New List(Of Object())
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from Historique_DMP", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do While Not rs.EOF
            If rs.Fields("etat").Value = etat_dmp.AEnvoyer Then
                file.Add(New Object() {CInt(rs.Fields("idPatient").Value), CStr(rs.Fields("id_table").Value), CStr(rs.Fields("index_dans_table").Value),
                         fonctionsCommunes.videsinull(rs.Fields("titre")), fonctionsCommunes.videsinull(rs.Fields("typeDocument")), fonctionsCommunes.videsinull(rs.Fields("fichier"))})
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        ' The sender takes the current patient and document for its sends: they are given back after.
        Dim patientCourant As Integer = patient, insCourant As Structures_publiques_services.INDIVIDU_INS = ins_individu_courant
        Dim nirCourant As String = nirPatient, oidCourant As String = oidNirPatient, nomCourant As String = nom, prenomCourant As String = prenom
        Dim parametresCourants As New Dictionary(Of String, String)(parametres, StringComparer.OrdinalIgnoreCase)
        Dim ancienneCourante As String = ancienneInstanceDocument, messagesCourants As Boolean = afficherMessagesDMP
        Try
            afficherMessagesDMP = False
            For Each doc As Object() In file
                Dim r As tErreursDMP = envoyerDocumentFile(doc(0), doc(1), doc(2), doc(3), doc(4), doc(5))
                rs = documentBdd(doc(1), doc(2))
                If rs IsNot Nothing Then
                    rs.Edit()
                    rs.Fields("etat").Value = IIf(r.CodeErreur = "DMPOk", etat_dmp.Accessible, etat_dmp.Erreur)
                    rs.Update()
                    rs.Close()
                End If
                If r.CodeErreur <> "DMPOk" And resultat.CodeErreur = "DMPOk" Then resultat = r
            Next
        Finally
            patient = patientCourant
            ins_individu_courant = insCourant
            nirPatient = nirCourant
            oidNirPatient = oidCourant
            nom = nomCourant
            prenom = prenomCourant
            parametres = parametresCourants
            ancienneInstanceDocument = ancienneCourante
            afficherMessagesDMP = messagesCourants
        End Try
        Return resultat
    End Function

    ''' <summary>
    ''' Sends one queued CDA for its patient. Its instance, the instance it replaces (relatedDocument RPLC) and the
    ''' type of the file it holds are read from the CDA; the entry it replaces is found in the patient's record.
    ''' </summary>
    Private Function envoyerDocumentFile(ByVal idPatient As Integer, ByVal idTable As String, ByVal idDocument As String, ByVal titre As String, ByVal typeDocument As String, ByVal fichier As String) As tErreursDMP
        Dim resultat As New tErreursDMP
        resultat.CodeErreur = "DMPSystemError"
        Dim alim As Alimentation = Nothing
        Try
            Dim cda As New XmlDocument
            cda.Load(fichier)
            Dim ns As New XmlNamespaceManager(cda.NameTable)
            ns.AddNamespace("h", "urn:hl7-org:v3")
            ' The CDA's id extension is its instance followed by ".1".
            Dim instance As String = cda.SelectSingleNode("/h:ClinicalDocument/h:id/@extension", ns).Value
            instance = Left(instance, instance.Length - 2)
            Dim ancienne As XmlNode = cda.SelectSingleNode("/h:ClinicalDocument/h:relatedDocument[@typeCode='RPLC']/h:parentDocument/h:id/@extension", ns)
            Dim typeMedia As XmlNode = cda.SelectSingleNode("//h:nonXMLBody/h:text/@mediaType", ns)
            patient = idPatient
            ins_individu_courant = Nothing
            setDMPParameter("document", fichier)
            setDMPParameter("idTableDocument", idTable)
            setDMPParameter("idDocumentDansTable", idDocument)
            setDMPParameter("titreDocument", titre)
            Dim choix As Tuple(Of String(), String) = Nothing
            choixFile.TryGetValue(fichier, choix)
            setDMPParameter("commentaireDocument", If(choix Is Nothing, "", choix.Item2))
            ancienneInstanceDocument = If(ancienne Is Nothing, "", ancienne.Value)
            alim = initialiserEnvoiDocument(instance, typeDocument, Nothing, getDMPParameter("connectionSecreteParDefaut") = "1", True, True, False, VIHF.tPurposeOfUse.NON_DEFINI, "", False)
            If alim IsNot Nothing AndAlso choix IsNot Nothing Then alim.visibiliteDocument = choix.Item1
            If alim Is Nothing Then
                resultat.LibelleErreur = "Le patient n'a pas d'INS qualifiée"
            Else
                ' The format of the file the CDA holds; a CDA without one is the structured summary (VSM).
                alim.xdsTypeDocumentForce = If(typeMedia Is Nothing, "urn:asip:ci-sis:vsm:2012", XDSDocumentBaseService.getXDSTypeFromExtension(XDSDocumentBaseService.getExtensionFromType(typeMedia.Value)))
                resultat = alim.initialiserService(getInfosDocumentLocal())
                If resultat.CodeErreur = "DMPOk" And alim.ancienneInstanceDocumentId.Length > 0 Then
                    ' The entry replaced (RPLC) when it is on the DMP; else the document goes as a new one.
                    If Not trouverDocumentDMP(alim.ancienneInstanceDocumentId, alim.infosDocument) Then alim.ancienneInstanceDocumentId = ""
                End If
                If resultat.CodeErreur = "DMPOk" Then resultat = alim.envoyerDocument(IO.File.ReadAllBytes(fichier))
            End If
        Catch ex As Exception
            resultat.CodeErreur = "DMPSystemError"
            resultat.LibelleErreur = ex.Message & If(ex.InnerException Is Nothing, "", " : " & ex.InnerException.Message)
        End Try
        logModificationDMP(CStr(idPatient), If(alim Is Nothing, "", alim.documentCDA_OID), titre & If(resultat.CodeErreur = "DMPOk", "", " : " & resultat.LibelleErreur),
                           If(alim Is Nothing, "", alim.type_Id_National & alim.id_National), modificationDMP.Envoi)
        Return resultat
    End Function

    '*********************************************
    '* consultation du DMP.
    '*********************************************
    ''' <summary>
    ''' The current patient's DMP entry (approved or archived) of the local document sent with this instance,
    ''' found by its unique id; False when the DMP has no such entry.
    ''' </summary>
    Public Function trouverDocumentDMP(ByVal instance As String, ByRef document As XDSDocumentBaseService.tDocumentInfos) As Boolean
        Dim uniqueId As String = BaseService.lps_oid & "." & New XDSDocumentBaseService().documentOid & "." & instance & ".1"
        For Each d As XDSDocumentBaseService.tDocumentInfos In getListeDocumentsDmpPatient(XDSDocumentBaseService.eTypeRequeteRechercheAttribut.SansFiltre, "",
                New List(Of String) From {XDSDocumentBaseService.statutApprouve, XDSDocumentBaseService.statutArchive}, Nothing, "", "", "", DocumentRegistry_Service2.ResponseOptionTypeReturnType.LeafClass)
            If d.externalId = uniqueId Then
                document = d
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Documents of the current patient found in the DMP; an empty list when the search fails.
    ''' </summary>
    Public Function getListeDocumentsDmpPatient(ByVal typeRequete As XDSDocumentBaseService.eTypeRequeteRechercheAttribut, ByVal codeTypeDoc As String,
                                                ByVal listeStatut As List(Of String), ByVal listeVisibilite As List(Of String), ByVal uuid As String,
                                                ByVal dateDebut As String, ByVal dateFin As String,
                                                ByVal typeRetour As DocumentRegistry_Service2.ResponseOptionTypeReturnType) As List(Of XDSDocumentBaseService.tDocumentInfos)
        Try
            Dim service As New XDSDocumentBaseService
            fillStandardFields(service)
            Dim liste As List(Of XDSDocumentBaseService.tDocumentInfos) = service.getListeDocuments(typeRequete, codeTypeDoc, listeStatut, listeVisibilite, uuid, dateDebut, dateFin, typeRetour)
            If liste IsNot Nothing Then Return liste
        Catch ex As Exception
            If afficherMessagesDMP Then MessageBox.Show("Recherche dans le DMP impossible : " & ex.Message)
        End Try
        Return New List(Of XDSDocumentBaseService.tDocumentInfos)
    End Function

    ''' <summary>
    ''' Content of a DMP document; Nothing when it cannot be retrieved.
    ''' </summary>
    Public Function getDocumentDmpPatient(ByVal externalId As String, ByVal repositoryId As String) As Byte()
        Try
            Dim service As New XDSDocumentBaseService
            fillStandardFields(service)
            Return service.getDocument(externalId, repositoryId)
        Catch ex As Exception
            If afficherMessagesDMP Then MessageBox.Show("Récupération du document DMP impossible : " & ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Changes the status of a DMP document (archive, unarchive, mask, delete...) and logs it.
    ''' </summary>
    Public Function majStatutDocumentDmp(ByVal document As XDSDocumentBaseService.tDocumentInfos, ByVal changement As XDSDocumentBaseService.eChangeAttribut) As tErreursDMP
        Dim resultat As New tErreursDMP
        Try
            Dim service As New XDSDocumentBaseService
            fillStandardFields(service)
            service.infosDocument = document
            resultat = service.changerStatutDocument(changement)
            If resultat.CodeErreur = "DMPOk" Then logModificationDMP(CStr(patient), document.uuid, document.nomDocument, "", modificationDMP.MiseAJourStatut)
        Catch ex As Exception
            resultat.CodeErreur = "DMPSystemError"
            resultat.LibelleErreur = ex.Message
        End Try
        Return resultat
    End Function

End Module
