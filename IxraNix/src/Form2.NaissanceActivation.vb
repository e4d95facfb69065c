' Validates and formats the birth-date field of this form, and keeps the main window's menus and
' toolbar in step as the form gains and loses focus. When dnaiss loses focus, the date is checked
' and rewritten as dd/MM/yyyy, and a future date must be confirmed. Focus then moves to
' SSCommand5, a duplicate search runs, and the INSEE code is refreshed. The field's mouse handlers
' share btd to detect a second button pressed while the right one is held. Activated enables the
' MDIForm1 commands that Deactivate disables, and save_text_renommer writes a renamed search type
' to the recherchetype table.
Imports Teleservices
Imports TLSi_AssertionLibrary2
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form2
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

	''' <summary>
	''' Set to 1 by a right-button press on dnaiss and back to 0 by its release, so MouseDown can
	''' tell whether the right button is still held.
	''' </summary>
	Dim btd As Short
	Public Sub dnaiss_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dnaiss.Leave

		On Error GoTo Errorhandler

		' An empty date is accepted without validation; focus just moves on.
		If dnaiss.Text = "" Then

			SSCommand5.Focus()
			SSCommand5.Select()
			Exit Sub
		End If

		If Not IsDate(dnaiss.Text) Then
			Beep()
			' Cliquez sur Suivant pour que dnaiss soit effacée
			Declaration.g_MSG_titre = IxraNix.FlashScreen.ChargerRessource(103, Err.Description)

			Declaration.g_MSG1 = IxraNix.FlashScreen.ChargerRessource(135)

			Declaration.DgDef = MsgBoxStyle.Exclamation
			Declaration.Response = MsgBox(Declaration.g_MSG1, Declaration.DgDef, Declaration.g_MSG_titre)


			dnaiss.SelectionStart = 0
			dnaiss.Focus()
			Exit Sub
		Else

			' DateValue parses with the current culture, then the date is rewritten in day-first
			' form, so later reads of dnaiss.Text see one format.
			dnaiss.Text = CDate(DateValue(dnaiss.Text)).ToString("dd/MM/yyyy")
			' A positive day count means the date is after today; a date two days ahead gives 2
			' and triggers the confirmation.
			If DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(dnaiss.Text)) > 0 Then
				Beep()
				Declaration.g_MSG_titre = IxraNix.FlashScreen.ChargerRessource(103, Err.Description)

				Declaration.g_MSG1 = IxraNix.FlashScreen.ChargerRessource(135)

				Declaration.g_MSG2 = IxraNix.FlashScreen.ChargerRessource(276)
				Declaration.g_MSG3 = IxraNix.FlashScreen.ChargerRessource(275, Declaration.g_MSG2)
				Declaration.g_MSG1 = Declaration.g_MSG1 & vbCrLf & vbCrLf & Declaration.g_MSG3
				' No is preselected.
				Declaration.DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2

				Declaration.Response = MsgBox(Declaration.g_MSG1, Declaration.DgDef, Declaration.g_MSG_titre)
				' No clears the future date, while Yes keeps it as typed.
				If (Declaration.Response = MsgBoxResult.No) Then
					dnaiss.Text = ""
					dnaiss.Focus()
				Else

				End If

			End If


			SSCommand5.Focus()
			SSCommand5.Select()


			'chercher un doublon 
			Call pre_cherchedoublon("dnaiss")


			' The INSEE code is refreshed only once the city list has been loaded.
			If liste_villes_nf IsNot Nothing Then

				rafraichirCodeInsee()
			End If

		End If

		Exit Sub

error_path:
		Exit Sub
