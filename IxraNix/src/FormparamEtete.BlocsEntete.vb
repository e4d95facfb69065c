' Event handlers for a settings form that edits fifteen rich-text header blocks (RTB0 to RTB14)
' and a set of option fields. Formatting of a whole block goes through the format_ helpers. Each
' one stores the caret in SSCommand1.Tag, selects all text, applies one change either directly or
' through formatRTF, then restores the caret and focus. Nearly every edit handler sets btOK.Tag to
' True as a modified flag, and most skip that while vinload is True, so values written during
' loading do not count as user edits. BtColor_Click finds its target blocks by background colour,
' which RTB_refresh resets. The ListView2 popup lets Button1 to Button6 pick an image, and it
' carries the calling button's name in ListView2.Tag from opening to click.
Imports System.Drawing.Printing

Partial Class FormparamEtete
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a type, so it is an Object. The format_ helpers take a parameter with the
    ''' same name, which hides this field inside them.
    ''' </summary>
    Private l_RTB

    ''' <summary>
    ''' Moves Command4 to the option's vertical position so it lines up beside the chosen option.
    ''' The handler for _SSOption1_4 does the same for that option.
    ''' </summary>
    Private Sub _SSOption1_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _SSOption1_3.Click
        Command4.Top = _SSOption1_3.Top
    End Sub

    Private Sub _SSOption1_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _SSOption1_4.Click
        Command4.Top = _SSOption1_4.Top
    End Sub

    ''' <summary>
    ''' Applies one formatting action, chosen by l_index, to l_control's current selection. It can
    ''' also run the shared font and colour dialogs on MDIForm1, undo or redo, or step the zoom.
    ''' When l_allselect is True the whole text is selected first. Because the parameter is ByRef,
    ''' the caller's variable is passed through, not a copy of the reference.
    ''' </summary>
    Private Sub formatRTF(ByVal l_index As Short, ByRef l_control As RichTextBox, ByVal l_allselect As Boolean)
        Dim l_police As Font
        ' The font is read before the selection may be widened below. Every Xor toggle therefore
        ' starts from the style of the selection as it stood on entry. The format_ callers select
        ' everything beforehand, so for them this is the font of the whole text.
        l_police = l_control.SelectionFont
        ' TypeName gives the runtime class name, so an instance of a class derived from
        ' RichTextBox returns here without any change.
        If TypeName(l_control) <> "RichTextBox" Then Exit Sub
        If l_allselect = True Then
            l_control.SelectionStart = 0
            l_control.SelectionLength = Len(l_control.Text)
        Else
        End If
        ' From here on, a runtime error jumps to ERR_FORMATRTF rather than propagating to the
        ' caller.
        On Error GoTo ERR_FORMATRTF
