' Fills parts of the form from the INI file in Filenameini and from the DAO database, builds a row
' of clickable icons, and handles edits on the address, postcode, numeric code and key fields.
' Every INI read fills a buffer of spaces, passes 250 as its size and keeps only the number of
' characters the call returns. The loadpa and savePA methods are a pair: loadpa reads each
' section's visibility and row height, and savePA writes the heights back from the same rows. Both
' of them, and controlcomboante, do nothing when [option] AnteStruct is nonzero. Most text
' handlers call change(), and several first return when column 3 of TLP0 has a nonzero width.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Text.Json

Partial Friend Class Form2
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Reads eight key pairs from [dossier]: libtelsupN gives the text of label N and inftelsupN
	''' gives its tooltip. It writes through the shared varnom field, so varnom holds the last label
	''' text afterwards.
	''' </summary>
	Sub loadtelsup()
		Dim c As Integer
		Dim inf As String
		Dim i As Integer
		Dim stab As String
		stab = Space(255)
		For i = 0 To 7
			' A new 255-space buffer is made for each pass, and only the first c characters
			' reported by the API are kept.
			stab = Space(255)
			' Trim is needed because Str puts a leading space before positive numbers: Str(3) is "
			' 3", so the key becomes "inftelsup3" and not "inftelsup 3".
			c = GetPrivateProfileString("dossier", "inftelsup" & Trim(Str(i)), "", stab, 250, Filenameini)
			inf = Strings.Left(stab, c)
			' A lone backslash in the INI file stands for an empty value, so the tooltip is
			' cleared.
			If inf = "\" Then inf = ""
			varnom = Space(255)
			c = GetPrivateProfileString("dossier", "libtelsup" & Trim(Str(i)), "", varnom, 250, Filenameini)
			varnom = Strings.Left(varnom, c)
			If varnom = "\" Then varnom = ""
			Select Case i
				Case 0
					_Label_phone_0.Text = varnom
					ToolTip1.SetToolTip(_Label_phone_0, inf)
				Case 1
					_Label_phone_1.Text = varnom
					ToolTip1.SetToolTip(_Label_phone_1, inf)
				Case 2
					_Label_phone_2.Text = varnom
					ToolTip1.SetToolTip(_Label_phone_2, inf)
				Case 3
					_Label_phone_3.Text = varnom
					ToolTip1.SetToolTip(_Label_phone_3, inf)
				Case 4
					_Label_phone_4.Text = varnom
					ToolTip1.SetToolTip(_Label_phone_4, inf)
				Case 5
					_Label_phone_5.Text = varnom
					ToolTip1.SetToolTip(_Label_phone_5, inf)
				Case 6
					_Label_phone_6.Text = varnom
					ToolTip1.SetToolTip(_Label_phone_6, inf)
				Case 7
					_Label_phone_7.Text = varnom
					ToolTip1.SetToolTip(_Label_phone_7, inf)
			End Select
		Next 
	End Sub
	''' <summary>
	''' A Tag of "R" marks a combo for reloading. A combo is reloaded only while it is visible, and
	''' its tag is cleared first, so it is loaded once until something sets "R" again. A hidden
	''' combo keeps its tag and is reloaded on a later call once it is shown.
	''' </summary>
	Sub controlcomboante()
		
		Dim c As Integer
		c = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
		If c <> 0 Then Exit Sub
		If Comboantecedent.Tag = "R" And Comboantecedent.Visible Then
			Comboantecedent.Tag = ""
			loadcombotable(Comboantecedent, vtb_comboante)
		End If
		If Comboantechi.Tag = "R" And Comboantechi.Visible Then
			Comboantechi.Tag = ""
			loadcombotable(Comboantechi, vtb_comboantechi)
		End If
		If Comboobste.Tag = "R" And Comboobste.Visible Then
			Comboobste.Tag = ""
			loadcombotable(Comboobste, vtb_comboanteob)
		End If
		If Comboantefa.Tag = "R" And Comboantefa.Visible Then
			Comboantefa.Tag = ""
			loadcombotable(Comboantefa, vtb_comboantefa)
		End If
		
		If Combotrans.Tag = "R" And Combotrans.Visible Then
			Combotrans.Tag = ""
			loadcombotable(Combotrans, vtb_comboantetrans)
		End If
		
		If Comboallergies.Tag = "R" And Comboallergies.Visible Then
			Comboallergies.Tag = ""
			loadcombotable(Comboallergies, vtb_comboallerg)
		End If
		
		If Comboante5.Tag = "R" And Comboante5.Visible Then
			Comboante5.Tag = ""
			loadcombotable(Comboante5, vtb_comboante5)
		End If
		
	End Sub
	''' <summary>
	''' Loads the icon list into liste_ico_new, draws icons 1 to vp.nbr_ico, and stores the total
	''' and the display counts returned in vs in the form fields.
	''' </summary>
	Sub load_liste_icone_new()
		Dim vp As type_var_load
		vp = New type_var_load
		Dim vs As type_var_show
		vs = New type_var_show
		load_liste_icones(liste_ico_new, 0, vp, Me.Name)
		show_liste_icon(1, vp.nbr_ico, vs)
		max_ico_new = vp.nbr_ico
		nbs_ico_vue_new = vs.ico_affiche
		v_nbs_icone_new = vs.ico_afficha
	End Sub
	''' <summary>
	''' Icon_Name is sized total_ico + 1 and is used from index 1, so slot 0 stays empty. The panel
	''' is cleared before the count check, so a total of -1 leaves an empty panel.
	''' </summary>
	Sub show_liste_icon(ByRef vpos As Short, ByRef total_ico As Short, ByRef show_retour As type_var_show)
		Dim cpt As Integer
		Dim Icon_Name(total_ico) As PictureBox
		OBJET.clear_liste_icones(panel_new_liste)
		If total_ico = -1 Then Exit Sub
		Cursor.Current = Cursors.WaitCursor
		' Any error in the loop jumps to suite, and Resume Next continues with the statement after
		' the one that failed. A bad icon therefore does not stop the rest of the row.
		On Error GoTo suite
		For cpt = 1 To total_ico
			Icon_Name(cpt) = New PictureBox
			Icon_Name(cpt).TabIndex = cpt
			' Icons sit side by side in 36-pixel steps: icon 1 at 0, icon 3 at 72.
			Icon_Name(cpt).Left = ((cpt - 1) * 36)
			Icon_Name(cpt).Name = "Icone" & cpt
			Icon_Name(cpt).Top = Val(panel_new_icon.Top)
			Icon_Name(cpt).SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
			Icon_Name(cpt).Enabled = True
			Icon_Name(cpt).Visible = True
			Icon_Name(cpt).ContextMenuStrip = ContextMenuStrip_objet
			AddHandler Icon_Name(cpt).MouseEnter, AddressOf Me.panel_new_icon_MouseEnter
			AddHandler Icon_Name(cpt).MouseLeave, AddressOf Me.panel_new_icon_MouseLeave
			AddHandler Icon_Name(cpt).DoubleClick, AddressOf Me.panel_new_icon_DoubleClick
			AddHandler Icon_Name(cpt).GotFocus, AddressOf Me.panel_new_icon_GotFocus
			AddHandler Icon_Name(cpt).Click, AddressOf Me.panel_new_icon_Click
			AddHandler Icon_Name(cpt).LostFocus, AddressOf Me.panel_new_icon_LostFocus
			AddHandler Icon_Name(cpt).PreviewKeyDown, AddressOf Me.panel_new_icon_PreviewKeyDown
			vio = liste_ico_new(cpt - 1).fichier_icone
			' If Dir finds no file, hh.exe is used for its icon. If FileExists still fails, the
			' built-in resource image is shown.
			If Dir(vio) = "" Then vio = "hh.exe"
			If My.Computer.FileSystem.FileExists(vio) Then
				' The handle of the first icon in the file (index 0) is kept in the list entry,
				' and a bitmap is made from it.
				liste_ico_new(cpt - 1).extract_icone = ExtractIcon(0, vio, 0)
				Icon_Name(cpt).Image = System.Drawing.Bitmap.FromHicon(New System.IntPtr(liste_ico_new(cpt - 1).extract_icone))
			Else
				Icon_Name(cpt).Image = My.Resources._28
			End If
			' Tag holds the zero-based index into liste_ico_new, so handlers can find the entry
			' behind a clicked icon.
			Icon_Name(cpt).Tag = cpt - 1
			
			Icon_Name(cpt).Parent = panel_new_liste
		Next 
		rezize_panel_ico(panel_new_liste)
		Cursor.Current = Cursors.Default
		Exit Sub