' Any runtime error in the handler lands here, including a failed date conversion; the field is
' tinted light pink whatever the answer.
Errorhandler:
		Beep()

		' Cliquez sur Suivant pour rétablir:
		Declaration.g_MSG_titre = IxraNix.FlashScreen.ChargerRessource(103, Err.Description)

		' dnaiss invalide

		Declaration.g_MSG1 = IxraNix.FlashScreen.ChargerRessource(136)

		Declaration.g_MSG2 = IxraNix.FlashScreen.ChargerRessource(276)
		Declaration.g_MSG3 = IxraNix.FlashScreen.ChargerRessource(275, Declaration.g_MSG2)
		Declaration.g_MSG1 = Declaration.g_MSG1 & vbCrLf & vbCrLf & Declaration.g_MSG3


		Declaration.DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2

		Declaration.Response = MsgBox(Declaration.g_MSG1, Declaration.DgDef, Declaration.g_MSG_titre)
		dnaiss.BackColor = System.Drawing.Color.LightPink

		If Declaration.Response = MsgBoxResult.No Then
			dnaiss.SelectionStart = 0
			dnaiss.Focus()
		Else
			' Abandon
		End If

		' Resume clears the pending error and leaves through error_path, so the handler ends
		' normally.
		Resume error_path
		Exit Sub

	End Sub
	Private Sub dnaiss_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles dnaiss.MouseDown

		' MouseButtons values are bit flags: Left is &H100000, giving 1, and Right is &H200000,
		' giving 2.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

		' While column 3 of TLP0 has a nonzero width, the field ignores clicks; the feminin
		' handlers and Activated check the same condition.
		If TLP0.ColumnStyles(3).Width <> 0 Then

			GoTo EventExitSub
		End If

		' A right press arms btd; any other button pressed while it is armed flips the text colour
		' and marks the record as changed.
		If Button = 2 Then
			btd = 1
		Else
			If btd = 1 Then
				' The colour goes through its OLE integer form because Colorfield works on that
				' value.
				Dim mycolor As Object = ColorTranslator.ToOle(dnaiss.ForeColor)
				dnaiss.ForeColor = System.Drawing.ColorTranslator.FromOle(IxraNix.Divers.Colorfield(mycolor))
				change()
			End If

		End If

EventExitSub:
		Exit Sub
	End Sub

	Private Sub dnaiss_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles dnaiss.MouseUp


		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

		' Releasing the right button disarms btd, so a later left click alone changes nothing.
		If Button = 2 Then
			btd = 0
		End If

	End Sub

	Public Sub feminin_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles feminin.CheckedChanged
		' Runs only when the box becomes checked and the form is editable, so unchecking it does
		' nothing here.
		If feminin.Checked = True AndAlso TLP0.ColumnStyles(3).Width = 0 Then
			Combo4.Text = ""
			change()
			IxraNix.Divers.deftitre()
			Combo4.Text = Declaration.vtitre
			' The Lorentz label is recomputed from _textinf1_1 and the masculin state.
			Label_Lorentz.Text = LORENTZ(_textinf1_1.Text, CBool(masculin.Checked))
			Call LISTPATIENT.panel_Ameno(Me.Name, True)


			' Calls the text handler directly to rerun its logic for the new sex.
			_textinf1_5_TextChanged("", New System.EventArgs())
		End If
	End Sub

	Private Sub feminin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles feminin.Enter


		' In the same mode, focus goes to recherche and AutoCheck is turned off, so entering the
		' radio button cannot change the sex.
		If TLP0.ColumnStyles(3).Width <> 0 Then
			recherche.Focus()
			feminin.AutoCheck = False
		Else
			feminin.AutoCheck = True
		End If

	End Sub


	Public Sub Form2_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

		' Activation is ignored while the form is resizing or still loading.
		If Declaration.enresize = True Then
			GoTo EventExitSub
		End If

		If Declaration.inloadform2 = True Then
			GoTo EventExitSub
		End If

		Declaration.varformulaire = Me.Name

		If BTnouveau.Enabled = True Then
			MDIForm1._menufichier_0.Enabled = True
			TSB_Button_enabled((MDIForm1.ToolStrip1), "nouveau", True)
			gerevitale()
		End If

		Declaration.vdowncombo = False
		Declaration.vkeycombo = False


		' Printing is offered only when the virtual list holds rows.
		If ListViewVirtualMode.VirtualListSize > 0 Then
			TSB_Button_enabled(MDIForm1.ToolStrip1, "imprimer", True)
			MDIForm1._menufichier_13.Enabled = True
		Else
			TSB_Button_enabled(MDIForm1.ToolStrip1, "imprimer", False)
			MDIForm1._menufichier_13.Enabled = False

		End If

		If WindowState <> FormWindowState.Minimized Then

			If TLP0.ColumnStyles(3).Width <> 0 And Not Panelepi2.Visible And Not Declaration.g_listeag Then

				If ListViewVirtualMode.VirtualListSize > 0 Then
					IxraNix.Divers.enabledbtcoche(True)
				End If

				TSB_Button_enabled(MDIForm1.ToolStrip1, "fichec,recherche", True)
				MDIForm1._menuecran_8.Enabled = True
			End If

		End If

		If Not is_form_child_load() Then

			If Declaration.g_form_max Then

				' always
				Visible = True
				'Effacé le 21/02/2002 en raison de la plantage sur le double

				If ListViewVirtualMode.Items.Count > 0 Then
					' Reselects row g_id; if that index is out of range, the exception falls back
					' to locating the patient by identgene.
					Dim lignesat As Integer = Declaration.g_id
					Try

						ListViewVirtualMode.Items.Item(0).Focused = False

						ListViewVirtualMode.Items.Item(lignesat).Selected = True
						ListViewVirtualMode.Items.Item(lignesat).Focused = True
					Catch ex As Exception
						LISTPATIENT.pointlist(Trim(Declaration.identgene), True)
					End Try

					Try
						' A failed scroll is ignored, because the selection above has already been
						' handled.
						ListViewVirtualMode.EnsureVisible(CInt(Declaration.g_id))
					Catch ex As Exception

					End Try
				End If
			Else
				' Mono restores a minimized MDI child at its icon's size unless through Maximized, as its icon's double-click does.
				If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Maximized
				' always
				WindowState = FormWindowState.Normal
			End If

		End If

		' Runs on every activation that gets past the early exits, including after the
		' window-state handling.
		Timer1.Enabled = False
		IxraNix.Divers.enabledbtcoche(False)
		TSB_Button_enabled(MDIForm1.ToolStrip1, "rechercher", False)
		MDIForm1._menuecran_8.Enabled = False
		' Non compatible linux
		IxraNix.Divers.initbtsave()

		initmenuobjet()


