' Saves the parameter form's link settings into the application's INI file (Filenameini), one
' routine per link type, writing each value through WritePrivateProfileString. saveconfig is the
' entry point and calls the routine that matches g_vtypelien. Some routines also update globals
' such as g_msgbackup, g_fisibackup, vctlcip, g_car_vidal and vseuil, so the running program sees
' the new values without rereading the file. The Ag2035 routine also opens the accounting database
' through ouvrir_les_bases_de_données and checks, edits or adds an IxraNix row in the agfpar
' table. The remaining handlers fill text boxes from file or folder dialogs or from preset values,
' or enable the Apply and Cancel buttons.
Imports DAO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO
Imports System.IO.Ports

Partial Friend Class Formparamfliens
	Inherits System.Windows.Forms.Form

#Region "options de types de liens"
	'~~~> TERMINE
	Public Function savconfBCB() As Boolean

		Dim ok As Integer
		Dim vlib As String
		vlib = ""

		' When the box is unchecked, vlib keeps its initial value, so Lien gets that value and not
		' "0". "0" is written only when the box is checked but bcb.exe is missing from the folder.
		If CheckActiverBCB.checked = True Then

			If Not File.Exists(TextPathBCB.Text & "\bcb.exe") Then

				vlib = "0"
				' The form is sent back while the warning box is shown and brought to the front
				' once it closes.
				Me.SendToBack()
				MsgBox("La BCB n'a pas été trouvé dans le chemin indiqué" & vbCrLf & vbCrLf & "'" & TextPathBCB.Text & "\bcb.exe'" & vbCrLf & vbCrLf & "Le lien ne sera pas activé.", MsgBoxStyle.Critical, "Attention")
				Me.BringToFront()
			Else
				vlib = "1"
			End If
		End If

		ok = WritePrivateProfileString("BCB", "Lien", vlib, Filenameini)
		If Check_Ante_BCB.checked = True Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("option", "AnteStruct", vlib, Filenameini)

		If Check_eprescription.checked = True Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("option", "Eprescription", vlib, Filenameini)

		If Check_epres_DMP.checked = True Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("option", "Epres_DMP", vlib, Filenameini)

		If Check_epres_traces.checked = True Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("option", "Epres_traces", vlib, Filenameini)

		If Check_epres_envoyer.checked = True Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("option", "Epres_envoyer", vlib, Filenameini)

		If Check_ordo_BCB.checked = True Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("ordo_struct", "ordo_struct", vlib, Filenameini)

		vlib = TextPathBCB.Text
		ok = WritePrivateProfileString("BCB", "dossier", vlib, Filenameini)

		' Stores a one-based count: index 0 is written as "1", and no selection (-1) is written as
		' "0".
		vlib = CStr(Combo1.SelectedIndex + 1)
		ok = WritePrivateProfileString("BCB", "MinLettreRecherche", vlib, Filenameini)

		' CStr on the CheckState enum gives its number, so Unchecked, Checked and Indeterminate
		' are written as "0", "1" and "2".
		vlib = CStr(CheckBoitage.CheckState)
		ok = WritePrivateProfileString("BCB", "AfficherBoitage", vlib, Filenameini)

		vlib = CStr(CheckPrixBCB.CheckState)
		ok = WritePrivateProfileString("BCB", "AfficherPrix", vlib, Filenameini)

		vlib = CStr(CheckPrixBCB_U.CheckState)
		ok = WritePrivateProfileString("BCB", "AfficherPrix_U", vlib, Filenameini)

		ok = WritePrivateProfileString("BCB", "SAMIgnores", tbSAM.Text, Filenameini)
		vlib = CStr(CheckSAM.CheckState)
		ok = WritePrivateProfileString("BCB", "AfficherSAM", vlib, Filenameini)

		vlib = CStr(CheckBoxModePrise.CheckState)
		ok = WritePrivateProfileString("BCB", "CocherModePrise", vlib, Filenameini)

		vlib = CStr(CheckBoxMaxPrise.CheckState)
		ok = WritePrivateProfileString("BCB", "CocherMaxPrise", vlib, Filenameini)

		vlib = CStr(CheckBoxCommentaire.CheckState)
		ok = WritePrivateProfileString("BCB", "CocherCommentaire", vlib, Filenameini)

		' The five alert boxes are saved as "1"/"0" flags. A checked box stores "1" under a
		' Desactiver… key.
		If _CheckAlertes_0.Checked Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("BCB", "DesactiverAlertesSurInteractions", vlib, Filenameini)

		If _CheckAlertes_1.Checked Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("BCB", "DesactiverAlertesSurAllergies", vlib, Filenameini)

		If _CheckAlertes_2.Checked Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("BCB", "DesactiverAlertesSurContreIndications", vlib, Filenameini)

		If _CheckAlertes_3.Checked Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("BCB", "DesactiverAlertesSurSurdosage", vlib, Filenameini)

		If _CheckAlertes_4.Checked Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("BCB", "DesactiverAlertesSurIPC", vlib, Filenameini)

		' Str puts a leading space before a non-negative number, which Trim removes. If none of
		' the three radio buttons is checked, affichagelibelle is not written and keeps its
		' previous value.
		If LBLCOMMEBCB.checked Then
			ok = WritePrivateProfileString("BCB", "affichagelibelle", Trim(Str(S_BCB.eoptionlibelle.bcb)), Filenameini)
		ElseIf LBLCOMMEVIDAL.checked Then
			ok = WritePrivateProfileString("BCB", "affichagelibelle", Trim(Str(S_BCB.eoptionlibelle.commevidal)), Filenameini)
		ElseIf LBLPRODUITSEUL.checked Then
			ok = WritePrivateProfileString("BCB", "affichagelibelle", Trim(Str(S_BCB.eoptionlibelle.produitseul)), Filenameini)
		End If

	End Function
	'~~~> TERMINE
	Public Function savconfsave() As Boolean

		Dim ok As Integer
		Dim le_type As String
		le_type = ""

		' g_msgbackup follows the VB convention where True is -1, so the global and the "yes"/"no"
		' INI value agree.
		If Check_save.checked = True Then
			g_msgbackup = -1
			le_type = "yes"
		Else
			g_msgbackup = 0
			le_type = "no"
		End If
		ok = WritePrivateProfileString("Options", "msgbackup", le_type, Filenameini)

		g_fisibackup = text_exesave.Text
		ok = WritePrivateProfileString("path", "fisibackup", g_fisibackup, Filenameini)

		le_type = text_def.Text
		ok = WritePrivateProfileString("fisibackup", "backupbks", le_type, Filenameini)

		le_type = text_dest.Text
		ok = WritePrivateProfileString("fisibackup", "fichierdest", le_type, Filenameini)

		le_type = Label_drive.Text
		ok = WritePrivateProfileString("fisibackup", "unitedest", le_type, Filenameini)

		' compressionZip is written only while Check1 is visible. Otherwise the value already in
		' the INI file stays.
		If Check1.Visible Then
			If Check1.checked = True Then
				le_type = "1"
			Else
				le_type = "0"
			End If
			ok = WritePrivateProfileString("Options", "compressionZip", le_type, Filenameini)
		End If
	End Function
	'~~~> TERMINE
	Public Function savconfsave2() As Boolean

		Dim vlib As String
		Dim ok As Integer
		vlib = ""

		If Check_save2.checked = True Then
			g_msgbackup = -1
			vlib = "yes"
		Else
			g_msgbackup = 0
			vlib = "no"
		End If
		ok = WritePrivateProfileString("Options", "msgbackup", vlib, Filenameini)

		g_fisibackup = text_exesave2.Text
		ok = WritePrivateProfileString("path", "fisibackup", g_fisibackup, Filenameini)

		' The last ten characters of the trimmed path are compared without regard to case. For
		' example "C:\Outils\fisist.exe" gives "FISIST.EXE" and matches. With any other
		' executable, none of the keys below are written.
		If UCase(Strings.Right(Trim(g_fisibackup), 10)) = "FISIST.EXE" Then

			' The uncompressed mode needs the option to be both visible and checked. In every
			' other case the compression keys are written and noncomprbcpy is set to "0".
			If _OptionComp_1.Visible = True And _OptionComp_1.checked = True Then
				ok = WritePrivateProfileString("Options", "noncomprbcpy", "1", Filenameini)
				' A drive letter label "D" and destination "Sauve" are joined into "D:\Sauve".
				vlib = Label_drive2.Text & ":\" & Text_dest2.Text
				ok = WritePrivateProfileString("Options", "backupfile", vlib, Filenameini)

				vlib = Text_def2.Text
				ok = WritePrivateProfileString("Options", "backuplist", vlib, Filenameini)

				vlib = Text_def3.Text
				' Text_def3 can also be filled by BTpathBCB_Click, which appends the chosen folder
				' to a comma-separated list.
				ok = WritePrivateProfileString("Options", "nonsynchro", vlib, Filenameini)

				' Same one-based convention as the BCB combo: index 0 is stored as "1" versions.
				vlib = CStr(Combo_Copies.SelectedIndex + 1)
				ok = WritePrivateProfileString("Options", "noncompnbversion", vlib, Filenameini)

			Else
				ok = WritePrivateProfileString("Options", "noncomprbcpy", "0", Filenameini)

				vlib = Text_def2.Text
				ok = WritePrivateProfileString("Options", "compressionbackuplist", vlib, Filenameini)
				vlib = Label_drive2.Text & ":\" & Text_dest2.Text
				ok = WritePrivateProfileString("Options", "compressionbackupfile", vlib, Filenameini)
			End If

			If Check4.checked = True Then
				vlib = "1"
			Else
				vlib = "0"
			End If
			ok = WritePrivateProfileString("Options", "logbackup", vlib, Filenameini)
		End If

	End Function
	'~~~> TERMINE
	Public Function savconfvidal() As Boolean

		Dim ok As Short
		Dim vlib As String

		If CheckActividal.CheckState = System.Windows.Forms.CheckState.Checked Then
			vlib = "yes"
		Else
			vlib = "no"
		End If

		ok = WritePrivateProfileString("vidal", "lien", vlib, Filenameini)

		' The interaction check mode is stored as "1" for manual and "2" otherwise.
		If Optionmanuvidal.Checked Then
			vlib = "1"
		Else
			vlib = "2"
		End If

		ok = WritePrivateProfileString("vidal", "ctlinter", vlib, Filenameini)

		If Checkvidal1.CheckState = System.Windows.Forms.CheckState.Checked Then
			vctlcip = True
			vlib = "yes"
		Else
			vctlcip = False
			vlib = "no"
		End If
		ok = WritePrivateProfileString("vidal", "ctlcip", vlib, Filenameini)

		If Checkmemovidal.CheckState = System.Windows.Forms.CheckState.Checked Then
			vlib = "yes"
		Else
			vlib = "no"
		End If

		ok = WritePrivateProfileString("vidal", "memofiltre", vlib, Filenameini)

		If Checkcloseafter.CheckState = System.Windows.Forms.CheckState.Checked Then
			vlib = "yes"
		Else
			vlib = "no"
		End If

		ok = WritePrivateProfileString("vidal", "closeafter", vlib, Filenameini)

		vlib = ComboCARvidal.Text
		' Val reads the leading number of the combo text, so "3 car" gives 3 and non-numeric text
		' gives 0. CShort raises an error above 32767.
		g_car_vidal = CShort(Val(vlib))

		ok = WritePrivateProfileString("vidal", "nbrcar", vlib, Filenameini)

		vlib = ComboBox_temps_init.Text
		' Normalizes the text to digits only. For example "30 s" is written as "30".
		vlib = CStr(Val(vlib))
		ok = WritePrivateProfileString("vidal", "temps_init", vlib, Filenameini)

		If CheckBox_init.Checked Then
			vlib = "1"
		Else
			vlib = "0"
		End If
		ok = WritePrivateProfileString("vidal", "StaticMessage", vlib, Filenameini)

		' The stored threshold is the Value of the selected ValueDescriptionPair, so an item must
		' be selected in Combovidal before saving.
		vlib = CType(Combovidal.SelectedItem, ValueDescriptionPair).Value
		vseuil = vlib
		ok = WritePrivateProfileString("vidal", "seuil", vlib, Filenameini)

		' The flag is inverted: a checked box writes "0" and an unchecked box writes "1".
		If Checkdcispe.Checked Then
			ok = WritePrivateProfileString("vidal", "affdci", "0", Filenameini)
		Else
			ok = WritePrivateProfileString("vidal", "affdci", "1", Filenameini)
		End If

		' Str keeps a leading space for non-negative values. Index 2 is written as " 2" and no
		' selection as "-1".
		vlib = Str(Combotab.SelectedIndex)
		ok = WritePrivateProfileString("vidal", "tabindex", vlib, Filenameini)

		vlib = Str(Check1.CheckState)
		ok = WritePrivateProfileString("vidal", "ctlcid", vlib, Filenameini)

		vlib = Str(Check2.CheckState)
		ok = WritePrivateProfileString("vidal", "profilcid", vlib, Filenameini)

		vlib = Str(Check3.CheckState)
		ok = WritePrivateProfileString("vidal", "antecid", vlib, Filenameini)

		vlib = Text_AdUti.Text
		ok = WritePrivateProfileString("vidal", "AdUti", vlib, Filenameini)

	End Function
	' fonction enregistrement pour ag2035
	'*** ATTENTION format oblig 8.3
	Public Function savconfag2035() As Boolean


		Dim vlib As String
		Dim ok As Integer
		Dim rub As String
		Dim nouv As Boolean
		Dim repmsg As Object
		Dim dy As Recordset
		vlib = ""
		rub = ""
		nouv = True

		' Any runtime error jumps to erro. There, error 3027 resumes at the next statement and any
		' other error ends the routine with True.
		On Error GoTo erro

		If CheckActiver.checked Then
			' Dir returns an empty string when the executable is missing. The routine then returns
			' True before writing any key.
			If Dir(Textchemin.Text) = "" Then
				MsgBox("Impossible de trouver le fichier  " & Textchemin.Text & "  vérifiez s'il n'a pas été supprimé ou déplacé." & "Les banques émettrices ne correspondront pas avec celle de votre comptabilité. ", MsgBoxStyle.Critical, "Attention")
				savconfag2035 = True
				Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Function
			End If
			' A bank file that is not .mdb is treated as the FoxPro-style .inf link file. If the
			' user agrees, its two index entries are written into that file itself.
			If Strings.Right(UCase(Textbanque.Text), 3) <> "MDB" Then
				rub = CStr(MsgBox("Le fichier de lien banques Ag2035 n'existe pas ... Voulez-vous le créer ?", MsgBoxStyle.YesNo))
				If rub = CStr(MsgBoxResult.Yes) Then
					' Strips the last ten characters, which is the length of "agfsys.inf". So
					' "c:\wag2035\01\agfsys.inf" yields "c:\wag2035\01\AGFRUB.CDX".
					vlib = Strings.Left(Textbanque.Text, Len(Textbanque.Text) - 10) & "AGFRUB.CDX"
					rub = CStr(WritePrivateProfileString("FoxPro 2.0", "MDX1", vlib, Textbanque.Text))
					vlib = Strings.Left(Textbanque.Text, Len(Textbanque.Text) - 10) & "AGFSYS.CDX"
					rub = CStr(WritePrivateProfileString("FoxPro 2.0", "MDX2", vlib, Textbanque.Text))
				Else
					repmsg = MsgBox("Enregistrement du lien annulé. Les informations entrées sont incomplètes ou fausses.")
					savconfag2035 = False
					Cursor.Current = System.Windows.Forms.Cursors.Default
					Exit Function
				End If
			End If

			' g_ag2035 is raised only for the duration of the database opening and is reset right
			' after it.
			g_ag2035 = True
			g_banque = Textbanque.Text
			ouvrir_les_bases_de_données()

			g_ag2035 = False

			' With an .mdb bank, the agfpar table is not examined, and rub is set so that no row
			' is added.
			If Strings.Right(UCase(g_banque), 3) = "MDB" Then
				rub = "trouvé"
				l_message = ""
			Else
				dy = db.OpenRecordset("agfpar", RecordsetTypeEnum.dbOpenDynaset, dbOptions)

				' The recordset is non-empty when BOF or EOF is False, and only then is it
				' scanned.
				If dy.BOF = False Or dy.EOF = False Then
					dy.MoveFirst()
					While Not dy.EOF
						' Only the first row whose Code is "IxraNix" is considered. GoTo suite
						' leaves the loop as soon as it is found.
						If nz(dy.Fields("Code")) = "IxraNix" Then
							If nz(dy.Fields("Libelle")) = Trim(Textrecette.Text) Then
								' pas de modification
							Else
								' An existing IxraNix row whose Libelle differs is replaced only
								' if the user answers Yes. It counts as found either way, so no
								' second row is added.
								rub = CStr(MsgBox("Voulez-vous remplacer le lien " & nz(dy.Fields("Libelle")) & " par " & Trim(Textrecette.Text), MsgBoxStyle.YesNo))
								If rub = CStr(MsgBoxResult.Yes) Then
									dy.Edit()
									dy.Fields("Libelle").Value = Trim(Textrecette.Text)
									dy.Update()
								End If
							End If
							rub = "trouvé"
							GoTo suite
						End If
						dy.MoveNext()
					End While
				End If
