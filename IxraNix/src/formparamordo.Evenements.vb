' Handles the events of a settings form. On load it fills caption labels from resources, reads the
' stored settings with loadini and marks the form unchanged by setting btOK.Tag to False. Most
' edit handlers set btOK.Tag to True, and FormClosing reads that flag to offer saving through
' savini and minute2(1), or to cancel the close. Two control arrays of rich text boxes share
' formatting buttons: main blocks use l_rtf_index and separator boxes use l_sep_index, while
' Shape1 and shapesep move beside the active box as markers. Option4 and Option5 set vordottxdef
' and reload the list when it is enabled.
Option Strict Off
Option Explicit On
Partial Friend Class formparamordo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index into the RichTextBox array that the block buttons act on. It is reset to 0 on load,
    ''' set when a block gains focus, and also set by a separator click.
    ''' </summary>
    Dim l_rtf_index As Short
    ' The separator last clicked, on which the separator buttons act.
    Dim l_sep_index As Short
    ''' <summary>
    ''' When True, the Option4 and Option5 handlers return at once, so those changes neither mark
    ''' the form modified nor show the warning.
    ''' </summary>
    Dim vinload As Boolean
    Private Sub formparamordo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Label6.Text = "IIIIIIIIIIIIIIIIIIIIIIII " & My.Forms.FlashScreen.ChargerRessource(289, "", "", "", "", "") & "jj/MM/aaaa IIIIIIIIIIIIIIIIIIIIIII"
        Label7.Text = "-      " & My.Forms.FlashScreen.ChargerRessource(168, "", "", "", "", "") & "      -"
        Label8.Text = "-      " & My.Forms.FlashScreen.ChargerRessource(169, "", "", "", "", "") & "      -"
        CheckBox_ActiverListeOrdo.Visible = True
        CheckBox_RGPD.Visible = True
        Button_editer.Visible = True
        Label1_medex.Visible = True
        Button_editermedex.Visible = True

        ' Filling controls here can raise the TextChanged handlers below, which set btOK.Tag to
        ' True. Resetting the flag just after loading makes the form start as unmodified.
        loadini()

        btOK.Tag = False
        SSTab3.SelectedIndex = 0
        l_rtf_index = 0
        ' Marks block 0 as current by placing Shape1 9 units above its top. This matches
        ' l_rtf_index being reset to 0.
        Shape1.Top = RichTextBox(l_rtf_index).Top - 9
        CheckTcomp.Visible = True
        CheckTcomp.Enabled = True
    End Sub

    Private Sub formparamordo_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The cancel decision is built in a local variable and written back to the event arguments
        ' only at the end.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' While SSCommand2 is disabled, the form cannot close whatever the user answers below.
        If SSCommand2.Enabled = False Then Cancel = True
        If btOK.Tag Then
            g_MSG_titre = My.Forms.FlashScreen.ChargerRessource(273, "", "", "", "", "")
            g_MSG1 = My.Forms.FlashScreen.ChargerRessource(263, "", "", "", "", "")
            ' 51 is Yes/No/Cancel buttons (3) plus the exclamation icon (48).
            DgDef = CStr(51)
            ' The result is compared as text with the MsgBox button codes: 6 is Yes, 2 is Cancel
            ' and 7 is No.
            Response = CStr(MsgBox(g_MSG1, DgDef, g_MSG_titre))
            Select Case Response
                Case CStr(6) 'ENREGISTRE
                    ' Yes saves the settings and then calls minute2(1), and the close goes ahead.
                    savini()
                    minute2(1)
                Case CStr(2) 'ANNULE
                    Cancel = True
                ' No lets the form close without saving.
                Case CStr(7) 'NE PAS ENREGISTRER
            End Select
        End If
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub nposo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nposo.TextChanged
        btOK.Tag = True

    End Sub
    Private Sub nposo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles nposo.KeyPress
        ' Only backspace (8) and the digits 0 to 9 (48 to 57) are kept. Any other key, for example
        ' "a" (97), becomes 0 and is marked handled, so it never reaches the box.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case 8 'BACK SPACE
            Case 48 To 57 '0 A 9
            Case Else
                KeyAscii = 0
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Option24_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option24.CheckedChanged
        If eventSender.Checked Then
            ' Option 0 disables Text38, and any other option in the array enables it.
            Dim index As Short = Option24.GetIndex(eventSender)
            btOK.Tag = True
            Select Case index
                Case 0
                    Text38.Enabled = False
                Case Else
                    Text38.Enabled = True
            End Select
        End If
    End Sub
    Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
        If vinload = True Then
            Exit Sub
        End If
        If eventSender.Checked Then
            btOK.Tag = True
            ' The warning and the list reload happen only once the form is shown. A change made
            ' before then only marks the form modified.
            If Me.Visible = True Then
                MsgBox("Les modèles d'ordonnances sont differents selon le TTX," & vbCrLf & "Reporter vos modifications si vous les aviez modifié. ", MsgBoxStyle.Critical, "Attention")
                ' Option4 stores "no" in vordottxdef, and Option5 below stores "yes".
                vordottxdef = "no"
                If CheckBox_ActiverListeOrdo.Checked Then
                    loadListViewOrdoType()
                End If
            End If
        End If
    End Sub

    Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
        If vinload = True Then
            Exit Sub
        End If
        If eventSender.Checked Then
            btOK.Tag = True
            If Me.Visible = True Then
                MsgBox("Les modèles d'ordonnances sont differents selon le TTX," & vbCrLf & "Reporter vos modifications si vous les aviez modifiés. ", MsgBoxStyle.Critical, "Attention")
                vordottxdef = "yes"
                If CheckBox_ActiverListeOrdo.Checked Then
                    loadListViewOrdoType()
                End If
            End If
        End If

    End Sub

    Private Sub RichTextBox_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichTextBox.TextChanged
        btOK.Tag = True

    End Sub

    Private Sub RichTextBox_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichTextBox.Click
        Dim Index As Short = RichTextBox.GetIndex(eventSender)
        ' Moves the marker beside the clicked block. The current-block index itself is updated in
        ' the Enter handler, not here.
        Shape1.Top = RichTextBox(Index).Top - 9
    End Sub

    Private Sub RichTextBox_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichTextBox.Enter
        Dim Index As Short = RichTextBox.GetIndex(eventSender)
        l_rtf_index = Index
    End Sub

    Private Sub RichTextBox_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichTextBox.Leave
        Dim Index As Short = RichTextBox.GetIndex(eventSender)
        ' Leading and trailing spaces are dropped on leaving a block; they are cut out of the text so
        ' the formatting of the rest stays.
        TrimRichTextBox(RichTextBox(Index))
    End Sub

    Private Sub RichTextBoxsep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxsep.Click
        Dim Index As Short = RichTextBoxsep.GetIndex(sender)
        l_rtf_index = Index
        ' Places the separator marker 5 units above the clicked separator and remembers it for the
        ' separator buttons. Because l_rtf_index is set too, the block buttons then act on the
        ' block with the same index.
        shapesep.Top = RichTextBoxsep(Index).Top - 5
        shapesep.Tag = Index
        l_sep_index = Index
    End Sub

    Private Sub RichTextBoxsep_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichTextBoxsep.TextChanged
        Dim Index As Short = RichTextBoxsep.GetIndex(eventSender)
        btOK.Tag = True

    End Sub

    Private Sub SSCheck11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck11.Click
        btOK.Tag = True
        If sender.checked Then
            Text39.Enabled = True
            Text40.Enabled = True
            Text41.Enabled = True
            ' Val gives 0 for an empty or non-numeric text. Enabling the option therefore turns ""
            ' into 1, while a value such as "3" is kept.
            If Val(Text40.Text) = 0 Then Text40.Text = 1
        Else
            Text39.Enabled = False
            Text40.Enabled = False
            Text41.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The block buttons SSCommand1, SSCommand5 and SSCommand7 pass codes 1, 2 and 0 to formatRTF
    ''' for the current block. The separator buttons pass the same codes, plus 8, for the current
    ''' separator.
    ''' </summary>
    Private Sub SSCommand1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand1.Click
        formatRTF(1, RichTextBox(l_rtf_index), True)
    End Sub
    Private Sub SSCommand10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand10.Click
        ' Separator buttons do nothing unless separator box 0 is visible, which serves as the test
        ' that separators are shown.
        If RichTextBoxsep(0).Visible Then
            formatRTF(8, RichTextBoxsep(l_sep_index), True)
        End If
    End Sub
    Private Sub SSCommand12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand12.Click
        If RichTextBoxsep(0).Visible Then
            formatRTF(2, RichTextBoxsep(l_sep_index), True)
        End If
    End Sub
    Private Sub SSCommand13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand13.Click
        If RichTextBoxsep(0).Visible Then
            formatRTF(1, RichTextBoxsep(l_sep_index), True)
        End If
    End Sub
    Private Sub SSCommand14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand14.Click
        If RichTextBoxsep(0).Visible Then
            formatRTF(0, RichTextBoxsep(l_sep_index), True)
        End If
    End Sub
    Private Sub SSCommand2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand2.Click
        ' Block alignment is set directly on the selection. Separators go through
        ' Aligment_RichTextBox instead, with codes 1, 2 and 0 for SSCommand3, SSCommand8 and
        ' SSCommand9.
        RichTextBox(l_rtf_index).SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub SSCommand3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand3.Click
        If RichTextBoxsep(0).Visible Then
            Aligment_RichTextBox(RichTextBoxsep(l_sep_index), 1)
        End If
    End Sub

    Private Sub SSCommand4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand4.Click
        RichTextBox(l_rtf_index).SelectionAlignment = HorizontalAlignment.Center
    End Sub
    Private Sub SSCommand5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand5.Click
        formatRTF(2, RichTextBox(l_rtf_index), True)
    End Sub
    Private Sub SSCommand6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand6.Click
        RichTextBox(l_rtf_index).SelectionAlignment = HorizontalAlignment.Right
    End Sub
    Private Sub SSCommand7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand7.Click
        formatRTF(0, RichTextBox(l_rtf_index), True)
    End Sub
    Private Sub SSCommand8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand8.Click
        If RichTextBoxsep(0).Visible Then
            Aligment_RichTextBox(RichTextBoxsep(l_sep_index), 2)
        End If
    End Sub
    Private Sub SSCommand9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand9.Click
        If RichTextBoxsep(0).Visible Then
            Aligment_RichTextBox(RichTextBoxsep(l_sep_index), 0)
        End If
    End Sub

    Private Sub SSPanel7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSPanel7.Click

        ' The Tag keeps the OLE value of the colour before the dialog opens, so the form is marked
        ' modified only if the chosen colour differs. Choosing the same colour leaves the flag as
        ' it was.
        SSPanel7.Tag = System.Drawing.ColorTranslator.ToOle(SSPanel7.BackColor)
        MDIForm1.CMDialog1Color.Color = SSPanel7.BackColor
        ' Cancelling the dialog leaves both the colour and the modified flag untouched.
        If MDIForm1.CMDialog1Color.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        SSPanel7.BackColor = MDIForm1.CMDialog1Color.Color

        ' With Option Strict Off, the Tag holding a number is compared with the string form of the
        ' new OLE value.
        If (SSPanel7.Tag = System.Drawing.ColorTranslator.ToOle(SSPanel7.BackColor).ToString) Then
            'nothing changed
        Else
            btOK.Tag = True

        End If

    End Sub

End Class