EventExitSub:
		Exit Sub

	End Sub

	Public Sub save_text_renommer()
		' Nothing is saved when the new name is blank or equals the Tag value.
		If Trim(text_renommer.Text) = "" Or text_renommer.Tag = text_renommer.Text Then
			Exit Sub

		End If

		Dim c As Integer
		Dim b As DAO.Recordset
		Dim VD As Declaration.ValueDescriptionPair

		' The selected item's Value is the identrecherche key of the row to rename.
		VD = CType(Listrecherchetype.SelectedItem, Declaration.ValueDescriptionPair)
		c = VD.Value

		b = mydb.OpenRecordset("select * from recherchetype where identrecherche = " & c, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
		If Not (b.BOF And b.EOF) Then
			' The list entry is replaced first, with the text cut to 50 characters, the same
			' length written to Titre.
			Listrecherchetype.Items(Listrecherchetype.SelectedIndex) = New Declaration.ValueDescriptionPair(c, VB.Left(text_renommer.Text, 50))


			' Each matching row is edited and committed in its own transaction.
			While b.EOF = False
				UpgradeSupport.DAODBEngine_definst.BeginTrans()
				b.Edit()

				b.Fields("Titre").Value = VB.Left(text_renommer.Text, 50)
				b.Update()
				UpgradeSupport.DAODBEngine_definst.CommitTrans()

				b.MoveNext()

			End While

		End If
		' The recordset is closed whether or not a row matched.
		b.Close()

		Exit Sub
	End Sub

	''' <summary>
	''' Deactivate disables the menu items and toolbar buttons that Activated may have enabled.
	''' </summary>
	Private Sub Form2_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate
		MDIForm1._menufichier_0.Enabled = False
		MDIForm1._menufichier_13.Enabled = False

		Timer1.Enabled = False
		IxraNix.Divers.enabledbtcoche(False)

		MDIForm1._menuecran_8.Enabled = False

		' Non compatible linux
		TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale,nouveau,imprimer,cocher,decocher,fichec,listecocher,fichec,recherche", False)

	End Sub

	Private Sub Form2_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus


		' Records "dossier" as the current form, whereas Activated records Me.Name.
		Declaration.varformulaire = "dossier"


		If is_form_child_load() Then
			Exit Sub
		End If

		' Both branches restore the normal window state.
		If Declaration.g_form_max Then
			WindowState = FormWindowState.Normal
		Else
			WindowState = FormWindowState.Normal
		End If

	End Sub

End Class
