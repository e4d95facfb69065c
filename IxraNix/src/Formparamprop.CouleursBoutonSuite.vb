' Handles the input events of the property dialog. Colour swatches open the shared
' MDIForm1.CMDialog1Color dialog, copy the chosen colour onto the swatch and its preview controls,
' store it as an OLE colour string in the arrayprop or arraydegrade entry picked by
' List3.SelectedIndex, and then call changetheme. The image checkbox Check1 and the gradient
' checkbox Check_degrade exclude each other, and together they decide what Picture_degrade shows;
' gradients are redrawn by form_degrade from the panel_depart and panel_arrivee colours and the
' Combo_sens direction. Most other handlers only enable or disable dependent controls and set
' btOK.Tag to True. load_remplacant fills the replacement combo from the utilisateurs table and
' preselects the entry saved under the key remplace in the ini file Filenameini.
Partial Class Formparamprop
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Edits couleurl2 of the selected arrayprop entry. The same pattern runs in every swatch
	''' handler here: seed the dialog with the swatch's colour, show it, copy the result back to the
	''' swatch, store it, then let changetheme react.
	''' </summary>
	Private Sub Combo_l2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_l2.Click
		' Focus moves before On Error is armed, so a failure in this call is not routed to erreur.
		Check1.Focus()
		' From here on, any runtime error jumps to erreur, for instance one from indexing
		' arrayprop with List3.SelectedIndex, which is -1 when List3 has no selection. Resume fin
		' clears the error and leaves the handler, and the assignments already made stay in place.
		On Error GoTo erreur
		MDIForm1.CMDialog1Color.FullOpen = True
		MDIForm1.CMDialog1Color.Color = Combo_l2.BackColor
		' The dialog result is not checked. A cancelled ColorDialog keeps the colour it was seeded
		' with, so after Cancel the swatch keeps its colour, but the store and changetheme below
		' still run.
		MDIForm1.CMDialog1Color.ShowDialog()
		Combo_l2.BackColor = MDIForm1.CMDialog1Color.Color
		' ColorTranslator.ToOle yields the 0x00BBGGRR integer, which is then saved as decimal
		' text. Pure red (255,0,0) becomes "255" and pure blue (0,0,255) becomes "16711680".
		arrayprop(List3.SelectedIndex).couleurl2 = System.Drawing.ColorTranslator.ToOle(MDIForm1.CMDialog1Color.Color).ToString
		' changetheme is called only after the arrayprop entry holds the new value.
		changetheme()
fin:
		Exit Sub
erreur:
		Resume fin
	End Sub
	''' <summary>
	''' Background colour: besides its own swatch it repaints Label_Picture_degrade and
	''' SSPanel_objet and fills the couleurfond field.
	''' </summary>
	Private Sub Combo1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Click
		Combo2.Focus()
		On Error GoTo erreur
		MDIForm1.CMDialog1Color.FullOpen = True
		MDIForm1.CMDialog1Color.Color = Combo1.BackColor
		MDIForm1.CMDialog1Color.ShowDialog()
		Combo1.BackColor = MDIForm1.CMDialog1Color.Color
		Label_Picture_degrade.BackColor = Combo1.BackColor
		SSPanel_objet.BackColor = Combo1.BackColor
		arrayprop(List3.SelectedIndex).couleurfond = System.Drawing.ColorTranslator.ToOle(MDIForm1.CMDialog1Color.Color).ToString
		' Picture_degrade takes the plain background only when neither gradient nor image mode is
		' on, because in those modes the box shows the gradient or the picture. And evaluates both
		' checks; both must be Unchecked.
		If Check_degrade.CheckState = System.Windows.Forms.CheckState.Unchecked And Check1.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			Picture_degrade.BackColor = Combo1.BackColor
		End If
		changetheme()
fin:
		Exit Sub
erreur:
		Resume fin
	End Sub
	''' <summary>
	''' Text colour, kept in couleurfont. The two preview labels get it as ForeColor after
	''' changetheme has run, not before.
	''' </summary>
	Private Sub Combo2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.Click
		Check1.Focus()
		On Error GoTo erreur
		MDIForm1.CMDialog1Color.FullOpen = True
		MDIForm1.CMDialog1Color.Color = Combo2.BackColor
		MDIForm1.CMDialog1Color.ShowDialog()
		Combo2.BackColor = MDIForm1.CMDialog1Color.Color
		arrayprop(List3.SelectedIndex).couleurfont = System.Drawing.ColorTranslator.ToOle(MDIForm1.CMDialog1Color.Color).ToString
		changetheme()
		Label_Picture_degrade.ForeColor = Combo2.BackColor
		SSPanel_objet.ForeColor = Combo2.BackColor
fin:
		Exit Sub
erreur:
		Resume fin
	End Sub
	''' <summary>
	''' Background of the second preview area, kept in couleurfondzs and applied to
	''' Text_Picture_degrade before changetheme.
	''' </summary>
	Private Sub Combo3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.Click
		Combo2.Focus()
		On Error GoTo erreur
		MDIForm1.CMDialog1Color.FullOpen = True
		MDIForm1.CMDialog1Color.Color = Combo3.BackColor
		MDIForm1.CMDialog1Color.ShowDialog()
		Combo3.BackColor = MDIForm1.CMDialog1Color.Color
		arrayprop(List3.SelectedIndex).couleurfondzs = System.Drawing.ColorTranslator.ToOle(MDIForm1.CMDialog1Color.Color).ToString
		Text_Picture_degrade.BackColor = Combo3.BackColor
		changetheme()
fin:
		Exit Sub
erreur:
		Resume fin
	End Sub
	''' <summary>
	''' Text colour of the second preview area, kept in couleurfontzs and applied as
	''' Text_Picture_degrade's ForeColor after changetheme.
	''' </summary>
	Private Sub Combo4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.Click
		Check1.Focus()
		On Error GoTo erreur
		MDIForm1.CMDialog1Color.FullOpen = True
		MDIForm1.CMDialog1Color.Color = Combo4.BackColor
		MDIForm1.CMDialog1Color.ShowDialog()
		Combo4.BackColor = MDIForm1.CMDialog1Color.Color
		arrayprop(List3.SelectedIndex).couleurfontzs = System.Drawing.ColorTranslator.ToOle(MDIForm1.CMDialog1Color.Color).ToString
		changetheme()
		Text_Picture_degrade.ForeColor = Combo4.BackColor
fin:
		Exit Sub
erreur:
		Resume fin
	End Sub
	''' <summary>
	''' Start colour of the gradient. It goes into arraydegrade's couleurfond field, and
	''' panel_arrivee_Click puts the end colour into couleurfont of the same entry.
	''' </summary>
	Private Sub panel_depart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles panel_depart.Click
		On Error GoTo erreur
		MDIForm1.CMDialog1Color.FullOpen = True
		MDIForm1.CMDialog1Color.Color = panel_depart.BackColor
		MDIForm1.CMDialog1Color.ShowDialog()
		panel_depart.BackColor = MDIForm1.CMDialog1Color.Color
		arraydegrade(List3.SelectedIndex).couleurfond = System.Drawing.ColorTranslator.ToOle(panel_depart.BackColor).ToString
		' Picture_degrade is passed through an Object local, and whatever form_degrade leaves in
		' that variable is cast back and becomes Picture_degrade. A value that is not a PictureBox
		' makes CType fail, which lands in erreur.
		Dim refpicture_degrade As Object = Picture_degrade
		' Combo_sens is zero-based while the direction argument starts at 1. The third entry
		' (index 2) is sent as 3, and no selection (-1) is sent as 0. Every form_degrade call here
		' passes 1 as the last argument.
		form_degrade(refpicture_degrade, panel_depart.BackColor, panel_arrivee.BackColor, Combo_sens.SelectedIndex + 1, 1)
		Picture_degrade = CType(refpicture_degrade, System.Windows.Forms.PictureBox)
		changetheme()
fin:
		Exit Sub
erreur:
		Resume fin
	End Sub
	''' <summary>
	''' Unlike the other swatch handlers, this one sets Color before FullOpen; both are set before
	''' ShowDialog, so the dialog opens the same way.
	''' </summary>
	Private Sub panel_arrivee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles panel_arrivee.Click
		On Error GoTo erreur
		MDIForm1.CMDialog1Color.Color = panel_arrivee.BackColor
		MDIForm1.CMDialog1Color.FullOpen = True
		MDIForm1.CMDialog1Color.ShowDialog()
		panel_arrivee.BackColor = MDIForm1.CMDialog1Color.Color
		arraydegrade(List3.SelectedIndex).couleurfont = System.Drawing.ColorTranslator.ToOle(panel_arrivee.BackColor).ToString
		Dim refpicture_degrade As Object = Picture_degrade
		' Both panel colours are read again, so changing either end produces the same redraw as
		' panel_depart_Click.
		form_degrade(refpicture_degrade, panel_depart.BackColor, panel_arrivee.BackColor, Combo_sens.SelectedIndex + 1, 1)
		Picture_degrade = CType(refpicture_degrade, System.Windows.Forms.PictureBox)
		changetheme()
fin:
		Exit Sub
erreur:
		Resume fin
	End Sub
	''' <summary>
	''' Image mode. Turning it on enables the browse button and the image-type combo; turning it off
	''' restores the plain background and resets the stored image path to the sentinel "aucun".
	''' </summary>
	Private Sub Check1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.Click
		If Check1.Checked Then
			' Setting Checked from code raises CheckedChanged, not Click, so Check_degrade_Click
			' does not run from this line.
			Check_degrade.Checked = False
			btparcourir.Enabled = True
			Combo_type_image.Enabled = True
			' Image mode switched on while the entry still holds "aucun" opens the browse handler
			' at once, so a picture is requested right away.
			If arrayprop(List3.SelectedIndex).pathimage = "aucun" Then
				btparcourir_Click(btparcourir, New System.EventArgs())
			End If
		Else
			Combo_type_image.Enabled = False
			btparcourir.Enabled = False
			' Unchecking clears the picture and returns Picture_degrade to Combo1's background
			' colour before the path is reset.
			Picture_degrade.BackColor = Combo1.BackColor
			Picture_degrade.Image = Nothing
			arrayprop(List3.SelectedIndex).pathimage = "aucun"
		End If
		changetheme()
	End Sub
	''' <summary>
	''' One-shot: the timer turns itself off first, then rebuilds the gradient display once from
	''' Check_degrade's current state.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Timer1.Enabled = False
		' The empty string stands in for the sender; Check_degrade_Click never reads its
		' arguments.
		Check_degrade_Click("", System.EventArgs.Empty)
	End Sub
	''' <summary>
	''' Gradient mode. When checked, it enables the direction and colour controls, records the mode
	''' in arraydegrade and draws the gradient; when unchecked, it disables them and clears the
	''' picture.
	''' </summary>
	Private Sub Check_degrade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_degrade.Click
		If Check_degrade.Checked Then
			' Image mode is switched off through CheckState. This raises no Click, so
			' Check1_Click's reset of arrayprop's pathimage does not run here.
			Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
			Combo_sens.Enabled = True
			panel_depart.Enabled = True
			panel_arrivee.Enabled = True
			Label_depart.Enabled = True
			Label_arrivee.Enabled = True
			' In arraydegrade, boldfont holds the gradient on/off state and pathimage holds the
			' direction as text, the same 1-based number given to form_degrade: index 2 is stored
			' as "3".
			arraydegrade(List3.SelectedIndex).boldfont = True
			arraydegrade(List3.SelectedIndex).pathimage = CStr(Combo_sens.SelectedIndex + 1)
			Dim refPicture_degrade As Object = Picture_degrade
			form_degrade(refPicture_degrade, panel_depart.BackColor, panel_arrivee.BackColor, Combo_sens.SelectedIndex + 1, 1)
			Picture_degrade = CType(refPicture_degrade, System.Windows.Forms.PictureBox)
		Else
			Combo_sens.Enabled = False
			panel_depart.Enabled = False
			panel_arrivee.Enabled = False
			Label_depart.Enabled = False
			Label_arrivee.Enabled = False
			' Both Image and BackgroundImage are cleared, so nothing drawn earlier remains, and
			' Combo1's background colour shows instead.
			Picture_degrade.Image = Nothing
			Picture_degrade.BackgroundImage = Nothing
			Picture_degrade.BackColor = Combo1.BackColor
			arraydegrade(List3.SelectedIndex).boldfont = False
		End If
		changetheme()
	End Sub
	''' <summary>
	''' CheckStateChanged also fires when the state is set from code, so filling the form can set
	''' btOK.Tag as well; the Click handler below reacts only to user clicks.
	''' </summary>
	Private Sub SSCheck_ico_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCheck_ico.CheckStateChanged
		btOK.Tag = True
	End Sub
	Private Sub SSCheck_ico_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCheck_ico.Click
		' The icon picker scroll bar is usable only while the icon option is checked.
		VScrollBar1.Enabled = SSCheck_ico.Checked
	End Sub
	''' <summary>
	''' Shows the icon picked by the scroll position. The scroll value, as text, is the resource
	''' key: value 7 asks Get_resouces_ico for "7", loaded at 16×16.
	''' </summary>
	Private Sub VScrollBar1_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VScrollBar1.ValueChanged
		Dim ancienneImage As System.Drawing.Image = Image2.Image
		Using icoTemp As New System.Drawing.Icon(Get_resouces_ico(CStr(VScrollBar1.Value)), 16, 16)
			' ToBitmap produces a separate bitmap, so the Icon can be disposed when the Using
			' block ends while Image2 keeps the bitmap.
			Image2.Image = icoTemp.ToBitmap
		End Using
		' The previous bitmap is disposed only after Image2 holds the new one, so the PictureBox
		' never paints a disposed image.
		If ancienneImage IsNot Nothing Then ancienneImage.Dispose()
		' The chosen number is kept in the scroll bar's Tag.
		VScrollBar1.Tag = VScrollBar1.Value
	End Sub
	Private Sub Formparamprop_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Frees the form's controls and resources on close, so this instance cannot be shown again
		' afterwards.
		Dispose()
	End Sub
	''' <summary>
	''' The three bar options follow the checkbox. Within them, the colour radio enables only the
	''' colour button, and any other state enables the image path box and its browse button.
	''' </summary>
	Private Sub Check_Perso_Barre_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Perso_Barre.CheckStateChanged
		btOK.Tag = True
		ChoixCouleurBarre.Enabled = Check_Perso_Barre.Checked
		ChoixImageBarre.Enabled = Check_Perso_Barre.Checked
		ChoixCouleurBarreEActif.Enabled = Check_Perso_Barre.Checked
		If Check_Perso_Barre.Checked Then
			If ChoixCouleurBarre.Checked Then
				Button_Color_Barre.Enabled = True
				Text_Image_Barre.Enabled = False
				Button_Image_Barre.Enabled = False
			Else
				Button_Color_Barre.Enabled = False
				Text_Image_Barre.Enabled = True
				Button_Image_Barre.Enabled = True
			End If
		Else
			' With the custom bar off, all three detail controls are disabled whatever the radio
			' state.
			Button_Color_Barre.Enabled = False
			Text_Image_Barre.Enabled = False
			Button_Image_Barre.Enabled = False
		End If
	End Sub
	''' <summary>
	''' The chosen bar colour is kept only as the button's BackColor and is not written to arrayprop
	''' or arraydegrade here.
	''' </summary>
	Private Sub Button_Color_Barre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Color_Barre.Click
		btOK.Tag = True
		On Error GoTo erreur
		MDIForm1.CMDialog1Color.FullOpen = True
		MDIForm1.CMDialog1Color.Color = Button_Color_Barre.BackColor
		MDIForm1.CMDialog1Color.ShowDialog()
		Button_Color_Barre.BackColor = MDIForm1.CMDialog1Color.Color
fin:
		Exit Sub
erreur:
		Resume fin
	End Sub
	''' <summary>
	''' Picks the bar image file. The chosen path is kept only in Text_Image_Barre.
	''' </summary>
	Private Sub Button_Image_Barre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Image_Barre.Click
		On Error GoTo erreur
		With MDIForm1.CMDialog1Open
			' The filter is a list of description|pattern pairs, giving three entries: jpg, bmp
			' and all files.
			.Filter = "*.jpg|*.jpg|*.bmp|*.bmp|*.*|*.*"
			.DefaultExt = "*.jpg"
			.Title = "Sélectionner l'image de trame."
			.FileName = ""
			.InitialDirectory = ""
			' The dialog is preset to the current file only when that file still exists; otherwise
			' it opens with no name and no folder. And evaluates both tests even when the text is
			' empty.
			If Text_Image_Barre.Text <> "" And System.IO.File.Exists(Text_Image_Barre.Text) Then
				.FileName = RecupererNomFichierexe(Text_Image_Barre.Text)
				.InitialDirectory = RecupererPath(Text_Image_Barre.Text)
			Else
				.FileName = ""
				.InitialDirectory = ""
			End If
			' The text and btOK.Tag change only when the user confirms with OK; a cancel leaves
			' the previous path.
			If .ShowDialog() = DialogResult.OK Then
				Text_Image_Barre.Text = .FileName
				btOK.Tag = True
			End If
		End With
