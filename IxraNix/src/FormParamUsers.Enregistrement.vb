' Saves, creates and deletes users of the utilisateurs table from this settings form, and drives
' the option controls that decide how a new user is built. Editing rewrites the focused row's
' fields. Creating adds a row and records its identifier in sécurit. It then builds a numbered
' folder under user with modele, toolbar and bd subfolders, copies models, toolbar, compta base
' and ini files into it, and rewrites the copied ini and compta sheet to point at the new folder.
' The combo handler sets the Option_mod and Option_comp buttons and Text_ini that save_user later
' reads, and the CPS button's Tag tells save_user to show a reminder. Deletion removes the user's
' folder, then its row.
Option Strict Off
Option Explicit On
Imports DAO
Imports VB = Microsoft.VisualBasic
Partial Friend Class FormParamUsers
	Inherits System.Windows.Forms.Form
#Region "Code généré par le Concepteur Windows Form "
#End Region 
	
	''' <summary>
	''' A Label_ident of "/" selects creation; any other text edits the user focused in ListView1,
	''' whose second column holds the identifier. Database writes run inside one DAO transaction
	''' that gestion_erreur rolls back, while folders and files already written stay in place.
	''' </summary>
	Public Sub save_user()
		
		Dim result As Integer
		Dim iniuser As String
		Dim repertoire_rac As String
		Dim repertoire_ref As String
		Dim dossier_model As String
		Dim dossier_model_ref As String
		Dim dossier_toolbar As String
		Dim dossier_toolbar_ref As String
		Dim dossier_db As String
		Dim db As String
		Dim dbc_ref As String
		Dim initiale_af As String
		Dim identutils As String
		Dim ident_modele As String
		Dim rs As DAO.Recordset
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		On Error GoTo gestion_erreur
		'Déclaration du workspace comme ‘Transaction’
		Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
		
		If Label_ident.Text <> "/" Then
			If ListView1.Items.Count = 0 Then Exit Sub
			Dim item As Integer
			item = ListView1.FocusedItem.Index
			identutils = ListView1.Items.Item(item).SubItems(1).Text
			' identutils is concatenated without quotes, so the identifier is matched as a number
			' in the query.
			rs = mydb.OpenRecordset("select * from utilisateurs  where identifiant =" & identutils & " order by nomuti ", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			If Not (rs.BOF And rs.EOF) Then
				rs.Edit()
				rs.Fields("nomuti").Value = Text_user.Text
				rs.Fields("noidentnat").Value = Text_ident.Text
				rs.Fields("nom").Value = Text_nom.Text
				rs.Fields("prenom").Value = Text_prenom.Text
				rs.Fields("Ini").Value = Text_ini.Text
				rs.Fields("droits").Value = save_treeview_droit()
				' Only the last 12 characters of the RPPS box are stored; a 14-character entry
				' loses its first two.
				rs.Fields("rpps").Value = Microsoft.VisualBasic.Right(Text_RPPS.Text, 12)
				rs.Fields("am").Value = Text_AM.Text
				rs.Fields("specialite").Value = Text_spe.Text
				
				rs.Update()
			End If
			
			' In the edit branch the trimmed RPPS goes into the ini named in Text_ini.
			result = WritePrivateProfileString("licence", "RPPS", Trim(Text_RPPS.Text), Text_ini.Text)
			
			' Save_Ini_User runs only when the edited user is the one held in G_IdentUser.
			If G_IdentUser = identutils Then
				Save_Ini_User()
			End If
		Else
			rs = mydb.OpenRecordset("select * from utilisateurs", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			rs.AddNew()
			rs.Fields("nomuti").Value = Text_user.Text
			rs.Fields("noidentnat").Value = Text_ident.Text
			rs.Fields("nom").Value = Text_nom.Text
			rs.Fields("prenom").Value = Text_prenom.Text
			' A new row starts with a fixed mdp; it is replaced further down when a password can
			' be taken from the model user or the source ini.
			rs.Fields("mdp").Value = "4(*!"
			rs.Fields("droits").Value = save_treeview_droit()
			rs.Fields("rpps").Value = Microsoft.VisualBasic.Right(Text_RPPS.Text, 12)
			rs.Fields("am").Value = Text_AM.Text
			rs.Fields("specialite").Value = Text_spe.Text
			' Without G_SQL the key is read from the pending record between AddNew and Update;
			' with G_SQL it is fetched again after Update.
			If G_SQL = False Then identutils = rs.Fields("Identifiant").Value
			rs.Update()
			If G_SQL = True Then
				'on met le nom , nom et prénom dans la recherche car plusieurs enregistremnt peuvent avoir le même nomuti dans cette version
				rs = mydb.OpenRecordset("select * from utilisateurs where nomuti = '" & Replace(Text_user.Text, "'", "''") & "' and noidentnat = '" & _
																			 Replace(Text_ident.Text, "'", "''") & "' and nom = '" & Replace(Text_nom.Text, "'", "''") & "' and prenom = '" & _
																			 Replace(Text_prenom.Text, "'", "''") & "' order by identifiant desc", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
				'on prend le dernie renregistrement fait
				identutils = rs.Fields("Identifiant").Value
			End If
			rs.Close()
			' The sécurit row with identifiant 1 keeps, in Niveau, the last identifier given out.
			rs = mydb.OpenRecordset("select * from sécurit where identifiant =1", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			rs.Edit()
			rs.Fields("Niveau").Value = identutils
			rs.Update()
			' The same three steps are repeated for repertoire_ref below; "user" is appended to
			' the result directly, so it has to end with a separator.
			repertoire_rac = jusquainverse(varpathdb, "\")
			repertoire_rac = VB.Left(repertoire_rac, Len(repertoire_rac) - 1)
			repertoire_rac = jusquainverse(repertoire_rac, "\")
			' A base named relative to the run folder (".\ixranix.mdb") leaves no folder: the user's
			' folder is then written ".\user", as the ini's other relative paths (its toolbar is found so).
			If repertoire_rac = "" Then repertoire_rac = ".\"
			repertoire_rac = repertoire_rac & "user"
			' Folders are made and listed with the platform's separator (under Mono a backslash would
			' stay in the folder's name); files reach them through the Windows paths built here.
			If Dir(repertoire_rac, FileAttribute.Directory) = "" Then MkDir(repertoire_rac.Replace("\"c, IO.Path.DirectorySeparatorChar))
			
			' One-character identifiers are padded to two: 7 gives user\07, while 12 gives
			' user\12.
			If Len(identutils) = 1 Then
				repertoire_rac = repertoire_rac & "\0" & identutils
			Else
				repertoire_rac = repertoire_rac & "\" & identutils
			End If
			If Dir(repertoire_rac, FileAttribute.Directory) = "" Then MkDir(repertoire_rac.Replace("\"c, IO.Path.DirectorySeparatorChar))
			' dossier_model ends with a separator so file names are appended to it directly;
			' dossier_db does not, so "\ixranixc.mdb" is added with one.
			dossier_model = repertoire_rac & "\modele\"
			If Dir(dossier_model, FileAttribute.Directory) = "" Then MkDir(dossier_model.Replace("\"c, IO.Path.DirectorySeparatorChar))
			dossier_toolbar = repertoire_rac & "\toolbar\"
			If Dir(dossier_toolbar, FileAttribute.Directory) = "" Then MkDir(dossier_toolbar.Replace("\"c, IO.Path.DirectorySeparatorChar))
			dossier_db = repertoire_rac & "\bd"
			If Dir(dossier_db, FileAttribute.Directory) = "" Then MkDir(dossier_db.Replace("\"c, IO.Path.DirectorySeparatorChar))
			' The Value of the pair selected in Combo_ini decides below where the new user's
			' password comes from.
			ident_modele = CType(Combo_ini.SelectedItem, Declaration.ValueDescriptionPair).Value
			repertoire_ref = jusquainverse(varpathdb, "\")
			repertoire_ref = VB.Left(repertoire_ref, Len(repertoire_ref) - 1)
			repertoire_ref = jusquainverse(repertoire_ref, "\")
			dbc_ref = repertoire_ref & "ref\bd"
			iniuser = Text_ini.Text
			' Option_mod(0) takes models from ref\modele; otherwise the [path] modele key of the
			' source ini names the folder, with "error" as fallback text.
			If Option_mod.Item(0).Checked = True Then
				dossier_model_ref = repertoire_ref & "ref\modele"
			Else 'copie modèle de la config sauf ini user
				Dim Data As String
				' The buffer holds 255 spaces and 250 is passed as its size; the call returns the
				' length copied and Left keeps just that part.
				Data = Space(255)
				result = GetPrivateProfileString("path", "modele", "error", Data, 250, iniuser)
				dossier_model_ref = VB.Left(Data, result)
			End If
			' Option_comp(0) copies the reference compta base; otherwise the [path] mdbc key of
			' the source ini names it.
			If Option_comp.Item(0).Checked = True Then
				db = dbc_ref & "\ixranixc.mdb"
			Else
				Dim Data As String
				Data = Space(255)
				result = GetPrivateProfileString("path", "mdbc", dbc_ref & "ixranixc.mdb", Data, 250, iniuser)
				db = VB.Left(Data, result)
			End If
			' The toolbar source follows _Option_comp_0, not Option_mod; when it is unchecked,
			' RecupererPath turns the source ini's toolbar ini path into the folder to copy.
			If _Option_comp_0.Checked = True Then
				dossier_toolbar_ref = repertoire_ref & "toolbar"
			Else
				Dim Data As String
				Data = Space(255)
				result = GetPrivateProfileString("toolbar", "inifile", "error", Data, 250, iniuser)
				dossier_toolbar_ref = VB.Left(Data, result)
				dossier_toolbar_ref = RecupererPath(dossier_toolbar_ref)
			End If
			'copy fichier de modèle
			repfilescopy(dossier_model_ref.Replace("\"c, IO.Path.DirectorySeparatorChar), dossier_model)
			'copy toolbar
			CopyDir(dossier_toolbar_ref.Replace("\"c, IO.Path.DirectorySeparatorChar), dossier_toolbar.Replace("\"c, IO.Path.DirectorySeparatorChar))
			Dim dbc_user As String
			dbc_user = dossier_db & "\ixranixc.mdb"
			' The compta base is copied into the user's bd folder even when Check_comp later
			' points the ini at the source base.
			copyfile(db, dbc_user, 1)
			' A name shorter than 12 characters is taken as a bare file in the Windows folder:
			' "fisim32.ini" (11 characters) becomes GetWindowsDir() & "\fisim32.ini".
			If Len(iniuser) < 12 Then iniuser = GetWindowsDir() & "\" & iniuser
			FileCopy(iniuser, repertoire_rac & "\fisim32.ini")
			'on teste si le fichier fiposo existe
			Dim sData As String
			sData = Space(255)
			' The file named under [ordonnance] iniposo is copied beside the new fisim32.ini when
			' found; names under 13 characters are first prefixed with the Windows folder.
			result = GetPrivateProfileString("ordonnance", "iniposo", "fisiposo.ini", sData, 255, iniuser)
			initiale_af = VB.Left(sData, result)
			If Len(initiale_af) < 13 Then
				initiale_af = GetWindowsDir() & "\" & initiale_af
			End If
			If System.IO.File.Exists(initiale_af) = True Then
				FileCopy(initiale_af, repertoire_rac & "\fisiposo.ini")
			Else
				initiale_af = GetWindowsDir() & "\" & initiale_af
				If System.IO.File.Exists(initiale_af) = True Then FileCopy(initiale_af, repertoire_rac & "\fisiposo.ini")
			End If
			' From here the copied fisim32.ini is repointed at the new folder; RPPS is written
			' twice and the second write, holding the last 12 characters, is the one that stays.
			result = WritePrivateProfileString("toolbar", "inifile", repertoire_rac & "\toolbar\toolbar.ini", repertoire_rac & "\fisim32.ini")
			result = WritePrivateProfileString("ordonnance", "iniposo", repertoire_rac & "\fisiposo.ini", repertoire_rac & "\fisim32.ini")
			
			result = WritePrivateProfileString("licence", "RPPS", Trim(Text_RPPS.Text), repertoire_rac & "\fisim32.ini")
			' With Check_mod checked the new user's ini keeps the source models folder instead of
			' its own copy.
			If Check_mod.CheckState Then
				result = WritePrivateProfileString("path", "modele", dossier_model_ref, repertoire_rac & "\fisim32.ini")
			Else
				result = WritePrivateProfileString("path", "modele", dossier_model, repertoire_rac & "\fisim32.ini")
			End If
			result = WritePrivateProfileString("dossier", "consultant", Text_user.Text, repertoire_rac & "\fisim32.ini")
			result = WritePrivateProfileString("licence", "RPPS", Microsoft.VisualBasic.Right(Text_RPPS.Text, 12), repertoire_rac & "\fisim32.ini")
			result = WritePrivateProfileString("licence", "AM", Text_AM.Text, repertoire_rac & "\fisim32.ini")
			result = WritePrivateProfileString("licence", "identdoc", Text_ident.Text, repertoire_rac & "\fisim32.ini")
			result = WritePrivateProfileString("licence", "categorie", "", repertoire_rac & "\fisim32.ini")
			result = WritePrivateProfileString("general", "situation", "0", repertoire_rac & "\fisim32.ini")
			result = WritePrivateProfileString("licence", "specialite", Text_spe.Text, repertoire_rac & "\fisim32.ini")
			result = WritePrivateProfileString("licence", "nom", Text_nom.Text, repertoire_rac & "\fisim32.ini")
			result = WritePrivateProfileString("licence", "prenom", Text_prenom.Text, repertoire_rac & "\fisim32.ini")
			' With Check_comp checked the ini points at the source base in db; otherwise at the
			' copy in bd.
			If Check_comp.CheckState Then
				result = WritePrivateProfileString("path", "mdbc", db, repertoire_rac & "\fisim32.ini")
			Else
				result = WritePrivateProfileString("path", "mdbc", dossier_db & "\ixranixc.mdb", repertoire_rac & "\fisim32.ini")
			End If
			'verifier la feuille de compta
			Dim nomfeuille As String
			Dim sdata1 As String
			sdata1 = Space(255)
			' The compta sheet named in the source ini is looked for among the copied models; its
			' [general] fisim32 key and its image file path are rewritten to the new ini and model
			' folder.
			result = GetPrivateProfileString("comptabilisation", "fichierFS", "f12541.fed", sdata1, 250, iniuser)
			nomfeuille = VB.Left(sdata1, result)
			nomfeuille = dossier_model & GetFileName(nomfeuille)
			result = WritePrivateProfileString("general", "fisim32", repertoire_rac & "\fisim32.ini", nomfeuille)
			sdata1 = Space(255)
			result = GetPrivateProfileString("feuille01.image", "fichier", "fisiposo.ini", sdata1, 255, nomfeuille)
			sdata1 = VB.Left(sdata1, result)
			sdata1 = GetFileName(sdata1)
			result = WritePrivateProfileString("feuille01.image", "fichier", dossier_model & sdata1, nomfeuille)
			Dim temp_pwd As String
			Dim temp_pwd1 As String
			temp_pwd = ""
			temp_pwd1 = ""
			'pas de mdp pour nouvel utilisateur, on recupere le mot de passe de l'utilisateur selectione
			If ident_modele > "0" Then
				rs = mydb.OpenRecordset("select * from utilisateurs  where identifiant =" & ident_modele, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
				If Not (rs.BOF And rs.EOF) Then
					' Only a non-null, non-empty password is taken.
					If Not IsDBNull(rs.Fields("mdp").Value) And rs.Fields("mdp").Value <> "" Then
						temp_pwd1 = rs.Fields("mdp").Value
					End If
				End If
				rs.Close()
			End If
			'si le mot de passe n'a pas ete récupéré on le met dans le fichier de composant
			If ident_modele = "0" Or ident_modele = "-1" Then
				Dim sdata2 As String
				sdata2 = Space(255)
				'on recupére le fichier ini de composant spécifié
				result = GetPrivateProfileString("licence", "mdp", "", sdata2, 255, iniuser)
				'et son mot de passe
				sdata2 = VB.Left(sdata2, result)
				'on fait bien attention que ça n'est pas le nom de la base d'origine
				If MODUL_MP.decodage(sdata2) <> ".mdb" And MODUL_MP.decodage(sdata2) <> "vide" Then
					temp_pwd1 = sdata2
				End If
			End If
			
			' The new row is reopened to store its ini path and, when one was found, the password;
			' an empty temp_pwd1 leaves the fixed initial value.
			rs = mydb.OpenRecordset("select * from utilisateurs  where identifiant =" & identutils & " order by nomuti ", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			If Not (rs.BOF And rs.EOF) Then
				rs.Edit()
				rs.Fields("Ini").Value = repertoire_rac & "\fisim32.ini"
				If temp_pwd1 <> "" Then rs.Fields("mdp").Value = temp_pwd1
				rs.Update()
			End If
			rs.Close()
			'mot de passe
			If identutils = 1 Then Save_Ini_User()
			' bt_cps_Click sets this Tag after a card read that returned a practitioner name.
			If bt_cps.Tag = "read_Ok" Then
				MsgBox("Si vous avez créé le nouvel utilisateur à l'aide de la carte CPS, " & vbLf & vbCr & "la lire également dans les paramètres Praticien:" & vbLf & vbCr & vbLf & vbCr & "  'Paramètres / Configuration Générale / Praticien'" & vbLf & vbCr & "  (Bouton lire la CPS)", MsgBoxStyle.Information, "Information")
			End If
		End If
		' Runs after both branches; repertoire_rac is assigned only in the creation branch.
		result = WritePrivateProfileString("ordonnance", "ActiverListeOrdo", "0", repertoire_rac & "\fisim32.ini")
		
		'Validation de la Transaction
		Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
' This handler is reached on any runtime error after On Error. It cancels the transaction begun
' above, restores the cursor, then shows message 148 with the error number and text in the title.
gestion_erreur: 
		Teleservices.UpgradeSupport.DAODBEngine_definst.Rollback()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		g_MSG_titre = FlashScreen.ChargerRessource(127, Str(Err.Number) & " - " & Err.Description, "", "", "", "")
		g_MSG_titre = FlashScreen.ChargerRessource(127, Str(Err.Number) & " - " & Err.Description, "", "", "", "")
		g_MSG1 = FlashScreen.ChargerRessource(148, "", "", "", "", "")
		MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
		
	End Sub
	
	''' <summary>
	''' Deletes the user focused in ListView1: its ini path is read first, the folder holding that
	''' ini is removed recursively, then the row is deleted in its own transaction. With no matching
	''' row iniuser stays empty and no folder is touched.
	''' </summary>
	Public Sub dell_user()
		
		Dim item As Integer
		Dim identutils As String
		Dim rs As DAO.Recordset
		Dim iniuser As String
		Dim rac_path As String
		
		identutils = ""
		rac_path = ""
		iniuser = ""
		
		
		If ListView1.Items.Count = 0 Then
			Exit Sub
		End If
		
		'si utilisateur, pas autre champs 0 alors
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		If Label_ident.Text <> "/" Then
			item = ListView1.FocusedItem.Index
			identutils = ListView1.Items.Item(item).SubItems(1).Text
			rs = mydb.OpenRecordset("select * from utilisateurs  where identifiant =" & identutils, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
			If Not (rs.BOF And rs.EOF) Then
				iniuser = rs.Fields("Ini").Value
				rac_path = jusquainverse(iniuser, "\")
			End If
			
			' Only ini paths containing "user" have their folder deleted, so an ini kept
			' elsewhere, such as the Windows folder, is left; delete errors are swallowed and the
			' row is still removed.
			If InStr(1, iniuser, "user") <> 0 Then
				Try
					System.IO.Directory.Delete(rac_path.Replace("\"c, IO.Path.DirectorySeparatorChar), True)
				Catch
				End Try
			End If
			
			rs = mydb.OpenRecordset("select * from utilisateurs  where identifiant =" & identutils & " order by nomuti ", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			If Not (rs.BOF And rs.EOF) Then
				Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
				rs.Delete()
				Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
			End If
			rs.Close()
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	
	
	''' <summary>
	''' The caption doubles as state: "&amp;Détails..." means the option frame is hidden, so any
	''' caption change must keep these literals in step.
	''' </summary>
	Private Sub bt_combo_ini_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_combo_ini.Click
		If bt_combo_ini.Text = "&Détails..." Then
			bt_combo_ini.Text = "&Fermer"
			Frame_option.Visible = True
		Else
			bt_combo_ini.Text = "&Détails..."
			Frame_option.Visible = False
			
		End If
	End Sub
	
	''' <summary>
	''' Fills the user fields from the CPS card. TopMost is lowered during the read so windows it
	''' opens can come above this form, then restored.
	''' </summary>
	Private Sub bt_cps_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_cps.Click
		Dim LireIDCPS As structures_publiques_cartevitale.t_CPS
		
		bt_cps.Tag = ""
		
		TopMost = False
		LireIDCPS = LireCPS_IxraNix(False)
		If LireIDCPS.nomPS <> "" Then
			' Text_user is filled only when empty, preferring the company name over the
			' upper-cased practitioner name.
			If Text_user.Text = "" Then
				If LireIDCPS.RAISON_SOCIALE <> "" Then
					Text_user.Text = LireIDCPS.RAISON_SOCIALE
				Else
					Text_user.Text = UCase(LireIDCPS.nomPS)
				End If
			End If
			' The national identifier is the RPPS minus its last two characters, e.g. 11 of 13.
			Text_ident.Text = Mid(LireIDCPS.rpps, 1, LireIDCPS.rpps.Length - 2)
			Text_nom.Text = LireIDCPS.nomPS
			Text_prenom.Text = LireIDCPS.prenomPS
			Text_RPPS.Text = LireIDCPS.rpps
			Text_AM.Text = LireIDCPS.AM
			' The specialty is field 13 of the current situcps entry, read only when that entry
			' has fields.
			If situcps(situec).Fields IsNot Nothing Then Text_spe.Text = situcps(situec).Fields(13)
			bt_cps.Tag = "read_Ok"
		End If
		TopMost = True
		
	End Sub
	
	''' <summary>
	''' Opens the ini named in Text_ini through execution_synchrone, with TopMost lowered so the
	''' opened window is not hidden behind this form.
	''' </summary>
	Private Sub bt_ini_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_ini.Click
		TopMost = False
		Teleservices.fonctionsCommunes.execution_synchrone(Text_ini.Text, "", Nothing)
		TopMost = True
	End Sub
	
	Private Sub btOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btOK.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' The dialog starts from the current Text_ini, which is replaced only when the dialog leaves a
	''' non-empty name in btpar.Tag.
	''' </summary>
	Private Sub btpar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btpar.Click
		MDIForm1.CMDialog1Open.Filter = "*.ini|*.ini|*.*|*.*"
		MDIForm1.CMDialog1Open.FileName = Text_ini.Text
		MDIForm1.CMDialog1Open.ShowDialog()
		btpar.Tag = MDIForm1.CMDialog1Open.FileName
		
		If btpar.Tag <> "" Then
			Text_ini.Text = btpar.Tag
		End If
		
	End Sub
	
	''' <summary>
	''' Checking Check_comp freezes the Option_comp choice; save_user still copies the base that
	''' choice names, then points the ini at that source instead of the copy.
	''' </summary>
	Private Sub Check_comp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_comp.CheckStateChanged
		If Check_comp.CheckState = System.Windows.Forms.CheckState.Checked Then
			Option_comp.Item(0).Enabled = False
			Option_comp.Item(1).Enabled = False
		Else
			Option_comp.Item(0).Enabled = True
			Option_comp.Item(1).Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' Same for Check_mod: models are still copied from the chosen source, but the ini keeps
	''' pointing at the source folder.
	''' </summary>
	Private Sub Check_mod_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_mod.CheckStateChanged
		If Check_mod.CheckState = System.Windows.Forms.CheckState.Checked Then
			Option_mod.Item(0).Enabled = False
			Option_mod.Item(1).Enabled = False
		Else
			Option_mod.Item(0).Enabled = True
			Option_mod.Item(1).Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' droits is never filled, so any text other than "-1" reloads the default rights. index ends
	''' up holding the combo's text, and Case Else puts that text in the query as identifiant, so
	''' other entries must read as a number. Option 0 here means reference files in save_user,
	''' option 1 paths from Text_ini.
	''' </summary>
	Private Sub Combo_ini_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_ini.SelectedIndexChanged
		
		Dim droits As String
		Dim index As String
		Dim rs As DAO.Recordset
		droits = ""
		index = ""
		
		index = Combo_ini.SelectedIndex
		index = Combo_ini.Text
		If Combo_ini.Visible = True Then
			If droits <> "" Then
				load_treeview_droit(droits)
			Else
				If index <> "-1" Then
					load_treeview_droit(Utilisateurs.droits_defaut())
				End If
			End If
			
			' Each selection resets the ini box to read-only, disables browsing and clears both
			' check boxes before the case sets its own values.
			Text_ini.ReadOnly = True
			btpar.Enabled = False
			Check_mod.CheckState = System.Windows.Forms.CheckState.Unchecked
			Check_comp.CheckState = System.Windows.Forms.CheckState.Unchecked
			Select Case index
				Case "Nouvel utilisateur"
					ToolTip1.SetToolTip(Combo_ini, "création avec les modèles et la base compta de référence")
					Text_ini.Text = Filenameini
					' Short names get the Windows folder prefix, as in save_user.
					If Len(Text_ini.Text) < 12 Then Text_ini.Text = GetWindowsDir() & "\" & Text_ini.Text
					Option_mod.Item(0).Checked = True
					Option_comp.Item(0).Checked = True
				Case "Session en cours"
					ToolTip1.SetToolTip(Combo_ini, "création avec copie des modèles et de la base compta de l'utilisateur en cours")
					Text_ini.Text = Filenameini
					If Len(Text_ini.Text) < 12 Then Text_ini.Text = GetWindowsDir() & "\" & Text_ini.Text
					Option_mod.Item(1).Checked = True
					Option_comp.Item(1).Checked = True
				Case "Autre fichier ini ..."
					ToolTip1.SetToolTip(Combo_ini, "création avec copie des modèles et de la base compta du fichier ini indiqué")
					Text_ini.ReadOnly = False
					btpar.Visible = True
					Text_ini.Text = ""
					Option_mod.Item(1).Checked = True
					Option_comp.Item(1).Checked = True
					btpar_Click(btpar, New System.EventArgs())
				Case Else
					ToolTip1.SetToolTip(Combo_ini, "création avec copie des modèles de l'utilisateur sélectionné et copie de la base compta de référence")
					rs = mydb.OpenRecordset("select * from utilisateurs  where identifiant =" & index, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
					If Not (rs.BOF And rs.EOF) Then
						Text_ini.Text = rs.Fields("Ini").Value
					End If
					rs.Close()
					Option_mod.Item(1).Checked = True
					Option_comp.Item(0).Checked = True
			End Select
			' The check boxes are enabled only when ListView1 lists at least one user.
			If ListView1.Items.Count = 0 Then
				Check_mod.Enabled = False
				Check_comp.Enabled = False
			Else
				Check_mod.Enabled = True
				Check_comp.Enabled = True
			End If
			
			pre_remp_ini(index)
		End If
	End Sub
	
	
	''' <summary>
	''' Closing disposes the form, so it cannot be shown again from this instance.
	''' </summary>
	Private Sub FormParamUsers_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		MyBase.Dispose()
	End Sub
End Class