'    Perform the required formatting task.
        Select Case l_index
            ' Xor flips a single style bit and keeps the rest. For example, Bold+Italic Xor Bold
            ' gives Italic, and Italic Xor Bold gives Bold+Italic. Applying the same case twice
            ' restores the original style.
            Case 0
                '    Selection change - BOLD
                l_control.SelectionFont = New Font(l_police, l_police.Style Xor FontStyle.Bold)
            Case 1
                '    Selection change - UNDERLINe
                l_control.SelectionFont = New Font(l_police, l_police.Style Xor FontStyle.Underline)
            Case 2
                '    Selection change - ITALIC
                l_control.SelectionFont = New Font(l_police, l_police.Style Xor FontStyle.Italic)
            Case 3
                '   Selection change - FONT
            Case 4
                '    Selection change - LEFT align
                l_control.SelectionAlignment = HorizontalAlignment.Left
            Case 5
                '    Selection change - Right Align
                l_control.SelectionAlignment = HorizontalAlignment.Right
            Case 6
                '    Selection change - CENTER align
                l_control.SelectionAlignment = HorizontalAlignment.Center
            Case 7
                '    Selection change - strikethru
                l_control.SelectionFont = New Font(l_police, l_police.Style Xor FontStyle.Strikeout)

            ' The dialog starts from the selection's font, but the chosen font is assigned to the
            ' control's Font, which restyles the entire block and not only the selection.
            ' Cancelling leaves everything unchanged.
            Case 8
                '    Show the font common-dialog
                MDIForm1.CMDialog1Font.Font = l_control.SelectionFont
                If MDIForm1.CMDialog1Font.ShowDialog() = DialogResult.OK Then
                    Dim fontsel As Font
                    fontsel = MDIForm1.CMDialog1Font.Font
                    l_control.Font = fontsel
                End If
            Case 9
                '    Show the colour common-dialog
                MDIForm1.CMDialog1Color.FullOpen = True
                ' IsDBNull is True only for DBNull.Value. A Color value never is, so the dialog
                ' always opens on the current selection colour.
                If Not (IsDBNull(l_control.SelectionColor)) Then
                    MDIForm1.CMDialog1Color.Color = l_control.SelectionColor
                End If
                If MDIForm1.CMDialog1Color.ShowDialog() = DialogResult.OK Then
                    l_control.SelectionColor = MDIForm1.CMDialog1Color.Color
                End If
            Case 10
                '    Show the hilight (background) colour common-dialog
                MDIForm1.CMDialog1Color.FullOpen = True
                ' The same test as in case 9, applied to the selection's background colour.
                If Not (IsDBNull(l_control.SelectionBackColor)) Then
                    MDIForm1.CMDialog1Color.Color = l_control.SelectionBackColor
                End If
                If MDIForm1.CMDialog1Color.ShowDialog() = DialogResult.OK Then
                    l_control.SelectionBackColor = MDIForm1.CMDialog1Color.Color
                End If
            Case 11
            Case 12
                l_control.Undo()
            Case 13
                l_control.Redo()
            ' ZoomFactor moves in whole steps of 1. Zoom out only happens while the factor is
            ' above 1, so a factor of 1 stays at 1.
            Case 14 ' zoom moins
                If l_control.ZoomFactor > 1 Then
                    l_control.ZoomFactor = l_control.ZoomFactor - 1
                End If
            Case 15 ' Zoom plus
                If l_control.ZoomFactor < 65 Then
                    l_control.ZoomFactor = l_control.ZoomFactor + 1
                Else
                    Exit Sub
                End If
        End Select
        Exit Sub