suite:
				dy.Close()
			End If
			' No IxraNix row exists, so one is added with fixed mswin and delirien values.
			If rub <> "trouvé" Then

				dy = db.OpenRecordset("agfpar", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
				dy.AddNew()
				' nouv is True unless the error handler met error 3027. After a 3027 raised by
				' AddNew, execution resumes here and the recordset is only closed.
				If nouv Then
					dy.Fields("Code").Value = "IxraNix"
					dy.Fields("Libelle").Value = Trim(Textrecette.Text)
					dy.Fields("mswin").Value = 2
					dy.Fields("delirien").Value = 1
					dy.Update()
					dy.Close()
					l_message = "Pour terminer le paramétrage du lien," & Chr(10) & Chr(13) & "lancer une réindexation des tables dans Ag2035." & Chr(10) & Chr(13)
				Else
					dy.Close()
				End If
			End If

			' "yes" is written for the link only after the bank checks and agfpar handling above
			' have completed without a fatal error.
			vlib = "yes"
		Else
			vlib = "no"
		End If

		ok = WritePrivateProfileString("AG2035", "lien", vlib, Filenameini)

		vlib = Textbanque.Text
		ok = WritePrivateProfileString("AG2035", "banques", vlib, Filenameini)
		vlib = Textchemin.Text
		ok = WritePrivateProfileString("toolbar", "ag2035pathexe", vlib, Filenameini)
		ok = WritePrivateProfileString("toolbar", "ag2035name", "Ag2035 -", Filenameini)

		vlib = Textrecette.Text
		ok = WritePrivateProfileString("AG2035", "pathexport", vlib, Filenameini)

		vlib = Textsuf.Text
		ok = WritePrivateProfileString("AG2035", "sufixe", vlib, Filenameini)

		vlib = ref_sufixe.Text
		ok = WritePrivateProfileString("AG2035", "ref_sufixe", vlib, Filenameini)

		vlib = ref_compteur.Text
		ok = WritePrivateProfileString("AG2035", "ref_compteur", vlib, Filenameini)

		vlib = Textcptrecette.Text
		ok = WritePrivateProfileString("AG2035", "cptrec", vlib, Filenameini)

		vlib = Textcptamo.Text
		ok = WritePrivateProfileString("AG2035", "cptAMO", vlib, Filenameini)

		vlib = Textcptmut.Text
		ok = WritePrivateProfileString("AG2035", "cptmut", vlib, Filenameini)

		vlib = Textbanque.Text
		ok = WritePrivateProfileString("AG2035", "banques", vlib, Filenameini)

		If Checkddeag.Checked Then
			vlib = "yes"
		Else
			vlib = "no"
		End If
		ok = WritePrivateProfileString("AG2035", "liendde", vlib, Filenameini)
		' DDEclient.ini is created in the executable's folder only when it does not exist. An
		' existing file is left unchanged.
		If Checkddeag.Checked Then
			vlib = RecupererPath(Textchemin.Text)
			vlib = vlib & "DDEclient.ini"

			If Dir(vlib) = "" Then

				ok = WritePrivateProfileString("in", "applic", "ixranix", vlib)
				ok = WritePrivateProfileString("in", "file", "compta", vlib)
				ok = WritePrivateProfileString("in", "name1", "nom", vlib)
				ok = WritePrivateProfileString("in", "name2", "prenom", vlib)
			End If
		End If

		' The selected index is kept in the global varparam as well as written to the
		' comptabilisation section.
		varparam = CStr(Comboacte2035.SelectedIndex)
		ok = WritePrivateProfileString("comptabilisation", "Paramactelib", varparam, Filenameini)

		' A completed save returns False. True is returned only for a missing executable or an
		' unexpected error.
		savconfag2035 = False
		Exit Function
erro:

		' For error 3027, l_message holds manual instructions giving the code and label to enter
		' in Ag2035. Resume Next continues after the failing statement. Any other error skips
		' every remaining INI write.
		Select Case Err.Number
			Case 3027
				l_message = "Pour terminer le lien vous devez indiquer le fichier à importer dans l'Ag2035 :" & Chr(10) & Chr(13) & "                 code = 'IxraNix'" & Chr(10) & Chr(13) & "                 LIBELLE = '" & Trim(Textrecette.Text) & "'" & Chr(10) & Chr(13)
				nouv = False
				Resume Next
		End Select
		MsgBox("Enregistrement du lien annulé. Les informations entrées sont incomplètes ou fausses.")
		savconfag2035 = True

	End Function
	Public Function saveconfig() As Boolean
		' Tags Formparam's OK button when that form is loaded, before saving.
		If is_form_load("Formparam", False) Then Formparam.cmdOK.Tag = True
		' An unmatched link type writes nothing, and the function returns its default False.
		Select Case g_vtypelien
			Case "ag2035"
				saveconfig = savconfag2035()
			Case "vidal"
				saveconfig = savconfvidal()
			Case "bcb"
				saveconfig = savconfBCB()
			Case "save"
				saveconfig = savconfsave()
			Case "save2"
				saveconfig = savconfsave2()
			Case Else
		End Select
	End Function
#End Region
	Private Sub btparcourir1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btparcourir1.Click
		' The dialog belongs to MDIForm1 and is shared, so every property is set again here rather
		' than inherited from the last caller.
		With MDIForm1.CMDialog1Open
			.Title = Label3.Text
			' An ".inf" bank keeps the .inf filter. Any other extension, including an empty path,
			' switches the filter to .mdb.
			If RecupererExtension(Textbanque.Text) = ".inf" Then
				.Filter = "*.inf|*.inf"
			Else
				.Filter = "*.mdb|*.mdb"
			End If
			' The dialog is prefilled only when the current path points to an existing file.
			' Otherwise name and folder are cleared.
			If Textbanque.Text <> "" And File.Exists(Textbanque.Text) = True Then
				.FileName = RecupererNomFichierexe(Textbanque.Text)
				.InitialDirectory = RecupererPath(Textbanque.Text)

			Else
				.FileName = ""
				.InitialDirectory = ""
			End If

			If .ShowDialog() = Windows.Forms.DialogResult.OK Then Textbanque.Text = .FileName
		End With
	End Sub
	Private Sub btparcourir2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btparcourir2.Click
		With MDIForm1.CMDialog1Open
			.Title = Label4.Text
			.Filter = "*.exe|*.exe|*.*|*.*"
			' The same prefill rule as the bank browser, applied to the Ag2035 executable path.
			If Textchemin.Text <> "" And File.Exists(Textchemin.Text) = True Then
				.FileName = RecupererNomFichierexe(Textchemin.Text)
				.InitialDirectory = RecupererPath(Textchemin.Text)

			Else
				.FileName = ""
				.InitialDirectory = ""

			End If

			If .ShowDialog() = Windows.Forms.DialogResult.OK Then Textchemin.Text = .FileName
		End With
	End Sub
	Private Sub BTpathBCB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BTpathBCB.Click
		Dim vpath As String
		With MDIForm1.CMDialog1FolderBrowser
			.Description = "Sélectionner le dossier de la BCB. (C:\BCB)"
			.SelectedPath = "C:\BCB"
			.RootFolder = Environment.SpecialFolder.MyComputer
			vpath = ""
			' SelectedPath is read only when OK closed the dialog, and it starts as "C:\BCB".
			If .ShowDialog() = Windows.Forms.DialogResult.OK Then vpath = .SelectedPath
		End With
		' An empty path means the dialog was cancelled, and nothing is changed.
		If Len(vpath) = 0 Then
			Exit Sub
		End If
		' The chosen folder is appended to the comma-separated Text_def3 list, even if it turns
		' out not to contain bcb.exe.
		If Text_def3.Text = "" Then
			Text_def3.Text = vpath
		Else
			Text_def3.Text = Text_def3.Text & "," & vpath
		End If


		' The folder becomes the BCB path only if bcb.exe is present in it, and a trailing
		' backslash is added if it has none.
		If File.Exists(vpath & "\bcb.exe") Then
			TextPathBCB.Text = vpath
			If Strings.Right(TextPathBCB.Text, 1) <> "\" Then
				TextPathBCB.Text = TextPathBCB.Text & "\"
			End If
		Else
			MsgBox("Le dossier indiqué ne correspond pas à la BCB", MsgBoxStyle.Exclamation, "Attention")
		End If
	End Sub
	Private Sub Btpurger_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Btpurger.Click
		Call purger_prescription()
	End Sub
	Private Sub btsupprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btsupprimer.Click
		supVidalCip()
	End Sub

	Private Sub btvaleurdef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btvaleurdef.Click
		' Preset values for an install with wag.exe and an agfsys.inf bank. Text_def3's comma list
		' is not touched.
		Textbanque.Text = "c:\wag2035\01\agfsys.inf"
		Textchemin.Text = "c:\wag2035\wag.exe"
		Textrecette.Text = "c:\wag2035\01\ag2035.ag"
		Textsuf.Text = ""
		Textcptrecette.Text = "7060"
		Textcptamo.Text = "9000"
		Textcptmut.Text = "9000"
		Checkddeag.CheckState = System.Windows.Forms.CheckState.Checked
		Comboacte2035.SelectedIndex = 2
		' The suffix is "FM" plus the first character of varposte. For example varposte "2A" gives
		' "FM2".
		ref_sufixe.Text = "FM" & Strings.Left(varposte, 1)
		ref_compteur.Text = "00000"
	End Sub
	Private Sub btvaleurdef7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btvaleurdef7.Click
		Textbanque.Text = "C:\Ag2035\01\Ag2035.mdb"
		Textchemin.Text = "C:\Ag2035\Ag2035.exe"
		Textrecette.Text = "C:\Ag2035\01\ag2035.ag"
		Textsuf.Text = ""
		' Preset values for an install with Ag2035.exe and an .mdb bank. The revenue account comes
		' from CompteHonorairesParDefautAg7 applied to the bank path.
		Textcptrecette.Text = CompteHonorairesParDefautAg7(Textbanque.Text)
		Textcptamo.Text = "9000"
		Textcptmut.Text = "9000"
		Checkddeag.CheckState = System.Windows.Forms.CheckState.Checked
		Comboacte2035.SelectedIndex = 2
		ref_sufixe.Text = "FM" & Strings.Left(varposte, 1)
		ref_compteur.Text = "00000"
	End Sub
	Private Sub Check_Ante_BCB_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Ante_BCB.CheckStateChanged
		' Any change to this box enables Apply and Cancel, so the change can be saved or
		' discarded.
		cmdApply.Enabled = True
		cmdCancel.Enabled = True
	End Sub

End Class