suite: 
		Resume Next
	End Sub
	''' <summary>
	''' Copies a query from [RequetSQL_OUT] of the main INI into [RequetSQL_IN] of the INI named by
	''' pathini. The program at pathexe is started only when openexe is 1 and that second INI has
	''' [dossier] patient set to -1.
	''' </summary>
	Sub requestSQL_OUT()
		Dim retour As Integer
		Dim ret As Short
		Dim stab As String
		stab = Space(255)
		Dim vrsql_in_chemin, vrsql_out_chemin, vrsql As String
		'Pour IN
		retour = GetPrivateProfileString("RequetSQL_OUT", "pathini", "", stab, 250, Filenameini)
		vrsql_in_chemin = Strings.Left(stab, retour)
		stab = Space(255)
		retour = GetPrivateProfileString("RequetSQL_OUT", "pathexe", "", stab, 250, Filenameini)
		vrsql_out_chemin = Strings.Left(stab, retour)
		stab = Space(255)
		
		
		' The query is read into the same 250-character buffer, so longer text is cut off at the
		' size the API allows.
		retour = GetPrivateProfileString("RequetSQL_OUT", "SQL", "", stab, 250, Filenameini)
		vrsql = Strings.Left(stab, retour)
		
		ret = WritePrivateProfileString("RequetSQL_IN", "SQL", vrsql, vrsql_in_chemin)
		If GetPrivateProfileInt("RequetSQL_OUT", "openexe", 0, Filenameini) = 1 Then
			If GetPrivateProfileInt("dossier", "patient", 0, vrsql_in_chemin) = -1 Then
				shellactivate(vrsql_out_chemin, "", 0, 1)
			End If
		End If
	End Sub
	''' <summary>
	''' Fills Combo4 with the trimmed, non-null values of the civilite column. An empty recordset
	''' (both BOF and EOF) is closed and leaves the combo empty.
	''' </summary>
	Sub loadcombotitre()
		Dim rssql As DAO.Recordset
		Combo4.Items.Clear()
		rssql = mydb.OpenRecordset("civilite", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		'suite de l'interrogation
		If rssql.EOF And rssql.BOF Then
			rssql.Close()
			Exit Sub
		End If
		' Moves to the end of the snapshot and back, so the loop starts at the first record.
		rssql.MoveLast(0)
		rssql.MoveFirst()
		'-Lecture de la table et affectation
		Do While Not rssql.EOF
			If Not IsDBNull(rssql.Fields("civilite").Value) Then Combo4.Items.Add(Trim(rssql.Fields("civilite").Value))
			rssql.MoveNext()
		Loop 
		rssql.Close() 'fermeture du recordset
		
	End Sub
	
	''' <summary>
	''' Handles seven sections, numbered 0 to 6, each owning three rows of TLP_Ante_1 starting at
	''' row 3N. The key avN defaults to "1", and only the exact value "0" hides a section. For
	''' example, av2 = "0" zeroes rows 6, 7 and 8. Any other value shows the section and sets row 7
	''' from ah2.
	''' </summary>
	Private Sub loadpa()
		Dim c As Integer
		Dim varshow As Boolean = False
		c = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
		If c <> 0 Then Exit Sub
		Control_Taille_ante(Me)
		appnameini = "dossier"
		'Antecedent
		varnom = Space(255)
		c = GetPrivateProfileString(appnameini, "av0", "1", varnom, 250, Filenameini)
		If Not Strings.Left(varnom, c) = "0" Then
			_PA_0.Visible = True
			varshow = True
			antecedent.Visible = True
			varnom = Space(255)
			c = GetPrivateProfileString(appnameini, "ah0", "14,5", varnom, 250, Filenameini)
			' The height comes from VB's implicit string-to-number conversion of the INI text. The
			' default is written as "14,5".
			TLP_Ante_1.RowStyles(1).Height = Strings.Left(varnom, c)
		Else
			antecedent.Visible = False
			_PA_0.Visible = False
			TLP_Ante_1.RowStyles(0).Height = 0
			TLP_Ante_1.RowStyles(1).Height = 0
			TLP_Ante_1.RowStyles(2).Height = 0
		End If
		varnom = Space(255)
		c = GetPrivateProfileString(appnameini, "av1", "1", varnom, 250, Filenameini)
		If Not Strings.Left(varnom, c) = "0" Then
			_PA_1.Visible = True
			varshow = True
			antechi.Visible = True
			varnom = Space(255)
			c = GetPrivateProfileString(appnameini, "ah1", "14,5", varnom, 250, Filenameini)
			TLP_Ante_1.RowStyles(4).Height = Strings.Left(varnom, c)
		Else
			antechi.Visible = False
			_PA_1.Visible = False
			TLP_Ante_1.RowStyles(3).Height = 0
			TLP_Ante_1.RowStyles(4).Height = 0
			TLP_Ante_1.RowStyles(5).Height = 0
		End If
		
		varnom = Space(255)
		c = GetPrivateProfileString(appnameini, "av2", "1", varnom, 250, Filenameini)
		If Not Strings.Left(varnom, c) = "0" Then
			_PA_2.Visible = True
			varshow = True
			anteobste.Visible = True
			varnom = Space(255)
			c = GetPrivateProfileString(appnameini, "ah2", "14,5", varnom, 250, Filenameini)
			TLP_Ante_1.RowStyles(7).Height = Strings.Left(varnom, c)
		Else
			anteobste.Visible = False
			_PA_2.Visible = False
			
			TLP_Ante_1.RowStyles(6).Height = 0
			TLP_Ante_1.RowStyles(7).Height = 0
			TLP_Ante_1.RowStyles(8).Height = 0
		End If
		
		varnom = Space(255)
		c = GetPrivateProfileString(appnameini, "av3", "1", varnom, 250, Filenameini)
		If Not Strings.Left(varnom, c) = "0" Then
			_PA_3.Visible = True
			varshow = True
			antefa.Visible = True
			varnom = Space(255)
			c = GetPrivateProfileString(appnameini, "ah3", "14,5", varnom, 250, Filenameini)
			TLP_Ante_1.RowStyles(10).Height = Strings.Left(varnom, c)
		Else
			antefa.Visible = False
			_PA_3.Visible = False
			TLP_Ante_1.RowStyles(9).Height = 0
			TLP_Ante_1.RowStyles(10).Height = 0
			TLP_Ante_1.RowStyles(11).Height = 0
		End If
		
		varnom = Space(255)
		c = GetPrivateProfileString(appnameini, "av4", "1", varnom, 250, Filenameini)
		If Not Strings.Left(varnom, c) = "0" Then
			_PA_4.Visible = True
			varshow = True
			antetrans.Visible = True
			varnom = Space(255)
			c = GetPrivateProfileString(appnameini, "ah4", "14,5", varnom, 250, Filenameini)
			TLP_Ante_1.RowStyles(13).Height = Strings.Left(varnom, c)
		Else
			antetrans.Visible = False
			TLP_Ante_1.RowStyles(12).Height = 0
			TLP_Ante_1.RowStyles(13).Height = 0
			TLP_Ante_1.RowStyles(14).Height = 0
			_PA_4.Visible = False
		End If
		
		varnom = Space(255)
		c = GetPrivateProfileString(appnameini, "av5", "1", varnom, 250, Filenameini)
		If Not Strings.Left(varnom, c) = "0" Then
			_PA_5.Visible = True
			varshow = True
			allergies.Visible = True
			varnom = Space(255)
			c = GetPrivateProfileString(appnameini, "ah5", "14,5", varnom, 250, Filenameini)
			TLP_Ante_1.RowStyles(16).Height = Strings.Left(varnom, c)
		Else
			allergies.Visible = False
			_PA_5.Visible = False
			TLP_Ante_1.RowStyles(15).Height = 0
			TLP_Ante_1.RowStyles(16).Height = 0
			TLP_Ante_1.RowStyles(17).Height = 0
		End If
		
		varnom = Space(255)
		c = GetPrivateProfileString(appnameini, "av6", "1", varnom, 250, Filenameini)
		If Not Strings.Left(varnom, c) = "0" Then
			_PA_6.Visible = True
			varshow = True
			ante5.Visible = True
			varnom = Space(255)
			c = GetPrivateProfileString(appnameini, "ah6", "14,5", varnom, 250, Filenameini)
			TLP_Ante_1.RowStyles(19).Height = Strings.Left(varnom, c)
		Else
			ante5.Visible = False
			
			' Section 6 has only rows 18 and 19, so just those two are zeroed.
			TLP_Ante_1.RowStyles(18).Height = 0
			TLP_Ante_1.RowStyles(19).Height = 0
			_PA_6.Visible = False
		End If
		
	End Sub
	''' <summary>
	''' Counts RowStyles from 1, so the matched positions 2, 5, …, 20 are rows 1, 4, …, 19, the same
	''' rows loadpa fills from ah0 to ah6. For example, xi = 8 is RowStyles(7), which is saved as
	''' ah2.
	''' </summary>
	Private Sub savePA()
		Dim varw As Integer
		Dim h As Integer
		Dim xi As Integer
		Dim c As Integer
		c = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
		If c <> 0 Then Exit Sub
		
		appnameini = "dossier"
		'antecedent
		For Each temp As RowStyle In TLP_Ante_1.RowStyles
			xi = xi + 1
			Select Case xi
				Case 2
					' Storing into an Integer rounds to even, so a height of 14.5 is written as
					' "14" and 15.5 as "16".
					varw = temp.Height
					h = WritePrivateProfileString(appnameini, "ah0", varw, Filenameini)
				Case 5
					varw = temp.Height
					h = WritePrivateProfileString(appnameini, "ah1", varw, Filenameini)
				Case 8
					varw = temp.Height
					h = WritePrivateProfileString(appnameini, "ah2", varw, Filenameini)
				Case 11
					varw = temp.Height
					h = WritePrivateProfileString(appnameini, "ah3", varw, Filenameini)
				Case 14
					varw = temp.Height
					h = WritePrivateProfileString(appnameini, "ah4", varw, Filenameini)
				Case 17
					varw = temp.Height
					h = WritePrivateProfileString(appnameini, "ah5", varw, Filenameini)
				Case 20
					varw = temp.Height
					h = WritePrivateProfileString(appnameini, "ah6", varw, Filenameini)
			End Select
		Next 
	End Sub
	Private Sub Aadresse_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Aadresse.TextChanged
		change()
	End Sub
	''' <summary>
	''' Replaces a typed double quote (34) with an apostrophe (39). A key is dropped only if it was
	''' already NUL.
	''' </summary>
	Private Sub Aadresse_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Aadresse.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 34 Then
			KeyAscii = 39
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub Acaisse_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Acaisse.TextChanged
		change()
	End Sub
	''' <summary>
	''' Lets through only the digits 0 to 9 (48 to 57), Backspace and Tab. Any other key is set to 0
	''' and marked handled, so typing "A" (65) is ignored.
	''' </summary>
	Private Sub Acaisse_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Acaisse.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = Keys.Back Or KeyAscii = Keys.Tab Then
		ElseIf KeyAscii < 48 Or KeyAscii > 57 Then 
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub Acentre_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Acentre.TextChanged
		change()
	End Sub
	''' <summary>
	''' Uses the same digit-only filter as Acaisse.
	''' </summary>
	Private Sub Acentre_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Acentre.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = Keys.Back Or KeyAscii = Keys.Tab Then
		ElseIf KeyAscii < 48 Or KeyAscii > 57 Then 
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Aclefsecu_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Aclefsecu.TextChanged
		
		' change() runs only when column 3 of TLP0 is collapsed, but the length cap and validation
		' below always run.
		If TLP0.ColumnStyles(3).Width = 0 Then change()
		' Keeps at most two characters and puts the caret after the remaining text.
		If Len(Aclefsecu.Text) > 2 Then
			Aclefsecu.Text = Strings.Left(Aclefsecu.Text, 2)
			Aclefsecu.SelectionStart = Len(Trim(Aclefsecu.Text))
		End If
		' Checks the key against the Asecu number with spaces removed. A result of -1 colours both
		' fields &HC0, which in OLE (BGR) order is a red of 192.
		If controlecleassure(Teleservices.StringUtil.delspace(Trim(Asecu.Text)), Val(Aclefsecu.Text)) = -1 Then
			Aclefsecu.ForeColor = ColorTranslator.FromOle(&HC0)
			Asecu.ForeColor = ColorTranslator.FromOle(&HC0)
		Else
			Aclefsecu.ForeColor = ColorTranslator.FromOle(vbBlack)
			Asecu.ForeColor = ColorTranslator.FromOle(vbBlack)
		End If
	End Sub
	Private Sub Acp_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Acp.TextChanged
		' Nothing happens while column 3 of TLP0 is open.
		If TLP0.ColumnStyles(3).Width <> 0 Then Exit Sub
		change()
		varchangelist = -1
		change()
		' Any length other than 5 always triggers the city lookup. At exactly 5, the lookup runs
		' only if kcp is nonzero, which means the last change came from a key typed in the field.
		' Setting "75001" in code therefore does not search.
		If Len(Acp.Text) <> 5 Then
			rechercher_ville(Acp, ComboAville, varpathcdb)
		Else
			If kcp <> 0 Then rechercher_ville(Acp, ComboAville, varpathcdb)
			
		End If
		' kcp is reset after every change, so each new lookup at length 5 needs a fresh keystroke.
		kcp = 0
	End Sub
	Private Sub Acp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Acp.Enter
		kcp = 0
	End Sub
	Private Sub Acp_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Acp.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 34 Then
			KeyAscii = 39
		End If
		' Marks that the next text change comes from the keyboard.
		kcp = -1
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub Acp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Acp.Leave
		If Acp.Text = "" Then Exit Sub
		' Cuts the trimmed postcode to [dossier] maxlcp characters, 5 by default: "750011" becomes
		' "75001".
		If Len(Trim(Acp.Text)) > GetPrivateProfileInt("dossier", "maxlcp", 5, Filenameini) Then Acp.Text = Strings.Left(Trim(Acp.Text), GetPrivateProfileInt("dossier", "maxlcp", 5, Filenameini))
	End Sub
	Private Sub adresse_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles adresse.MouseEnter
		' The tooltip shows the address after passing it through supp_saut.
		ToolTip1.SetToolTip(adresse, supp_saut(adresse.Text, ""))
	End Sub
	Private Sub adresse_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles adresse.TextChanged
		change()
	End Sub
	Private Sub adresse_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles adresse.Enter
		Check_Mode_Modif()
	End Sub
	Private Sub adresse_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles adresse.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 34 Then KeyAscii = 39
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub adresse_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles adresse.Leave
		' The address is cut to 255 characters when the field loses focus.
		If Len(adresse.Text) > 255 Then adresse.Text = Strings.Left(adresse.Text, 255)
	End Sub
	Private Sub adresse_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles adresse.MouseDown
		' MouseButtons values divided by &H100000 give Left = 1 and Right = 2.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		If TLP0.ColumnStyles(3).Width <> 0 Then Exit Sub
		' Pressing the right button sets btd. A left press while btd is still 1 replaces the text
		' colour with Colorfield of the current OLE colour and calls change(). Releasing the right
		' button in MouseUp clears btd, so the colour changes only while the right button is held.
		If Button = 2 Then
			btd = 1
		Else
			If btd = 1 Then
				Dim i As Object
				'mise en place de la couleur de touches
				i = ColorTranslator.ToOle(adresse.ForeColor)
				adresse.ForeColor = ColorTranslator.FromOle(Colorfield(i))
				change()
			End If
		End If
	End Sub
	Private Sub adresse_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles adresse.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
	End Sub
	Private Sub adresse_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles adresse.MouseUp
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		If Button = 2 Then btd = 0
	End Sub
	
	Private Sub allergies_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles allergies.TextChanged
		change()
		' An empty field takes Text0's background. Any text turns it &HE0FFFF, which in BGR order
		' is full red and green with blue at 224, a pale yellow.
		If allergies.Text = "" Then
			allergies.BackColor = Text0.BackColor
		Else
			allergies.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
		End If
	End Sub
	
	Private Sub allergies_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles allergies.DoubleClick
		max_ante(TLP_Ante_1, 6)
	End Sub
	
End Class
