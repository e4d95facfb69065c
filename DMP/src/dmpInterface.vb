Option Compare Text

Imports System.ComponentModel
Imports System.Threading
Imports DMPLibrary
Imports DMPLibrary.ServicesDMP
Imports Teleservices
Imports Teleservices.structures_publiques_dmp

''' <summary>
''' Entry points of the DMP link called by the program: start, patient selection, DMP status of
''' the patient, sending, local document states and MSSanté receipts.
''' </summary>
Public Module dmpInterface

    Public Delegate Sub setStatutPatientMethode()

    ''' <summary>
    ''' DMP status of the selected patient, filled by rechercheStatutDMPThreadDMP.
    ''' </summary>
    Public statutDMP As tInfosDMP
    ''' <summary>
    ''' Called when the status has been read, on the thread of methodeSetStatutPatientSynchronizingObject
    ''' when it is set.
    ''' </summary>
    Public methodeSetStatutPatient As setStatutPatientMethode = Nothing
    Public methodeSetStatutPatientSynchronizingObject As ISynchronizeInvoke = Nothing
    Public rechercheStatutThread As Thread = Nothing

    ''' <summary>
    ''' Reads the [DMP] settings of the ini file, keeps the program's database and opens the local
    ''' DMP database (cheminBaseDMP, or the [DMP] base setting when empty).
    ''' </summary>
    Public Sub InitialiserDMP(ByVal fichierIni As String, ByVal modeAutonome As Boolean, ByVal baseProgramme As DAO.Database, ByVal cheminBaseDMP As String)
        If Not String.IsNullOrEmpty(fichierIni) Then structures_publiques_generales.Filenameini = fichierIni
        If baseProgramme IsNot Nothing Then mydb1 = baseProgramme
        hr_max_mois = DeclareCS32.GetPrivateProfileInt(appnameiniDMP, "hr_max_mois", 24, structures_publiques_generales.Filenameini)
        BaseService.debugMode = DeclareCS32.GetPrivateProfileInt(appnameiniDMP, "debug", 0, structures_publiques_generales.Filenameini) = 1
        If dbaseDMP Is Nothing Or cheminBaseDMP.Length > 0 Then ouvrirBaseDMP(cheminBaseDMP)
        If modeAutonome And structures_publiques_generalesVB.teleservices_lib_dmp Is Nothing Then
            structures_publiques_generalesVB.teleservices_lib_dmp = New interface_teleservices_entree
        End If
    End Sub

    ''' <summary>
    ''' Opens the local DMP database and adds the tables it lacks. An empty path takes [DMP] mdb (the
    ''' key the settings screen writes), by default dmp.mdb in the folder of the program's database.
    ''' </summary>
    Public Sub ouvrirBaseDMP(ByVal chemin As String)
        If chemin.Length = 0 And Not String.IsNullOrEmpty(structures_publiques_generales.Filenameini) Then
            Dim defaut As String = ""
            If mydb1 IsNot Nothing Then defaut = IO.Path.Combine(IO.Path.GetDirectoryName(mydb1.Name.Replace("\", "/")), "dmp.mdb")
            Dim retour As String = Space(255)
            Dim n As Integer = DeclareCS32.GetPrivateProfileString(appnameiniDMP, "mdb", defaut, retour, 250, structures_publiques_generales.Filenameini)
            chemin = Left(retour, n)
        End If
        If chemin.Length = 0 Then chemin = IO.Path.Combine(My.Application.Info.DirectoryPath, "capsdicom.mdb")
        Try
            dbaseDMP = UpgradeSupport.DAODBEngine_definst.OpenDatabase(chemin, False, False)
            dbaseDMPPath = chemin
            creerTablesBaseDMP()
        Catch ex As Exception
            dbaseDMP = Nothing
            If afficherMessagesDMP Then MessageBox.Show("Ouverture de la base DMP impossible : " & chemin & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a table to the local DMP database when it lacks it. champs holds, for each field, its
    ''' name and its type (with the size of text fields after the type); a dbLong field named N°
    ''' is the table's counter.
    ''' </summary>
    Private Sub creerTable(ByVal nomTable As String, ByVal ParamArray champs() As Object)
        Try
            dbaseDMP.OpenRecordset("select * from " & nomTable, DAO.RecordsetTypeEnum.dbOpenSnapshot).Close()
            Exit Sub
        Catch ex As Exception
        End Try
        Dim td As DAO.TableDef = dbaseDMP.CreateTableDef(nomTable)
        Dim i As Integer = 0
        Do While i < champs.Length
            Dim f As DAO.Field
            If champs(i + 1) = DAO.DataTypeEnum.dbText Then
                f = td.CreateField(champs(i), champs(i + 1), champs(i + 2))
                i += 3
            Else
                f = td.CreateField(champs(i), champs(i + 1))
                If champs(i) = "N°" Then f.Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
                i += 2
            End If
            td.Fields.Append(f)
        Loop
        dbaseDMP.TableDefs.Append(td)
    End Sub

    Private Sub creerTablesBaseDMP()
        creerTable("StatutIns", "N°", DAO.DataTypeEnum.dbLong, "idPatient", DAO.DataTypeEnum.dbLong, "OID", DAO.DataTypeEnum.dbText, 64, "InsC", DAO.DataTypeEnum.dbText, 64,
                   "Nom", DAO.DataTypeEnum.dbText, 255, "Prenoms", DAO.DataTypeEnum.dbText, 255, "LieuNaissance", DAO.DataTypeEnum.dbText, 64, "DateVerif", DAO.DataTypeEnum.dbDate,
                   "Sexe", DAO.DataTypeEnum.dbText, 8, "NirIndividu", DAO.DataTypeEnum.dbText, 64, "TypeValidation", DAO.DataTypeEnum.dbText, 64, "StatutIns", DAO.DataTypeEnum.dbLong,
                   "ErreurINS", DAO.DataTypeEnum.dbText, 255)
        creerTable("Historique_MsSante", "N°", DAO.DataTypeEnum.dbLong, "id_table", DAO.DataTypeEnum.dbLong, "index_dans_table", DAO.DataTypeEnum.dbLong, "date_envoi", DAO.DataTypeEnum.dbDate,
                   "destinataire", DAO.DataTypeEnum.dbText, 255, "insQualifie", DAO.DataTypeEnum.dbBoolean, "objet", DAO.DataTypeEnum.dbText, 255, "etat", DAO.DataTypeEnum.dbLong,
                   "version", DAO.DataTypeEnum.dbLong)
        creerTable("Historique_DMP", "N°", DAO.DataTypeEnum.dbLong, "id_table", DAO.DataTypeEnum.dbLong, "index_dans_table", DAO.DataTypeEnum.dbLong, "idPatient", DAO.DataTypeEnum.dbLong,
                   "titre", DAO.DataTypeEnum.dbText, 255, "typeDocument", DAO.DataTypeEnum.dbText, 64, "instance", DAO.DataTypeEnum.dbText, 64, "oid", DAO.DataTypeEnum.dbText, 255,
                   "fichier", DAO.DataTypeEnum.dbText, 255, "date_envoi", DAO.DataTypeEnum.dbDate, "etat", DAO.DataTypeEnum.dbLong, "version", DAO.DataTypeEnum.dbLong)
        creerTable("LogDMP", "N°", DAO.DataTypeEnum.dbLong, "date_log", DAO.DataTypeEnum.dbDate, "idPatient", DAO.DataTypeEnum.dbText, 32, "uuid", DAO.DataTypeEnum.dbText, 128,
                   "nomDocument", DAO.DataTypeEnum.dbText, 255, "rpps", DAO.DataTypeEnum.dbText, 32, "typeModification", DAO.DataTypeEnum.dbLong)
    End Sub

    ''' <summary>
    ''' Makes idPatient the DMP's current patient: identity from the program's base, INS from the
    ''' local DMP database. With rechercheStatut, the DMP status is then read in the background.
    ''' False when the patient has no qualified INS.
    ''' </summary>
    Public Function selectionnerPatientDMP(ByVal idPatient As String, ByVal rechercheStatut As Boolean) As Boolean
        ' Another patient's status (or none read) is not his: his DMP is not open until it is read.
        If patient <> CInt(Val(idPatient)) Then statutDMP = New tInfosDMP With {.statutDMP = tStatutDMP.dmpNonCree, .statutAutorisation = tStatutAutorisation.non_existe}
        patient = CInt(Val(idPatient))
        ins_individu_courant = Nothing
        If structures_publiques_generalesVB.teleservices_librairie IsNot Nothing Then
            Dim infos = structures_publiques_generalesVB.teleservices_librairie.getInfosPatientBaseIdent(patient)
            If infos IsNot Nothing Then
                nom = infos.nom
                prenom = infos.prenom
            End If
        End If
        nirPatient = ""
        oidNirPatient = ""
        If Not recupererINSC() Then Return False
        If rechercheStatut Then
            rechercheStatutThread = New Thread(AddressOf rechercheStatutDMPThreadDMP)
            rechercheStatutThread.IsBackground = True
            rechercheStatutThread.Start()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reads the DMP status of the current patient into statutDMP, then calls
    ''' methodeSetStatutPatient.
    ''' </summary>
    Public Sub rechercheStatutDMPThreadDMP()
        Try
            Dim service As New CreationPatient
            fillStandardFields(service)
            statutDMP = service.getInfosPatient(service.useCPS)
            If statutDMP.erreur.CodeErreur <> "DMPOk" Then
                Log("statut DMP : " & statutDMP.erreur.LibelleErreur)
            Else
                ' The trace of the records read (Autorisations DMP, Liste des dossiers accédés).
                Dim dossier As String = IO.Path.Combine(If(structures_publiques_generalesVB.teleservices_dossier_patient Is Nothing, My.Application.Info.DirectoryPath,
                                                          structures_publiques_generalesVB.teleservices_dossier_patient.getBasePatientSoftwareDirectory()), "TLSI")
                IO.Directory.CreateDirectory(dossier)
                IO.File.AppendAllText(IO.Path.Combine(dossier, "FisiDMP_Autorisation.log"), Date.Now.ToString("dd/MM/yyyy HH:mm:ss") & " ; " & nirPatient & " ; " & nom & " " & prenom & " ; " &
                                      CreationPatient.getTextFromStatut(statutDMP.statutDMP) & " ; " & CreationPatient.getAutorisationText(statutDMP.statutAutorisation) & vbCrLf)
            End If
        Catch ex As Exception
            Log("statut DMP : " & ex.Message)
        End Try
        If methodeSetStatutPatient Is Nothing Then Exit Sub
        Try
            If methodeSetStatutPatientSynchronizingObject IsNot Nothing AndAlso methodeSetStatutPatientSynchronizingObject.InvokeRequired Then
                methodeSetStatutPatientSynchronizingObject.BeginInvoke(methodeSetStatutPatient, Nothing)
            Else
                methodeSetStatutPatient()
            End If
        Catch ex As Exception
            Log("statut DMP : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the DMP's web access for professionals, on the current patient when it has an INS.
    ''' </summary>
    Public Sub accesDirectWebPs()
        Dim frm As New AccesDirect
        frm.nirLoc = fonctionsCommunes.videsinothing(nirPatient)
        frm.okNir = frm.nirLoc.Length > 0
        frm.Show()
    End Sub

    Public Sub envoyerDocumentDMP(ByVal titreDocument As String, ByVal documentPath As String, ByVal idTableDocument As String, ByVal idDocumentDansTable As String, ByVal typeDocument As String)
        envoyerDocumentDMP_Interne(titreDocument, documentPath, idTableDocument, idDocumentDansTable, mode_bris_de_glace, "", typeDocument)
    End Sub

    ''' <summary>
    ''' Changes the DMP status of a local document sent to the DMP (frmMajStatutDocument).
    ''' </summary>
    Public Sub modifierStatutDocumentDMP(ByVal documentPath As String, ByVal idTableDocument As String, ByVal idDocumentDansTable As String)
        majStatutDocumentDmp_Interne(documentPath, idTableDocument, idDocumentDansTable, mode_bris_de_glace, raisonBrisDeGlace)
    End Sub

    ''' <summary>
    ''' The metadata of the DMP entry of a local document sent to the DMP, as lines of text; "" when the document
    ''' is not on the DMP.
    ''' </summary>
    Public Function getMetadonneesDocumentDmp(ByVal idTableDocument As String, ByVal idDocumentDansTable As String) As String
        If getEtatDocumentDmp(idTableDocument, idDocumentDansTable) = etat_dmp.NonPresent Then Return ""
        Dim instancePrecedente As String = ancienneInstanceDocument
        verifierDocumentBdd(idTableDocument, idDocumentDansTable)
        Dim instance As String = ancienneInstanceDocument
        ancienneInstanceDocument = instancePrecedente
        Dim document As New XDSDocumentBaseService.tDocumentInfos
        If Not trouverDocumentDMP(instance, document) Then Return ""
        Return "Titre : " & document.nomDocument & vbCrLf & "Type : " & document.codeTypeDeDocument & vbCrLf & "Classe : " & document.classeDeDocument & vbCrLf &
            "Statut : " & XDSDocumentBaseService.getLibelleStatut(document.status) & vbCrLf & "Date : " & document.dateCreation.ToLocalTime & vbCrLf &
            "Auteur : " & fonctionsCommunes.videsinothing(document.auteur).Split("^"c)(0) & vbCrLf & "Visibilité : " & fonctionsCommunes.videsinothing(document.visibilite) & vbCrLf &
            "Identifiant : " & document.externalId & vbCrLf & "Entrée : " & document.uuid & vbCrLf & "Empreinte : " & document.hash & " (" & document.size & " octets)"
    End Function

    Public Function getCDAFile(ByVal ressource As Byte()) As Tools.CDAReader.CDAFile
        If ressource Is Nothing Then Return Nothing
        Using flux As New IO.MemoryStream(ressource)
            Return Tools.CDAReader.getBinaryFileFromCDA(flux)
        End Using
    End Function

    ''' <summary>
    ''' DMP state of a local document (NonPresent when it was never sent).
    ''' </summary>
    Public Function getEtatDocumentDmp(ByVal idTableDocument As String, ByVal idDocumentDansTable As String) As etat_dmp
        Dim etatPrecedent As etat_dmp = etatDmp
        Dim instancePrecedente As String = ancienneInstanceDocument
        verifierDocumentBdd(idTableDocument, idDocumentDansTable)
        Dim etat As etat_dmp = etatDmp
        etatDmp = etatPrecedent
        ancienneInstanceDocument = instancePrecedente
        Return etat
    End Function

    ''' <summary>
    ''' Last MSSanté send of a document: its date and how many times it was sent (0: never).
    ''' </summary>
    Public Function getInfosDocumentMssante(ByVal idTableDocument As String, ByVal idDocumentDansTable As String) As infosDocumentMssante
        Dim infos As New infosDocumentMssante
        If dbaseDMP Is Nothing Then Return infos
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from Historique_MsSante", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do While Not rs.EOF
            If CStr(rs.Fields("id_table").Value) = Trim(idTableDocument) And CStr(rs.Fields("index_dans_table").Value) = Trim(idDocumentDansTable) Then
                If rs.Fields("version").Value > infos.version Then
                    infos.version = rs.Fields("version").Value
                    infos.dateDocument = rs.Fields("date_envoi").Value
                End If
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        Return infos
    End Function

    ''' <summary>
    ''' Reads the receipts found in a reception folder: a receipt that names the subject of a sent
    ''' MSSanté message marks it received, or refused when it says so.
    ''' </summary>
    Public Sub gereAccuseDeReception(ByVal repertoire As String)
        If dbaseDMP Is Nothing OrElse Not IO.Directory.Exists(repertoire) Then Exit Sub
        For Each fichier As String In IO.Directory.GetFiles(repertoire)
            Dim contenu As String
            Try
                contenu = IO.File.ReadAllText(fichier)
            Catch ex As Exception
                Continue For
            End Try
            If contenu.IndexOf("accusé de réception", StringComparison.OrdinalIgnoreCase) < 0 And contenu.IndexOf("disposition-notification", StringComparison.OrdinalIgnoreCase) < 0 Then Continue For
            Dim refuse As Boolean = contenu.IndexOf("refus", StringComparison.OrdinalIgnoreCase) >= 0 Or contenu.IndexOf("failed", StringComparison.OrdinalIgnoreCase) >= 0
            Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from Historique_MsSante", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Do While Not rs.EOF
                Dim objet As String = fonctionsCommunes.videsinull(rs.Fields("objet"))
                If rs.Fields("etat").Value = etatMsSante.ME_ENVOYE AndAlso objet.Length > 0 AndAlso contenu.IndexOf(objet, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    rs.Edit()
                    rs.Fields("etat").Value = IIf(refuse, etatMsSante.ME_REFUSE, etatMsSante.ME_RECU)
                    rs.Update()
                End If
                rs.MoveNext()
            Loop
            rs.Close()
        Next
    End Sub

End Module