' Error handler for all cases above. It is reached only through the On Error jump, because the
' normal path ends with Exit Sub.
ERR_FORMATRTF:
        Select Case Err.Number
            ' Error 13 is a type mismatch. Resume Next continues with the statement after the one
            ' that failed, so the rest of the case still runs.
            Case 13
                Resume Next
            Case Else
        End Select
        ' After a select-all, SelectionStart is 0, so this sets SelectionLength to 0 and collapses
        ' the selection to the start of the text.
        If l_allselect = True Then
            l_control.SelectionLength = l_control.SelectionStart
        Else
        End If
    End Sub

    ''' <summary>
    ''' While vinload is True, the form is filling its controls, and a text change must not mark the
    ''' settings as modified. Afterwards, any edit sets btOK.Tag to True. The same pattern repeats
    ''' in the other change handlers below.
    ''' </summary>
    Private Sub _Text3_0_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _Text3_0.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub _Text3_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _Text3_1.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub _Text3_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _Text3_2.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub _Text3_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _Text3_3.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' Each block's Enter event goes to the shared RTB_Enter with its own control, so per-block
    ''' behaviour lives in one place.
    ''' </summary>
    Private Sub RTB0_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB0.Enter
        RTB_Enter(RTB0)

    End Sub

    Private Sub RTB1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB1.Enter
        RTB_Enter(RTB1)
    End Sub

    Private Sub RTB2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB2.Enter
        RTB_Enter(RTB2)
    End Sub

    Private Sub RTB3_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB3.Enter
        RTB_Enter(RTB3)
    End Sub

    Private Sub RTB4_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB4.Enter
        RTB_Enter(RTB4)
    End Sub

    Private Sub RTB5_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB5.Enter
        RTB_Enter(RTB5)
    End Sub

    Private Sub RTB6_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB6.Enter
        RTB_Enter(RTB6)
    End Sub

    Private Sub RTB7_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB7.Enter
        RTB_Enter(RTB7)
    End Sub

    Private Sub RTB8_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB8.Enter
        RTB_Enter(RTB8)
    End Sub

    Private Sub RTB9_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB9.Enter
        RTB_Enter(RTB9)
    End Sub

    Private Sub RTB10_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB10.Enter
        RTB_Enter(RTB10)
    End Sub

    Private Sub RTB11_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB11.Enter
        RTB_Enter(RTB11)
    End Sub

    Private Sub RTB12_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB12.Enter
        RTB_Enter(RTB12)
    End Sub

    Private Sub RTB13_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB13.Enter
        RTB_Enter(RTB13)
    End Sub

    Private Sub RTB14_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RTB14.Enter
        RTB_Enter(RTB14)
    End Sub

    ''' <summary>
    ''' Clicking the panel around a block calls RTB_Enter with the same control, so clicking the
    ''' frame acts like entering the block.
    ''' </summary>
    Private Sub _SSPanelETT_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_0.Click
        RTB_Enter(RTB0)
    End Sub

    Private Sub _SSPanelETT_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_1.Click
        RTB_Enter(RTB1)
    End Sub

    Private Sub _SSPanelETT_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_2.Click
        RTB_Enter(RTB2)
    End Sub

    Private Sub _SSPanelETT_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_3.Click
        RTB_Enter(RTB3)
    End Sub

    Private Sub _SSPanelETT_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_4.Click
        RTB_Enter(RTB4)
    End Sub

    Private Sub _SSPanelETT_5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_5.Click
        RTB_Enter(RTB5)
    End Sub

    Private Sub _SSPanelETT_6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_6.Click
        RTB_Enter(RTB6)
    End Sub

    Private Sub _SSPanelETT_7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_7.Click
        RTB_Enter(RTB7)
    End Sub

    Private Sub _SSPanelETT_8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_8.Click
        RTB_Enter(RTB8)
    End Sub

    Private Sub _SSPanelETT_9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_9.Click
        RTB_Enter(RTB9)
    End Sub

    Private Sub _SSPanelETT_10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_10.Click
        RTB_Enter(RTB10)
    End Sub

    Private Sub _SSPanelETT_11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_11.Click
        RTB_Enter(RTB11)
    End Sub

    Private Sub _SSPanelETT_12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_12.Click
        RTB_Enter(RTB12)
    End Sub

    Private Sub _SSPanelETT_13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_13.Click
        RTB_Enter(RTB13)
    End Sub

    Private Sub _SSPanelETT_14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _PanelETT_14.Click
        RTB_Enter(RTB14)
    End Sub

    Private Sub RTB_refresh()
        ' Gives every block the same plain background again. This clears the highlight colour that
        ' BtColor_Click uses to find the block to recolour.
        ' The window colour (OLE &H80000005): Mono's FromOle reads no system colour and gave black.
        RTB0.BackColor = System.Drawing.SystemColors.Window
        RTB1.BackColor = System.Drawing.SystemColors.Window
        RTB2.BackColor = System.Drawing.SystemColors.Window
        RTB3.BackColor = System.Drawing.SystemColors.Window
        RTB4.BackColor = System.Drawing.SystemColors.Window
        RTB5.BackColor = System.Drawing.SystemColors.Window
        RTB6.BackColor = System.Drawing.SystemColors.Window
        RTB7.BackColor = System.Drawing.SystemColors.Window
        RTB8.BackColor = System.Drawing.SystemColors.Window
        RTB9.BackColor = System.Drawing.SystemColors.Window
        RTB10.BackColor = System.Drawing.SystemColors.Window
        RTB11.BackColor = System.Drawing.SystemColors.Window
        RTB12.BackColor = System.Drawing.SystemColors.Window
        RTB13.BackColor = System.Drawing.SystemColors.Window
        RTB14.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Toggles bold on the whole block. The allselect argument is True only when the text is not
    ''' bold. That makes no difference here, because the text is already fully selected and the Xor
    ''' in formatRTF flips bold either way. Example: plain text becomes bold, and bold text becomes
    ''' plain.
    ''' </summary>
    Private Sub format_g(ByVal l_RTB As RichTextBox)
        ' SSCommand1.Tag holds the caret position across the reformat. Selecting all text moves
        ' the caret, and the position is restored from this value at the end.
        SSCommand1.Tag = l_RTB.SelectionStart
        l_RTB.SelectionStart = 0
        l_RTB.SelectionLength = Len(l_RTB.Text)

        formatRTF(0, l_RTB, Not l_RTB.SelectionFont.Bold)

        ' The selection is collapsed before the caret is restored, so the whole text does not stay
        ' highlighted.
        l_RTB.SelectionLength = 0
        l_RTB.SelectionStart = SSCommand1.Tag
        l_RTB.Focus()
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' Toggles italic on the whole block in the same way format_g toggles bold, using case 2 of
    ''' formatRTF.
    ''' </summary>
    Private Sub format_i(ByVal l_RTB As RichTextBox)
        SSCommand1.Tag = l_RTB.SelectionStart
        l_RTB.SelectionStart = 0
        l_RTB.SelectionLength = Len(l_RTB.Text)

        formatRTF(2, l_RTB, Not l_RTB.SelectionFont.Italic)

        l_RTB.SelectionLength = 0
        l_RTB.SelectionStart = SSCommand1.Tag
        l_RTB.Focus()
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' Left-aligns every paragraph of the block by selecting all text first. format_AC and
    ''' format_AD follow the same steps for centre and right alignment.
    ''' </summary>
    Private Sub format_AG(ByVal l_RTB As RichTextBox)
        SSCommand1.Tag = l_RTB.SelectionStart
        l_RTB.SelectionStart = 0
        l_RTB.SelectionLength = Len(l_RTB.Text)

        l_RTB.SelectionAlignment = HorizontalAlignment.Left

        l_RTB.SelectionLength = 0
        l_RTB.SelectionStart = SSCommand1.Tag
        l_RTB.Focus()
        btOK.Tag = True
    End Sub

    Private Sub format_AC(ByVal l_RTB As RichTextBox)
        SSCommand1.Tag = l_RTB.SelectionStart
        l_RTB.SelectionStart = 0
        l_RTB.SelectionLength = Len(l_RTB.Text)

        l_RTB.SelectionAlignment = HorizontalAlignment.Center

        l_RTB.SelectionLength = 0
        l_RTB.SelectionStart = SSCommand1.Tag
        l_RTB.Focus()
        btOK.Tag = True
    End Sub

    Private Sub format_AD(ByVal l_RTB As RichTextBox)
        SSCommand1.Tag = l_RTB.SelectionStart
        l_RTB.SelectionStart = 0
        l_RTB.SelectionLength = Len(l_RTB.Text)

        l_RTB.SelectionAlignment = HorizontalAlignment.Right

        l_RTB.SelectionLength = 0
        l_RTB.SelectionStart = SSCommand1.Tag
        l_RTB.Focus()
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' Opens the font dialog for the block. The chosen font replaces the control's Font, and
    ''' Label40 then shows its name. If the dialog is cancelled, Label40 still shows the unchanged
    ''' control font name.
    ''' </summary>
    Private Sub format_Police(ByVal l_RTB As RichTextBox)
        SSCommand1.Tag = l_RTB.SelectionStart
        l_RTB.SelectAll()
        formatRTF(8, l_RTB, False)

        Label40.Text = l_RTB.Font.Name

        l_RTB.SelectionLength = 0
        l_RTB.SelectionStart = SSCommand1.Tag
        l_RTB.Focus()
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' Sets the whole block to the size typed in Combo5 and keeps bold and italic. A new Font built
    ''' from only a name and a size has regular style. Bold and italic are therefore read first and
    ''' then reapplied.
    ''' </summary>
    Private Sub format_taille(ByVal l_RTB As RichTextBox)
        Dim l_FontGras As Boolean
        Dim l_FontItalic As Boolean

        SSCommand1.Tag = l_RTB.SelectionStart
        l_RTB.SelectionStart = 0
        l_RTB.SelectionLength = Len(l_RTB.Text)

        l_FontGras = l_RTB.SelectionFont.Bold
        l_FontItalic = l_RTB.SelectionFont.Italic
        ' CDec parses Combo5.Text with the current culture. Text that is not numeric raises an
        ' error here, and this method has no handler for it. The Decimal is then widened to the
        ' Single the Font constructor takes.
        l_RTB.SelectionFont = New Font(l_RTB.SelectionFont.Name, CDec(Combo5.Text))
        ' The new font is regular, so the Xor in formatRTF turns bold back on. Example: a bold
        ' 10-point block set to 12 becomes regular 12, then bold 12.
        If l_FontGras = True Then formatRTF(0, l_RTB, l_FontGras)
        If l_FontItalic = True Then formatRTF(2, l_RTB, l_FontItalic)

        l_RTB.SelectionLength = 0
        l_RTB.SelectionStart = SSCommand1.Tag
        l_RTB.Focus()
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' Opens the colour dialog for the whole block's text. BtColor's text colour then mirrors the
    ''' block's colour as a visual cue.
    ''' </summary>
    Private Sub format_couleur(ByVal l_RTB As RichTextBox)

        SSCommand1.Tag = l_RTB.SelectionStart
        l_RTB.SelectAll()
        formatRTF(9, l_RTB, False)
        ' This is read after the dialog, so after a cancel it shows the block's existing colour.
        BtColor.ForeColor = l_RTB.SelectionColor
        l_RTB.SelectionLength = 0
        l_RTB.SelectionStart = SSCommand1.Tag
        l_RTB.Focus()
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' The same vinload guard as the other change handlers, applied to each header block's text.
    ''' </summary>
    Private Sub RTB0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB0.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB1.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB2.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB3.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB4.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB5.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB6.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB7.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB8.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB09_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTB9.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTB10.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTB11.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTB12.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTB13.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RTB14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTB14.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Recolours the text of every block whose background equals the marker colour built from
    ''' &amp;HC0FFFF. If several blocks carry that colour, the dialog opens once for each, in order
    ''' from RTB0 to RTB14. If none do, nothing happens apart from the cursor change.
    ''' </summary>
    Private Sub BtColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtColor.Click
        ' The wait cursor is set for the duration of the dialogs and put back to the default at
        ' the end.
        Cursor.Current = Cursors.WaitCursor
        If RTB0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB0)
        If RTB1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB1)
        If RTB2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB2)
        If RTB3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB3)
        If RTB4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB4)
        If RTB5.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB5)
        If RTB6.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB6)
        If RTB7.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB7)
        If RTB8.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB8)
        If RTB9.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB9)
        If RTB10.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB10)
        If RTB11.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB11)
        If RTB12.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB12)
        If RTB13.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB13)
        If RTB14.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF) Then format_couleur(RTB14)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Command19_DragLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Command19.DragLeave

    End Sub
    ''' <summary>
    ''' The Enter key character has code 13, which equals Keys.Enter. On that key a Tab keystroke is
    ''' sent, so focus moves to the next control in tab order. The same handler repeats for each
    ''' block.
    ''' </summary>
    Private Sub RTB0_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB0.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")

        End If
    End Sub

    Private Sub RTB1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB1.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB2.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB3.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB4_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB4.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB5_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB5.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB6_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB6.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB7_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB7.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB8_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB8.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB9_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB9.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB10_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB10.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB11_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB11.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB12_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB12.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB13_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB13.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub RTB14_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RTB14.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub


    ''' <summary>
    ''' The two radio buttons mark the form as modified only after loading has finished.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton2.CheckedChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button_1to6_Click(Button1)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button_1to6_Click(Button2)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button_1to6_Click(Button3)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button_1to6_Click(Button4)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button_1to6_Click(Button5)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Button_1to6_Click(Button6)
    End Sub

    ''' <summary>
    ''' Opens the ListView2 image picker just below l_Button. The entry matching the button's
    ''' current image is checked first, and ListView2.Tag records which button opened the picker, so
    ''' ListView2_Click knows which one to update.
    ''' </summary>
    Public Sub Button_1to6_Click(ByVal l_Button As Button)

        Dim l_Obj As ListViewItem
        ' Clears all checks first, so at most one entry is checked after the Select below.
        ListView2.BackColor = SystemColors.Menu
        For Each l_Obj In ListView2.CheckedItems
            l_Obj.Checked = False
        Next
        ' Maps the button's ImageIndex to a list position. For example, image 0 checks item 4 and
        ' image 1 checks item 0. Any ImageIndex outside 0 to 4 leaves no item checked.
        Select Case l_Button.ImageIndex
            Case 0
                ListView2.Items(4).Checked = True
            Case 1
                ListView2.Items(0).Checked = True
            Case 2
                ListView2.Items(3).Checked = True
            Case 3
                ListView2.Items(1).Checked = True
            Case 4
                ListView2.Items(2).Checked = True
        End Select
        ' The name string stored here is matched in ListView2_Click.
        ListView2.Tag = l_Button.Name
        ' Aligns the list's right edge with the button's right edge, then shifts it by 3. Example:
        ' button Left 100, button width 30, list width 120 gives sstab1.Left + 100 - 90 + 3, which
        ' is sstab1.Left + 13.
        ListView2.Left = sstab1.Left + (l_Button.Left - (ListView2.Width - l_Button.Width)) + 3
        ' The difference between the tab control height and the page height is the height of the
        ' tab headers above the page. Adding the button's bottom edge places the list just under
        ' the button, raised by 6.
        ListView2.Top = sstab1.Top + (sstab1.Height - _sstab1_TabPage0.Height) + l_Button.Top + l_Button.Height - 6
        ListView2.Visible = True
        ListView2.BringToFront()
    End Sub


    ''' <summary>
    ''' Works out which row is under the mouse from the Y coordinate and gives it focus, so that the
    ''' following Click reads that row. The method assumes all rows have the height of the first,
    ''' and it needs at least one item.
    ''' </summary>
    Private Sub ListView2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDown
        Dim A As Integer
        Dim Y As Integer
        Dim ItemDimensions As System.Drawing.Rectangle
        A = e.Y
        ItemDimensions = ListView2.Items(0).GetBounds(ItemBoundsPortion.Entire)
        Y = ItemDimensions.Height
        ' Int rounds down. Example: with rows 17 pixels high, e.Y = 40 gives 40/17 ≈ 2.35, so row
        ' 2.
        A = Int(A / Y)
        ' A press below the last row, such as e.Y = 120 with 5 rows of 17 pixels (row 7), selects
        ' the last row.
        If A < ListView2.Items.Count Then
            ListView2.Items(A).Focused = True
        Else
            ListView2.Items(ListView2.Items.Count - 1).Focused = True
        End If
    End Sub


    ''' <summary>
    ''' Copies the focused row's image to the button whose name was stored in ListView2.Tag, hides
    ''' the picker and marks the form modified. A Tag matching none of the six names changes no
    ''' button but still marks the form modified.
    ''' </summary>
    Private Sub ListView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.Click
        Dim A As Integer
        Dim l_button As Object
        ' FocusedItem is set by ListView2_MouseDown just before the click.
        A = ListView2.FocusedItem.ImageIndex
        l_button = ListView2.Tag
        Select Case l_button
            Case "Button1"
                Button1.ImageIndex = A
            Case "Button2"
                Button2.ImageIndex = A
            Case "Button3"
                Button3.ImageIndex = A
            Case "Button4"
                Button4.ImageIndex = A
            Case "Button5"
                Button5.ImageIndex = A
            Case "Button6"
                Button6.ImageIndex = A
        End Select
        ListView2.Visible = False
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' The picker closes without a choice as soon as the mouse leaves it.
    ''' </summary>
    Private Sub ListView2_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ListView2.MouseLeave
        ListView2.Visible = False
    End Sub

    Private Sub OptionScorres_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptionScorres.CheckedChanged
        If vinload Then Exit Sub
        btOK.Tag = True

    End Sub
    ''' <summary>
    ''' Marks the form modified when this option's client size changes, unless the form is loading.
    ''' </summary>
    Private Sub OptionAcorres_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptionAcorres.ClientSizeChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub text_R_Courrier_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text_R_Courrier.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True

    End Sub

    Private Sub text_R_CRO_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles text_R_CRO.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True

    End Sub

    ''' <summary>
    ''' Text43 is enabled only while cbWIA is unchecked. This handler has no vinload check, so it
    ''' marks the form modified on every change of the checkbox.
    ''' </summary>
    Private Sub cbWIA_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbWIA.CheckedChanged
        Text43.Enabled = Not (cbWIA.Checked)
        btOK.Tag = True
    End Sub

    Private Sub cbINSAutoCourrier_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbINSAutoCourrier.CheckedChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    Private Sub CheckNomFichier_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckNomFichier.CheckStateChanged
        If vinload Then Exit Sub
        btOK.Tag = True

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    ''' <summary>
    ''' The lexicon text box follows the same guarded modified-flag pattern.
    ''' </summary>
    Private Sub TextBoxLexique_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxLexique.TextChanged
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

End Class