fin:
		Exit Sub
erreur:
		Resume fin
	End Sub
	''' <summary>
	''' These radio handlers repeat the enabling that Check_Perso_Barre_CheckStateChanged applies
	''' for the same choice.
	''' </summary>
	Private Sub ChoixCouleurBarre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChoixCouleurBarre.Click
		btOK.Tag = True
		Button_Color_Barre.Enabled = True
		Text_Image_Barre.Enabled = False
		Button_Image_Barre.Enabled = False
	End Sub
	Private Sub ChoixImageBarre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChoixImageBarre.Click
		btOK.Tag = True
		Button_Color_Barre.Enabled = False
		Text_Image_Barre.Enabled = True
		Button_Image_Barre.Enabled = True
	End Sub
	''' <summary>
	''' List1 works as a pop-up that hides itself as soon as the pointer leaves it.
	''' </summary>
	Private Sub List1_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.MouseLeave
		List1.Visible = False
	End Sub
	''' <summary>
	''' Hover highlight: each of the Tsave, Tclose, Tvisu, Tdirect and Tnext controls below turns
	''' PaleTurquoise on MouseEnter and returns to the system Control colour on MouseLeave.
	''' </summary>
	Private Sub Tsave0_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave0.MouseEnter
		Tsave0.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tsave0_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave0.MouseLeave
		Tsave0.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tsave1_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave1.MouseEnter
		Tsave1.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tsave1_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave1.MouseLeave
		Tsave1.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tsave2_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave2.MouseEnter
		Tsave2.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tsave2_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave2.MouseLeave
		Tsave2.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tsave3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave3.MouseEnter
		Tsave3.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tsave3_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave3.MouseLeave
		Tsave3.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tsave4_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave4.MouseEnter
		Tsave4.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tsave4_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave4.MouseLeave
		Tsave4.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tsave8_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave8.MouseEnter
		Tsave8.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tsave8_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsave8.MouseLeave
		Tsave8.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tclose1_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose1.MouseEnter
		Tclose1.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tclose1_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose1.MouseLeave
		Tclose1.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tclose2_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose2.MouseEnter
		Tclose2.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tclose2_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose2.MouseLeave
		Tclose2.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tclose3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose3.MouseEnter
		Tclose3.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tclose3_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose3.MouseLeave
		Tclose3.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tclose4_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose4.MouseEnter
		Tclose4.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tclose4_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose4.MouseLeave
		Tclose4.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tclose5_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose5.MouseEnter
		Tclose5.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tclose5_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose5.MouseLeave
		Tclose5.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tclose6_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose6.MouseEnter
		Tclose6.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tclose6_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose6.MouseLeave
		Tclose6.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tclose7_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose7.MouseEnter
		Tclose7.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tclose7_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose7.MouseLeave
		Tclose7.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tclose8_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose8.MouseEnter
		Tclose8.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tclose8_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose8.MouseLeave
		Tclose8.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tclose9_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose9.MouseEnter
		Tclose9.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tclose9_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tclose9.MouseLeave
		Tclose9.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tvisu2_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu2.MouseEnter
		Tvisu2.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tvisu2_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu2.MouseLeave
		Tvisu2.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tvisu3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu3.MouseEnter
		Tvisu3.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tvisu3_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu3.MouseLeave
		Tvisu3.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tvisu4_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu4.MouseEnter
		Tvisu4.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tvisu4_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu4.MouseLeave
		Tvisu4.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tvisu5_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu5.MouseEnter
		Tvisu5.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tvisu5_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu5.MouseLeave
		Tvisu5.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tvisu6_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu6.MouseEnter
		Tvisu6.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tvisu6_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu6.MouseLeave
		Tvisu6.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tvisu7_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu7.MouseEnter
		Tvisu7.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tvisu7_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu7.MouseLeave
		Tvisu7.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tvisu9_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu9.MouseEnter
		Tvisu9.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tvisu9_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tvisu9.MouseLeave
		Tvisu9.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tdirect3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect3.MouseEnter
		Tdirect3.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tdirect3_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect3.MouseLeave
		Tdirect3.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tdirect4_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect4.MouseEnter
		Tdirect4.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tdirect4_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect4.MouseLeave
		Tdirect4.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tdirect5_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect5.MouseEnter
		Tdirect5.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tdirect5_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect5.MouseLeave
		Tdirect5.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tdirect6_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect6.MouseEnter
		Tdirect6.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tdirect6_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect6.MouseLeave
		Tdirect6.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tdirect9_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect9.MouseEnter
		Tdirect9.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tdirect9_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tdirect9.MouseLeave
		Tdirect9.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext0_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext0.MouseEnter
		Tnext0.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext0_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext0.MouseLeave
		Tnext0.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext1_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext1.MouseEnter
		Tnext1.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext1_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext1.MouseLeave
		Tnext1.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext2_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext2.MouseEnter
		Tnext2.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext2_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext2.MouseLeave
		Tnext2.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext3.MouseEnter
		Tnext3.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext3_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext3.MouseLeave
		Tnext3.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext4_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext4.MouseEnter
		Tnext4.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext4_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext4.MouseLeave
		Tnext4.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext5_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext5.MouseEnter
		Tnext5.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext5_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext5.MouseLeave
		Tnext5.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext6_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext6.MouseEnter
		Tnext6.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext6_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext6.MouseLeave
		Tnext6.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext7_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext7.MouseEnter
		Tnext7.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext7_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext7.MouseLeave
		Tnext7.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext8_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext8.MouseEnter
		Tnext8.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext8_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext8.MouseLeave
		Tnext8.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub Tnext9_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext9.MouseEnter
		Tnext9.BackColor = System.Drawing.Color.PaleTurquoise
	End Sub
	Private Sub Tnext9_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tnext9.MouseLeave
		Tnext9.BackColor = System.Drawing.SystemColors.Control
	End Sub
	Private Sub _SSCommand1_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SSCommand1_4.Click
		' ShowDialog opens FormCMP modally, so this handler waits until that form is closed.
		FormCMP.ShowDialog()
	End Sub
	''' <summary>
	''' Both events set btOK.Tag, so either picking a list item or typing into the combo counts as a
	''' change.
	''' </summary>
	Private Sub ComboBold_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBold.SelectedIndexChanged
		btOK.Tag = True
	End Sub
	Private Sub ComboBold_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBold.TextChanged
		btOK.Tag = True
	End Sub
	Private Sub CheckBox_SousEcran_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox_SousEcran.Click
		btOK.Tag = True
	End Sub
	''' <summary>
	''' The start-up path box and its label are usable only while the open-at-start option is
	''' checked.
	''' </summary>
	Private Sub Check_OpenStart_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_OpenStart.CheckStateChanged
		btOK.Tag = True
		Label_OpenStart.Enabled = Check_OpenStart.Checked
		TextBox_OpenStart.Enabled = Check_OpenStart.Checked
	End Sub
	Private Sub TextBox_OpenStart_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox_OpenStart.TextChanged
		btOK.Tag = True
	End Sub
	Private Sub TextBox_OpenStart_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox_OpenStart.LostFocus
		' An emptied box falls back to the full path of the running executable. Assigning Text
		' raises TextChanged, which sets btOK.Tag again.
		If TextBox_OpenStart.Text = "" Then
			TextBox_OpenStart.Text = System.Windows.Forms.Application.ExecutablePath
		End If
	End Sub
	Private Sub ChoixCouleurBarreEActif_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChoixCouleurBarreEActif.Click
		btOK.Tag = True
		Button_Color_Barre.Enabled = False
		Text_Image_Barre.Enabled = False
		Button_Image_Barre.Enabled = False
	End Sub
	Private Sub Button_MdP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_MdP.Click
		load_form_cmp()
	End Sub
	Private Sub Text_situation_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_situation.TextChanged
		' The reset button is usable only while there is text to reset.
		If Text_situation.Text = "" Then
			Bt_reinitsituation.Enabled = False
		Else
			Bt_reinitsituation.Enabled = True
		End If
		btOK.Tag = True
	End Sub
	Private Sub Bt_reinitsituation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Bt_reinitsituation.Click
		' Clearing the text raises Text_situation_TextChanged, which disables this button and sets
		' btOK.Tag.
		Text_situation.Text = ""
		Dim lretour As Integer
		' Writes "0" under key situation in section general of Filenameini at once, before and
		' apart from any later confirmation of the dialog; the returned value is kept in lretour
		' and not examined.
		lretour = WritePrivateProfileString("general", "situation", "0", Filenameini)
	End Sub
	Private Sub Text_specialite_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_specialite.TextChanged
		btOK.Tag = True
	End Sub
	Private Sub Text_titre_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_titre.TextChanged
		btOK.Tag = True
	End Sub
	Private Sub Text_adresse_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_adresse.TextChanged
		btOK.Tag = True
	End Sub
	Private Sub Text_cp_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_cp.TextChanged
		btOK.Tag = True
	End Sub
	Private Sub Text_telephone_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_telephone.TextChanged
		btOK.Tag = True
	End Sub
	''' <summary>
	''' Fills ComboBox_remplacant with one line per user and preselects the user whose Identifiant
	''' equals the ini value remplace. Items are added without clearing the combo, so each call
	''' lists the users again.
	''' </summary>
	Public Sub load_remplacant()
		Dim rs_utilisateurs As DAO.Recordset
		Dim nbUtilisateurs As Integer
		Dim valeurremplace As Integer
		Dim remplacepar As Integer
		Dim selectioncombo As String
		Dim idtemp As String
		Dim nometemp As String
		Dim prenomtemp As String
		selectioncombo = ""
		idtemp = ""
		nometemp = ""
		prenomtemp = ""
		' A snapshot recordset, ordered by Identifiant, so the combo lists users in that order.
		rs_utilisateurs = mydb.OpenRecordset("select * from utilisateurs  order by Identifiant ", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		' BOF and EOF both true means no rows. In that case the three controls keep their enabled
		' state, nothing is added and no entry is preselected.
		If rs_utilisateurs.BOF And rs_utilisateurs.EOF Then
		Else
			ComboBox_remplacant.Enabled = True
			Check_remplacant.Enabled = True
			Check_centredesante.Enabled = True
			' A missing key returns the default 0. Only positive values are taken; otherwise
			' remplacepar stays 0, and any row whose Identifiant converts to 0 would then match.
			valeurremplace = GetPrivateProfileInt("general", "remplace", 0, Filenameini)
			If Val(valeurremplace) > 0 Then
				remplacepar = Val(valeurremplace)
			End If
			rs_utilisateurs.MoveFirst()
			Do While Not rs_utilisateurs.EOF
				nbUtilisateurs = nbUtilisateurs + 1
				idtemp = ""
				nometemp = ""
				prenomtemp = ""
				' The fields are read into locals before MoveNext, so the comparison below still
				' uses this row's values.
				idtemp = rs_utilisateurs.Fields.Item("Identifiant").Value
				nometemp = Trim(rs_utilisateurs.Fields.Item("nom").Value)
				prenomtemp = Trim(rs_utilisateurs.Fields.Item("prenom").Value)
				' Each line has the form "Identifiant) nom prenom" with nom and prenom trimmed: id
				' 3 with nom X and prenom Y gives "3) X Y".
				ComboBox_remplacant.Items.Add(idtemp & ") " & nometemp & " " & prenomtemp)
				rs_utilisateurs.MoveNext()
				' Compares the text Identifiant with the integer remplacepar through VB's implicit
				' conversion. When several rows match, the last one wins.
				If idtemp = remplacepar Then
					selectioncombo = idtemp & ") " & nometemp & " " & prenomtemp
				End If
			Loop

		End If
		rs_utilisateurs.Close()
		If selectioncombo <> "" Then
			' Setting Checked from code raises no Click, so the drop-down does not open during
			' loading.
			ComboBox_remplacant.Text = selectioncombo
			Check_remplacant.Checked = True
		End If
	End Sub
	''' <summary>
	''' Checking opens the list so a replacement can be picked at once; unchecking clears the
	''' selected text, which drops the choice.
	''' </summary>
	Private Sub Check_remplacant_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_remplacant.Click
		If Check_remplacant.Checked = True Then
			ComboBox_remplacant.DroppedDown = True
		Else
			ComboBox_remplacant.Text = ""
		End If
		btOK.Tag = True
	End Sub
End Class
