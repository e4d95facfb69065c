' Event handlers for a settings form that tracks unsaved changes through one shared flag: text
' boxes, option buttons and a check box set btOK.Tag to True unless the form-level vinload flag is
' set, so values filled in while the form loads do not count as edits. Fifteen rich text boxes,
' RTB0 to RTB14, share one formatting toolbar. RTB_Enter marks the box being edited by painting
' its background with the OLE color &HC0FFFF and loads that box's formatting into the toolbar
' controls. The format buttons then act on each box carrying that color. Label32 is dragged as a
' right-margin marker whose position sets the right indent of every box, with Label31 bounding it
' on the left.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing
Partial Friend Class FormparamEtete
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ends a press on Label31 by clearing its Tag flag and restoring black text (OLE &amp;H0), the
    ''' same reset Label32_MouseUp does for Label32.
    ''' </summary>
    Private Sub Label31_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label31.MouseUp
        ' Button and Shift rebuild the older numeric codes by integer division of the .NET flag
        ' values: the left button (&H100000) gives 1 and the right gives 2; Shift (&H10000) gives
        ' 1 and Shift+Ctrl gives 3.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Label31.Tag = False
        Label31.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
    End Sub
    ''' <summary>
    ''' Starts a drag of the margin marker: Label32_MouseMove moves the label only while this Tag is
    ''' True. The OLE value &amp;HFF0000 is stored as blue-green-red, so the label turns blue while
    ''' it is held.
    ''' </summary>
    Private Sub Label32_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label32.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000
        Dim X As Single
        Dim Y As Single
        Label32.Tag = True
        Dim Cancel As Object = X
        Label32.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
    End Sub
    ''' <summary>
    ''' X is measured from the label's own left edge, so Label32.Left + X is the pointer position in
    ''' the parent's coordinates, and the label follows the pointer from there.
    ''' </summary>
    Private Sub Label32_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label32.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        If CBool(Label32.Tag) Then
            ' A new position is taken only if it lies left of RTB0's width and right of Label31's
            ' right edge, so the marker can neither leave the text area nor cross Label31.
            If Label32.Left + X < RTB0.Width And Label31.Left + Label31.Width < Label32.Left + X Then
                Label32.Left = Label32.Left + X
                ' The right indent is the gap between the marker and RTB0's width: with RTB0.Width
                ' 500 and a new Label32.Left of 420, every box gets an indent of 80. The same
                ' RTB0-based value is used for all fifteen boxes and affects each box's current
                ' selection.
                RTB0.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB1.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB2.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB3.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB4.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB5.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB6.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB7.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB8.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB9.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB10.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB11.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB12.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB13.SelectionRightIndent = RTB0.Width - Label32.Left
                RTB14.SelectionRightIndent = RTB0.Width - Label32.Left
            Else
                ' A rejected move that is still inside the width can only have crossed Label31, so
                ' the marker snaps to Label31's right edge. No indent is written in these
                ' branches, so the boxes keep the indent from the last accepted move.
                If Label32.Left + X < RTB0.Width Then
                    Label32.Left = Label31.Left + Label31.Width
                Else
                    ' Past the right end, the marker is pinned at RTB0.Width + RTB0.Left -
                    ' (Label32.Width - 6): with Left 10, Width 500 and a label 16 wide, that is
                    ' 500.
                    Label32.Left = RTB0.Width + RTB0.Left - (Label32.Width - 6)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clearing Tag ends the drag, so later mouse moves no longer shift the marker; the text turns
    ''' back to black.
    ''' </summary>
    Private Sub Label32_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label32.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Label32.Tag = False
        Label32.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
    End Sub
    ''' <summary>
    ''' Only the button that becomes checked sets the flag, because the button being unchecked in
    ''' the same group raises CheckedChanged too. Checked is read late-bound on the Object sender.
    ''' The other option handlers below follow this same rule.
    ''' </summary>
    Private Sub Option10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option10.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option11.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option12_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option12.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option13_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option13.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option16_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option16.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option17_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option17.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option18_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option18.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option19_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option19.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option20_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option20.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option6.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option7.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option8.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub Option9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option9.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub OptionAcourrier_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionAcourrier.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub OptionAcro_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionAcro.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub OptionScourrier_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionScourrier.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    Private Sub OptionScro_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionScro.CheckedChanged
        If eventSender.Checked Then
            If vinload Then Exit Sub
            btOK.Tag = True
        End If
    End Sub
    ''' <summary>
    ''' No Handles clause is attached, so this runs only if it is wired up with AddHandler; when it
    ''' runs, it applies the same vinload rule as the other change handlers.
    ''' </summary>
    Private Sub RichTextBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Takes the box itself rather than event arguments, so each box's own event passes it in. A
    ''' box already painted &amp;HC0FFFF is treated as active and left alone, so re-entering it does
    ''' not reload the toolbar. RTB_refresh runs before the new box is painted.
    ''' </summary>
    Private Sub RTB_Enter(ByVal l_RTB As System.Windows.Forms.RichTextBox)
        If l_RTB.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then Exit Sub
        RTB_refresh()
        l_RTB.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        ' The caret is saved because the whole text is selected next, so that the toolbar shows
        ' the formatting of the entire content rather than the formatting at the caret.
        Dim l_caret As Integer = l_RTB.SelectionStart
        l_RTB.SelectionStart = 0
        l_RTB.SelectionLength = Len(l_RTB.Text)
        Try
            ' The toolbar is loaded in this order: color into BtColor, point size as text into
            ' Combo5, and font name into Label40.
            BtColor.ForeColor = l_RTB.SelectionColor
            ' SelectionFont is Nothing when the selection mixes fonts. The resulting exception
            ' lands in the Catch, and every later step in the Try is skipped; the selection is
            ' still collapsed after it.
            Combo5.Text = CStr(l_RTB.SelectionFont.SizeInPoints)
            Label40.Text = l_RTB.SelectionFont.Name
            ' Because the whole text is selected, SelectionStart is 0 here, so SSCommand1.Tag
            ' receives 0.
            SSCommand1.Tag = l_RTB.SelectionStart
            If Not IsDBNull(l_RTB.SelectionFont.Bold) Then
                ' SSCommand1 and SSCommand5 show the current bold and italic state through their
                ' own font style; these are also the buttons whose clicks call format_g and
                ' format_i. Each new Font replaces the button's whole style, so the bold button
                ' shows either bold or regular, never both bold and italic.
                SSCommand1.Font = New System.Drawing.Font(SSCommand1.Font, If(l_RTB.SelectionFont.Bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular))
            End If

            SSCommand5.Font = New System.Drawing.Font(SSCommand5.Font, If(l_RTB.SelectionFont.Italic, System.Drawing.FontStyle.Italic, System.Drawing.FontStyle.Regular))
        Catch ex As Exception
        End Try
        ' Collapses the selection again at the caret so that typing does not replace the whole text.
        l_RTB.Select(l_caret, 0)
    End Sub
    Private Sub RichTextBox1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    ''' <summary>
    ''' A Static variable is initialised only once, with the tab index seen on the first call, and
    ''' it keeps its value across later calls.
    ''' </summary>
    Private Sub sstab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sstab1.SelectedIndexChanged
        Static ci As Short = sstab1.SelectedIndex
        ' Any error while clicking or focusing jumps to L0, where Resume Next continues after the
        ' failing statement. A control that cannot take focus therefore does not raise an error
        ' out of the tab change.
        On Error GoTo L0
        ' Focus moves only while the form is shown, so a tab set during setup does not click or
        ' focus anything.
        If Me.Visible Then
            Select Case sstab1.SelectedIndex
                Case 0
                    ' Tab 0 clicks _PanelETT_0, which runs its Click handler, instead of just
                    ' focusing it; tab 6 matches a Case but does nothing.
                    _PanelETT_0.PerformClick()
                Case 1
                    _SSOption1_0.Focus()
                Case 2
                    Combo21.Focus()
                Case 3
                    Combo22.Focus()
                Case 4
                    Checkcertifdef.Focus()
                Case 5
                    Checkcorresdef.Focus()
                Case 6
            End Select
        End If
        ' Exit Sub keeps normal execution out of the error label below.
        Exit Sub
L0:
        Resume Next
        ci = sstab1.SelectedIndex
    End Sub
    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    Private Sub Text3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Leave
        ' Text3 is a control array; GetIndex finds which element lost focus, and each index has
        ' its own default text.
        Dim Index As Short = Text3.GetIndex(eventSender)
        With Text3(Index)
            Select Case Index
                Case 0
                    ' A value that is blank after trimming is replaced by that index's default, so
                    ' none of the four names is ever left empty when focus leaves it.
                    If Trim(.Text) = "" Then
                        Text3(Index).Text = "C.R.O"
                    End If
                    ' majfirst is applied only when findword(".", text) returns False. The default
                    ' "C.R.O" is set before this test, so a restored default also goes through the
                    ' test.
                    If findword(".", Text3(Index).Text) = False Then
                        Text3(Index).Text = majfirst(Text3(Index).Text)
                    End If
                    ' namecrochange runs on every exit from index 0, after the default and
                    ' majfirst steps, so it always sees the final text.
                    namecrochange()
                Case 1
                    If Trim(.Text) = "" Then
                        Text3(Index).Text = "Nouveau C.R.O"
                    End If
                Case 2
                    If Trim(.Text) = "" Then
                        Text3(Index).Text = "Anciens C.R.O"
                    End If
                Case 3
                    If Trim(.Text) = "" Then
                        Text3(Index).Text = "C.R.O types"
                    End If
            End Select
        End With
    End Sub
    Private Sub Text43_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text43.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    Private Sub TextMotif_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextMotif.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    Private Sub TextMotif2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextMotif2.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    Private Sub TextMotif3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextMotif3.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    Private Sub TextMotif4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextMotif4.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    Private Sub TextTitre_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextTitre.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    Private Sub TextTitre2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextTitre2.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Shows or hides four Text3 boxes and three Label7 labels together, matching the check box.
    ''' namecrochange is called before the vinload test, so it also runs during loading; the loading
    ''' check skips only the change flag.
    ''' </summary>
    Private Sub SSCheck1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck1.Click
        _Text3_0.Visible = SSCheck1.Checked
        _Text3_1.Visible = SSCheck1.Checked
        _Text3_2.Visible = SSCheck1.Checked
        _Text3_3.Visible = SSCheck1.Checked
        _Label7_0.Visible = SSCheck1.Checked
        _Label7_1.Visible = SSCheck1.Checked
        _Label7_2.Visible = SSCheck1.Checked
        namecrochange()
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Applies format_g only to boxes painted the active color &amp;HC0FFFF by RTB_Enter; if no box
    ''' carries that color, the click changes nothing.
    ''' </summary>
    Private Sub SSCommand1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand1.Click
        If RTB0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB0)
        If RTB1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB1)
        If RTB2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB2)
        If RTB3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB3)
        If RTB4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB4)
        If RTB5.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB5)
        If RTB6.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB6)
        If RTB7.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB7)
        If RTB8.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB8)
        If RTB9.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB9)
        If RTB10.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB10)
        If RTB11.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB11)
        If RTB12.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB12)
        If RTB13.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB13)
        If RTB14.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_g(RTB14)
    End Sub
    ''' <summary>
    ''' The same scan of the active color as in SSCommand1_Click, here calling format_AG;
    ''' SSCommand4, SSCommand5 and SSCommand6 repeat it with format_AC, format_i and format_AD.
    ''' </summary>
    Private Sub SSCommand3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand3.Click
        If RTB0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB0)
        If RTB1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB1)
        If RTB2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB2)
        If RTB3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB3)
        If RTB4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB4)
        If RTB5.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB5)
        If RTB6.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB6)
        If RTB7.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB7)
        If RTB8.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB8)
        If RTB9.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB9)
        If RTB10.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB10)
        If RTB11.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB11)
        If RTB12.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB12)
        If RTB13.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB13)
        If RTB14.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AG(RTB14)
    End Sub
    Private Sub SSCommand4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand4.Click
        If RTB0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB0)
        If RTB1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB1)
        If RTB2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB2)
        If RTB3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB3)
        If RTB4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB4)
        If RTB5.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB5)
        If RTB6.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB6)
        If RTB7.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB7)
        If RTB8.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB8)
        If RTB9.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB9)
        If RTB10.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB10)
        If RTB11.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB11)
        If RTB12.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB12)
        If RTB13.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB13)
        If RTB14.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AC(RTB14)
    End Sub
    Private Sub SSCommand5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand5.Click
        If RTB0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB0)
        If RTB1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB1)
        If RTB2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB2)
        If RTB3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB3)
        If RTB4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB4)
        If RTB5.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB5)
        If RTB6.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB6)
        If RTB7.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB7)
        If RTB8.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB8)
        If RTB9.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB9)
        If RTB10.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB10)
        If RTB11.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB11)
        If RTB12.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB12)
        If RTB13.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB13)
        If RTB14.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_i(RTB14)
    End Sub
    Private Sub SSCommand6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand6.Click
        If RTB0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB0)
        If RTB1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB1)
        If RTB2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB2)
        If RTB3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB3)
        If RTB4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB4)
        If RTB5.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB5)
        If RTB6.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB6)
        If RTB7.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB7)
        If RTB8.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB8)
        If RTB9.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB9)
        If RTB10.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB10)
        If RTB11.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB11)
        If RTB12.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB12)
        If RTB13.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB13)
        If RTB14.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_AD(RTB14)
    End Sub
    ''' <summary>
    ''' Unlike the format buttons, alignment ignores the active color and is set on the current
    ''' selection of all fifteen boxes. Each box aligns whatever text was last selected in it.
    ''' </summary>
    Private Sub SSCommand7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand7.Click
        RTB0.SelectionAlignment = HorizontalAlignment.Right
        RTB1.SelectionAlignment = HorizontalAlignment.Right
        RTB2.SelectionAlignment = HorizontalAlignment.Right
        RTB3.SelectionAlignment = HorizontalAlignment.Right
        RTB4.SelectionAlignment = HorizontalAlignment.Right
        RTB5.SelectionAlignment = HorizontalAlignment.Right
        RTB6.SelectionAlignment = HorizontalAlignment.Right
        RTB7.SelectionAlignment = HorizontalAlignment.Right
        RTB8.SelectionAlignment = HorizontalAlignment.Right
        RTB9.SelectionAlignment = HorizontalAlignment.Right
        RTB10.SelectionAlignment = HorizontalAlignment.Right
        RTB11.SelectionAlignment = HorizontalAlignment.Right
        RTB12.SelectionAlignment = HorizontalAlignment.Right
        RTB13.SelectionAlignment = HorizontalAlignment.Right
        RTB14.SelectionAlignment = HorizontalAlignment.Right
    End Sub
    Private Sub SSCommand8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand8.Click
        ' Same fifteen-box pattern as SSCommand7_Click, setting centred alignment instead.
        RTB0.SelectionAlignment = HorizontalAlignment.Center
        RTB1.SelectionAlignment = HorizontalAlignment.Center
        RTB2.SelectionAlignment = HorizontalAlignment.Center
        RTB3.SelectionAlignment = HorizontalAlignment.Center
        RTB4.SelectionAlignment = HorizontalAlignment.Center
        RTB5.SelectionAlignment = HorizontalAlignment.Center
        RTB6.SelectionAlignment = HorizontalAlignment.Center
        RTB7.SelectionAlignment = HorizontalAlignment.Center
        RTB8.SelectionAlignment = HorizontalAlignment.Center
        RTB9.SelectionAlignment = HorizontalAlignment.Center
        RTB10.SelectionAlignment = HorizontalAlignment.Center
        RTB11.SelectionAlignment = HorizontalAlignment.Center
        RTB12.SelectionAlignment = HorizontalAlignment.Center
        RTB13.SelectionAlignment = HorizontalAlignment.Center
        RTB14.SelectionAlignment = HorizontalAlignment.Center
    End Sub
    Private Sub SSCommand9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand9.Click
        ' Same fifteen-box pattern again, setting left alignment, the third of the three alignment
        ' buttons.
        RTB0.SelectionAlignment = HorizontalAlignment.Left
        RTB1.SelectionAlignment = HorizontalAlignment.Left
        RTB2.SelectionAlignment = HorizontalAlignment.Left
        RTB3.SelectionAlignment = HorizontalAlignment.Left
        RTB4.SelectionAlignment = HorizontalAlignment.Left
        RTB5.SelectionAlignment = HorizontalAlignment.Left
        RTB6.SelectionAlignment = HorizontalAlignment.Left
        RTB7.SelectionAlignment = HorizontalAlignment.Left
        RTB8.SelectionAlignment = HorizontalAlignment.Left
        RTB9.SelectionAlignment = HorizontalAlignment.Left
        RTB10.SelectionAlignment = HorizontalAlignment.Left
        RTB11.SelectionAlignment = HorizontalAlignment.Left
        RTB12.SelectionAlignment = HorizontalAlignment.Left
        RTB13.SelectionAlignment = HorizontalAlignment.Left
        RTB14.SelectionAlignment = HorizontalAlignment.Left
    End Sub
    Private Sub _SSOption1_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SSOption1_0.CheckedChanged

    End Sub

    Private Sub _RichTextBox1_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub _SSOption1_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSOption1_0.Click
        ' Moves Command4 to the Top of the clicked option so that it lines up with that row; only
        ' the vertical position changes, and the two handlers below do the same for their own
        ' options.
        Command4.Top = _SSOption1_0.Top
    End Sub

    Private Sub _SSOption1_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSOption1_1.Click
        Command4.Top = _SSOption1_1.Top
    End Sub

    Private Sub _SSOption1_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSOption1_2.Click
        Command4.Top = _SSOption1_2.Top
    End Sub

End Class
