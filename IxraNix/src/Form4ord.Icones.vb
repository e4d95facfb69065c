' Handles events of a prescription form: syncing patient weight and height into Form2, leaving
' structured-prescription mode, and two arrays of icon panels (existing objects in liste_ico_old,
' new ones in liste_ico_new) that open, navigate, delete, describe and paint linked documents.
' Each icon panel's Tag is the index of its entry in the matching list, and every icon handler
' resolves that entry through the Tag. Editing handlers mark the form dirty by enabling
' BTenregistrer and Btannuler and setting an l_save flag. Btannuler being enabled is also what
' blocks the return to simple mode.
Imports Microsoft.Win32
Imports System.Text.Json
Imports System.Net.Http
Imports System.Linq

Partial Friend Class Form4ord
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Copies the patient's poids and taille into Form2's first-column boxes only when the stored
	''' value differs, and puts today's date in the matching second-column box. For example, a box
	''' showing "70" with 72 stored becomes "72" and gets today's dd/MM/yyyy date. A null field
	''' leaves both boxes untouched.
	''' </summary>
	Private Sub Os_PoidsOuTailleModifies(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Os.PoidsOuTailleModifies
		Dim rdometre_requete As DAO.Recordset
		Dim _request As String
		Dim sauvologique As Object

		' CLng makes the concatenated SQL carry an integer identifier; a value that cannot convert
		' raises an error before the query runs.
		_request = "select * from patient where identifiant=" & CLng(identgene)
		' A snapshot recordset is enough because the row is only read; it is closed before
		' loadphysio runs.
		rdometre_requete = mydb.OpenRecordset(_request, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

		If Not IsDBNull(rdometre_requete.Fields("poids").Value) Then
			If Form2._textinf1_0.Text <> rdometre_requete.Fields("poids").Value Then
				sauvologique = True
				Form2._textinf1_0.Text = rdometre_requete.Fields("poids").Value

				Form2._textinf2_0.Text = Format((Now()), "dd/MM/yyyy")
			End If
		End If
		If Not IsDBNull(rdometre_requete.Fields("taille").Value) Then
			If Form2._textinf1_1.Text <> rdometre_requete.Fields("taille").Value Then
				sauvologique = True
				Form2._textinf1_1.Text = rdometre_requete.Fields("taille").Value

				Form2._textinf2_1.Text = Format((Now()), "dd/MM/yyyy")
			End If
		End If
		rdometre_requete.Close()
		Call loadphysio(False)


		' A second refresh runs only when Is_form_load reports Form3 as loaded.
		If Is_form_load("Form3", False) = True Then
			Call loadphysio(False)
		End If

	End Sub

	''' <summary>
	''' Returns from structured mode only when there is nothing pending, which is signalled by
	''' Btannuler being enabled. It restores the plain layout and print buttons and clears
	''' g_Eordonnance and the e-prescription identifier.
	''' </summary>
	Private Sub Os_RevenirEnModeNormal(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Os.RevenirEnModeNormal
		If Btannuler.Enabled Then
			MsgBox("Pour revenir en mode simple vous devez enregistrer ou annuler l'ordonnance structurée", MsgBoxStyle.Information)
			Exit Sub
		End If
		Me.BackgroundImage = Nothing

		' Bar state "4" first goes back to "3" with TLP2_2 shown, before the general layout at 63
		' is applied.
		If Os_BarreResize.Text = "4" Then
			Os_BarreResize.Text = "3"
			TLP2_2.Visible = True
			Call Choix_Column_TLP0(1, 0, 1, 1)
		End If

		Os.Visible = False
		Os_BarreResize.Visible = False
		Line2.Visible = False
		Line1.Visible = True
		Line2.Visible = True

		Call Choix_Column_TLP0(1, 1, 0, 1)

		Call Choix_Column_TLP_ordo(2)

		BTimprimer_Epres_a_C.Visible = False
		BTimprimer_Epres_s_C.Visible = False

		BTimprimer.Visible = True
		Btdirectprint.Visible = True

		g_Eordonnance = False
		Teleservices.ePrescription.identifiantUniqueEPrescription = ""

		Dim liste As Integer
		' Reads ActiverListeOrdo from the ini section "ordonnance", defaulting to 0. When it is 1,
		' only the first list combo stays visible, column 13 is 18 wide and columns 11 and 9
		' collapse to 0.
		liste = GetPrivateProfileInt("ordonnance", "ActiverListeOrdo", 0, Filenameini)
		If liste = "1" Then
			Combo_listeordo1.Visible = True
			Combo_listeordo2.Visible = False
			Combo_listeordo3.Visible = False
			TLP1.ColumnStyles(13).Width = 18
			TLP1.ColumnStyles(11).Width = 0
			TLP1.ColumnStyles(9).Width = 0
		End If

		' Runs after BackgroundImage was cleared above, so the wallpaper is rebuilt for the
		' restored layout.
		Call ResizeWallpaper(Me, Name)

	End Sub

	''' <summary>
	''' An empty fichier_exe prompts with No as the default, and No aborts. A document path that is
	''' not an existing file gets " /i" plus the ini path appended, and then executefichier receives
	''' the form's window handle.
	''' </summary>
	Public Sub panel_icone_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles panel_icone.DoubleClick
		Dim Index As Short = panel_icone.GetIndex(eventSender)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		Dim parametre As String
		Dim fichier_exe As String
		Dim fichier_doc As String = liste_ico_old(CInt(panel_icone(Index).Tag)).fichier_doc
		fichier_exe = liste_ico_old(CInt(panel_icone(Index).Tag)).fichier_exe
		' The handler becomes active only here, so an error while reading the list entry above is
		' not handled by it.
		On Error GoTo gestion_erreur
		If fichier_exe = "" Then
			g_MSG_titre = FlashScreen.ChargerRessource(131, "", "", "", "", "")
			g_MSG1 = FlashScreen.ChargerRessource(132, "", "", "", "", "")
			' No is the default, and it cancels the open.
			DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2
			Response = CStr(MsgBox(g_MSG1, DgDef, g_MSG_titre))
			If Response = vbNo Then
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Sub
			End If
		End If
		' Dir returns "" when no normal file matches. For example, a missing "C:\a.doc" is passed
		' on as "C:\a.doc /i" followed by Filenameini.
		If Dir(fichier_doc, FileAttribute.Normal) = "" Then
			parametre = " /i" & Filenameini
			fichier_doc = fichier_doc & parametre
		End If
		Call executefichier(fichier_exe, fichier_doc, CInt(Val(CStr(Me.Handle.ToInt32()))))
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
gestion_erreur:
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		' Error 53 (file not found) gets its own message; any other error shows a generic message
		' whose title includes the error number.
		Select Case Err.Number
			Case 53
				g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
				g_MSG1 = FlashScreen.ChargerRessource(133, "", "", "", "", "")
				MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
				Exit Sub
		End Select
		g_MSG_titre = FlashScreen.ChargerRessource(110, Str(Err.Number), "", "", "", "")
		g_MSG1 = FlashScreen.ChargerRessource(134, "", "", "", "", "")
		MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
	End Sub

	''' <summary>
	''' Slot 0 is never meant to keep focus, so a Right key is sent to move past it. Its colours
	''' serve as the reset colours in LostFocus.
	''' </summary>
	Private Sub panel_icone_GotFocus(ByRef Index As Short)
		If Index = 0 Then SendKeys.Send("{RIGHT}")
		panel_icone(Index).BackColor = ColorTranslator.FromOle(&HE0FFFF)
		panel_icone(Index).BorderStyle = BorderStyle.Fixed3D
	End Sub

	''' <summary>
	''' Key codes are Windows virtual keys: 37 Left, 39 Right, 13 Enter, 46 Delete. Left stops at
	''' index 1, so focus never returns to slot 0. Enter reuses the double-click handler. Delete
	''' skips slot 0, requires the Suppression right, deletes the object and rebuilds the list.
	''' </summary>
	Public Sub panel_icone_KeyDown(ByRef Index As Short, ByRef KeyCode As Short, ByRef Shift As Short)
		Select Case KeyCode
			Case 37
				If Index <> 0 AndAlso Index <> 1 Then
					panel_icone(Index - 1).Focus()
				End If
			Case 39
				If Index <= max_ico Then
					' Past the visible count, focus jumps to nbs_ico_vue. For example, with
					' v_nbs_icone 5, Right on index 5 goes to panel nbs_ico_vue rather than 6.
					' Otherwise focus moves to the next panel unless this is the last one.
					If Index >= v_nbs_icone Then
						panel_icone(nbs_ico_vue).Focus()
					Else
						If panel_icone.Count() - 1 <> Index Then panel_icone(Index + 1).Focus()
					End If
				End If
			Case 13
				panel_icone_DoubleClick(panel_icone(Index), New System.EventArgs())
			Case 46
				If Index = 0 Then Exit Sub
				If Not controle_droit(Me.Name, "Suppression") Then Exit Sub
				Call del_un_objet(liste_ico_old(CInt(panel_icone(Index).Tag)).ident_objet, -1)
				Call load_liste_icone()
		End Select
	End Sub

	''' <summary>Draws the icon at 1,1 on the panel, and gives the panel's device context back.</summary>
	Private Function dessinerIcone(ByVal l_panel As Control, ByVal l_icone As Integer) As Integer
		Using g As System.Drawing.Graphics = l_panel.CreateGraphics()
			' GetHdc locks the Graphics, so ReleaseHdc must come before the Using block disposes
			' it. DrawIcon takes the handle as an Int32, and its return value becomes the
			' function's result.
			Dim hdc As IntPtr = g.GetHdc()
			dessinerIcone = DrawIcon(hdc.ToInt32(), 1, 1, l_icone)
			g.ReleaseHdc(hdc)
		End Using
	End Function

	''' <summary>
	''' Resetting the background erases the drawn icon, so it is redrawn; an extract_icone of 0
	''' means there is nothing to draw.
	''' </summary>
	Private Sub panel_icone_LostFocus(ByRef Index As Short)
		panel_icone(Index).BackColor = panel_icone(0).BackColor
		panel_icone(Index).BorderStyle = BorderStyle.None
		If liste_ico_old(CInt(panel_icone(Index).Tag)).extract_icone <> 0 Then
			result = dessinerIcone(panel_icone(Index), liste_ico_old(CInt(panel_icone(Index).Tag)).extract_icone)
		End If
	End Sub

	''' <summary>
	''' Dividing the MouseButtons value by &amp;H100000 gives 1 for Left (&amp;H100000) and 2 for
	''' Right (&amp;H200000). Dividing ModifierKeys by &amp;H10000 gives 1, 2 or 4 for Shift,
	''' Control or Alt. A right click prepares MDIForm1's popup items 2 and 4, and item 4 is enabled
	''' only with the Suppression right.
	''' </summary>
	Private Sub panel_icone_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles panel_icone.MouseDown
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim Index As Short = panel_icone.GetIndex(eventSender)
		If Button = 2 Then
			MDIForm1._souspopupliste_0.Visible = False
			MDIForm1._souspopupliste_1.Visible = False
			MDIForm1._souspopupliste_2.Visible = True
			MDIForm1._souspopupliste_2.Text = FlashScreen.ChargerRessource(194, "", "", "", "", "")
			MDIForm1._souspopupliste_3.Visible = False
			MDIForm1._souspopupliste_4.Text = FlashScreen.ChargerRessource(196, "", "", "", "", "")
			If controle_droit(Me.Name, "Suppression") Then
				MDIForm1._souspopupliste_4.Enabled = True
			Else
				MDIForm1._souspopupliste_4.Enabled = False
			End If
			MDIForm1._souspopupliste_2.Text = FlashScreen.ChargerRessource(195, "", "", "", "", "")
		End If
	End Sub

	Private Sub panel_icone_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles panel_icone.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim Index As Short = panel_icone.GetIndex(eventSender)
		' The tooltip is fetched once per panel; later moves return early instead of calling
		' load_tooltip_objet again.
		If ToolTip1.GetToolTip(panel_icone(Index)) <> "" Then Exit Sub
		Dim ident As String = liste_ico_old(CInt(panel_icone(Index).Tag)).ident_objet
		ToolTip1.SetToolTip(panel_icone(Index), load_tooltip_objet(ident))
	End Sub

	''' <summary>
	''' Painting is skipped while Label1 shows resource 191, and for panels whose Tag is empty
	''' because they hold no entry.
	''' </summary>
	Private Sub panel_icone_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles panel_icone.Paint
		Dim Index As Short = panel_icone.GetIndex(eventSender)
		If Label1.Text = FlashScreen.ChargerRessource(191, "", "", "", "", "") Then Exit Sub
		If panel_icone(Index).Tag = "" Then Exit Sub
		If liste_ico_old(CInt(panel_icone(Index).Tag)).extract_icone <> 0 Then
			result = dessinerIcone(panel_icone(Index), liste_ico_old(CInt(panel_icone(Index).Tag)).extract_icone)
		End If
	End Sub

	''' <summary>
	''' Same flow as the existing-icon double click, but reads the entry from liste_ico_new.
	''' </summary>
	Public Sub panel_new_icone_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles panel_new_icone.DoubleClick
		Dim Index As Short = panel_new_icone.GetIndex(eventSender)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		Dim parametre As String
		Dim fichier_exe As String
		Dim fichier_doc As String = liste_ico_new(CInt(panel_new_icone(Index).Tag)).fichier_doc
		fichier_exe = liste_ico_new(CInt(panel_new_icone(Index).Tag)).fichier_exe
		On Error GoTo gestion_erreur
		If fichier_exe = "" Then
			g_MSG_titre = FlashScreen.ChargerRessource(131, "", "", "", "", "")
			g_MSG1 = FlashScreen.ChargerRessource(132, "", "", "", "", "")
			DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2
			Response = CStr(MsgBox(g_MSG1, DgDef, g_MSG_titre))
			If Response = vbNo Then
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Sub
			End If
		End If
		If Dir(fichier_doc, FileAttribute.Normal) = "" Then
			parametre = " /i" & Filenameini
			fichier_doc = fichier_doc & parametre
		End If
		Call executefichier(fichier_exe, fichier_doc, CInt(Val(CStr(Me.Handle.ToInt32()))))
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
gestion_erreur:
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Select Case Err.Number
			Case 53
				g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
				g_MSG1 = FlashScreen.ChargerRessource(133, "", "", "", "", "")
				MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
				Exit Sub
		End Select
		g_MSG_titre = FlashScreen.ChargerRessource(110, Str(Err.Number), "", "", "", "")
		g_MSG1 = FlashScreen.ChargerRessource(134, "", "", "", "", "")
		MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
	End Sub

	Private Sub panel_new_icone_GotFocus(ByRef Index As Short)
		If Index = 0 Then SendKeys.Send("{RIGHT}")
		panel_new_icone(Index).BackColor = ColorTranslator.FromOle(&HE0FFFF)
		panel_new_icone(Index).BorderStyle = BorderStyle.Fixed3D
	End Sub

	''' <summary>
	''' Same navigation as the existing-icon keys over liste_ico_new. Delete here has no rights
	''' check: it also sets arraynewobjetordo at this index to -1, rebuilds the new list and returns
	''' focus to ordonnance.
	''' </summary>
	Public Sub panel_new_icone_KeyDown(ByRef Index As Short, ByRef KeyCode As Short, ByRef Shift As Short)
		Select Case KeyCode
			Case 37
				If Index <> 0 AndAlso Index <> 1 Then
					panel_new_icone(Index - 1).Focus()
				End If
			Case 39
				If Index <= max_ico_new Then
					If Index >= v_nbs_icone_new Then
						panel_new_icone(nbs_ico_vue_new).Focus()
					Else
						If panel_new_icone.Count() - 1 <> Index Then panel_new_icone(Index + 1).Focus()
					End If
				End If
			Case 13
				panel_new_icone_DoubleClick(panel_new_icone(Index), New System.EventArgs())
			Case 46
				If Index = 0 Then Exit Sub
				Call del_un_objet(liste_ico_new(CInt(panel_new_icone(Index).Tag)).ident_objet, -1)
				arraynewobjetordo(Index) = -1
				Call load_liste_icone_new()
				ordonnance.Focus()
		End Select
	End Sub

	Private Sub panel_new_icone_LostFocus(ByRef Index As Short)
		panel_new_icone(Index).BackColor = panel_new_icone(0).BackColor
		panel_new_icone(Index).BorderStyle = BorderStyle.None
		If liste_ico_new(CInt(panel_new_icone(Index).Tag)).extract_icone <> 0 Then
			result = dessinerIcone(panel_new_icone(Index), liste_ico_new(CInt(panel_new_icone(Index).Tag)).extract_icone)
		End If
	End Sub

	''' <summary>
	''' Unlike the existing-icon menu, item 4 is made visible and its enabled state is not tied to a
	''' right.
	''' </summary>
	Private Sub panel_new_icone_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles panel_new_icone.MouseDown
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim Index As Short = panel_new_icone.GetIndex(eventSender)
		If Button = 2 Then
			MDIForm1._souspopupliste_0.Visible = False
			MDIForm1._souspopupliste_1.Visible = False
			MDIForm1._souspopupliste_2.Visible = True
			MDIForm1._souspopupliste_2.Text = FlashScreen.ChargerRessource(194, "", "", "", "", "")
			MDIForm1._souspopupliste_3.Visible = False
			MDIForm1._souspopupliste_4.Text = FlashScreen.ChargerRessource(196, "", "", "", "", "")
			MDIForm1._souspopupliste_4.Visible = True
			MDIForm1._souspopupliste_2.Text = FlashScreen.ChargerRessource(195, "", "", "", "", "")
		End If
	End Sub

	''' <summary>
	''' Unlike the existing-icon paint, there is no Label1 check here.
	''' </summary>
	Private Sub panel_new_icone_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles panel_new_icone.Paint
		Dim Index As Short = panel_new_icone.GetIndex(eventSender)
		If panel_new_icone(Index).Tag = "" Then Exit Sub
		If liste_ico_new(CInt(panel_new_icone(Index).Tag)).extract_icone <> 0 Then
			result = dessinerIcone(panel_new_icone(Index), liste_ico_new(CInt(panel_new_icone(Index).Tag)).extract_icone)
		End If
	End Sub

	Private Sub Panel3D5_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Clears Combo1.Tag before focusing so Combo1 starts from an empty Tag.
		Combo1.Tag = ""
		Combo1.Focus()
	End Sub

	Private Sub RichTextBoxflash_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		' Pixels are scaled by 15, the twips-per-pixel ratio at 96 DPI, and passed on only while
		' g_viewlink is set.
		Dim x As Single = 15 * eventArgs.X
		Dim y As Single = 15 * eventArgs.Y
		If g_viewlink Then
			Call loadRTFLink(x, y, RichTextBoxflash)
		End If
	End Sub

	Private Sub RichTextBoxflash_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim x As Single = 15 * eventArgs.X
		Dim y As Single = 15 * eventArgs.Y
		If g_viewlink Then
			Call changeRTFMousePointerLink(x, y, RichTextBoxflash)
		End If
	End Sub

	''' <summary>
	''' Marks physiological data as changed, so save and cancel become available.
	''' </summary>
	Private Sub SSCheck3_Click(ByRef Value As Short)
		BTenregistrer.Enabled = True
		Btannuler.Enabled = True
		l_savephysio = True
	End Sub

	Private Sub SSCommand_police_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call formatRTF(8, vordo, False)
	End Sub

	Private Sub SSCommand1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call formatRTF(1, vordo, False)
	End Sub

	Private Sub SSCommand2_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		vordo.SelectionAlignment = HorizontalAlignment.Left
	End Sub

	Private Sub SSCommand3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand3.Click
		' When dates exist but none is selected, the first is selected so the reload below has
		' one; an empty list stays unselected.
		If Combodateordo.Items.Count > 0 And Combodateordo.SelectedIndex = -1 Then Combodateordo.SelectedIndex = 0
		' Label1 showing resource 190 loads every prescription; otherwise the date-change handler
		' reloads the selected one. Label1's text is then kept in the button's Tag.
		If Label1.Text = FlashScreen.ChargerRessource(190, "", "", "", "", "") Then
			Call loadallordo()
		Else
			Combodateordo_SelectedIndexChanged(Combodateordo, New System.EventArgs())
		End If
		SSCommand3.Tag = Label1.Text
	End Sub

	Private Sub SSPanel4_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles SSPanel4.MouseDown
		' The panel grows to 50 while pressed and shrinks back to 14 on release; an exception from
		' resizing is ignored.
		Try
			SSPanel4.Height = 50
		Catch ex As Exception
		End Try
	End Sub

	Private Sub SSPanel4_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles SSPanel4.MouseUp
		SSPanel4.Height = 14
	End Sub

	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		' An emptied date box falls back to today's date in dd/MM/yyyy.
		If Text1.Text = "" Then Text1.Text = Format(Now, "dd/MM/yyyy")
	End Sub

	Private Sub textante_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles textante.TextChanged
		' Without the Création right nothing changes, not even the colour. Non-empty text is
		' highlighted and empty text takes text0's colour.
		Dim Index As Short = textante.GetIndex(eventSender)
		If Not controle_droit(Me.Name, "Création") Then Exit Sub
		If textante(Index).Text = "" Then
			textante(Index).BackColor = text0.BackColor
		Else
			textante(Index).BackColor = ColorTranslator.FromOle(&HE0FFFF)
		End If
		' During a resize the colour still updates, but the box is not marked as changed.
		If enresize Then Exit Sub
		BTenregistrer.Enabled = True
		Btannuler.Enabled = True
		l_savetextante = True
	End Sub

End Class
