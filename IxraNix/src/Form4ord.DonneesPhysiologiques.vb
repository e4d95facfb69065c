' Event handlers for the physiological-data part of Form4ord, where each value box (_textinf1_n)
' is paired with a date box (_textinf2_n). Editing a value writes today's date into its date box,
' enables the save and cancel buttons and sets l_savephysio; value 5 also feeds CLAIRANCE and,
' when SSCheckDFG is ticked, DFG into _textinf1_7, using _textinf1_0 and the sex and birth date
' held on Form2. Date boxes are normalised by trtdatechange on every change, and on Leave they are
' parsed, rewritten as dd/MM/yyyy and turned red with a message when unparseable or later than
' today. The TLP_Ante mouse handlers let the user drag separator rows: MouseMove finds the row
' under the pointer and stores it in l_ini_lg, MouseDown records the start Y and sets Tag to
' "True", later moves call resizerow, and MouseLeave clears the drag.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class Form4ord
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writing today's date into _textinf2_4 raises _textinf2_4_TextChanged, so the stamped date
    ''' also goes through trtdatechange.
    ''' </summary>
    Private Sub _textinf1_4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf1_4.TextChanged
        _textinf2_4.Text = VB.Format(Now, "dd/MM/yyyy")
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub
    ''' <summary>
    ''' Digits pass untouched; of the other keys, backspace is kept, a double quote becomes a single
    ''' quote and a period becomes a comma, so 14.5 is typed as 14,5. Any other key is replaced by
    ''' character code 0 and beeps.
    ''' </summary>
    Private Sub _textinf1_5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii < 48 Or KeyAscii > 57 Then
            Select Case KeyAscii
                Case 8 'backspace, allow
                Case 34 ' "
                    KeyAscii = 39
                Case 46 '. representation sur 3 digits exp 14.5   /24/07/2006
                    KeyAscii = 44
                Case Else
                    KeyAscii = 0
                    Beep()
            End Select

            ' Only reached for non-digit keys; writes back the remapped character, or code 0 for a
            ' rejected key.
            eventArgs.KeyChar = Chr(KeyAscii)
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the values derived from value 5 on each keystroke, then stamps its date and marks
    ''' the physiological data as changed.
    ''' </summary>
    Private Sub _textinf1_5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf1_5.TextChanged
        Dim txt As String

        ' Non-numeric text, including an empty box, clears both result labels and, if SSCheckDFG
        ' is ticked, the DFG box; clearing that box raises _textinf1_7_TextChanged with an empty
        ' text, which is accepted there.
        If Not IsNumeric(_textinf1_5.Text) Then
            Label_IMC.Text = ""
            Label_clairance.Text = ""
            If SSCheckDFG.Checked Then _textinf1_7.Text = ""
        Else
            txt = _textinf1_0.Text
            ' CLAIRANCE and DFG take the same inputs: value 5, the text of _textinf1_0, and the
            ' sex check box and birth date from Form2.
            Label_clairance.Text = CLAIRANCE(_textinf1_5.Text, txt, Form2.masculin.Checked, Form2.dnaiss.Text)
            ' Writing _textinf1_7 raises _textinf1_7_TextChanged, which stamps that value's own
            ' date and reports "dfg" to Form2.
            If SSCheckDFG.Checked Then _textinf1_7.Text = DFG(_textinf1_5.Text, txt, Form2.masculin.Checked, Form2.dnaiss.Text)
        End If

        ' Runs whether or not the text is numeric, so even clearing the value refreshes its date
        ' and enables saving.
        _textinf2_5.Text = VB.Format(Now, "dd/MM/yyyy")
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
        Form2.updateCompAuteurPhysio("creat")

    End Sub
    ''' <summary>
    ''' Same key filter as value 5: digits, backspace, quote to apostrophe, period to comma;
    ''' everything else becomes code 0 with a beep.
    ''' </summary>
    Private Sub _textinf1_7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_7.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii < 48 Or KeyAscii > 57 Then
            Select Case KeyAscii
                Case 8 'backspace, allow
                Case 34 ' "
                    KeyAscii = 39
                Case 46 '. representation sur 3 digits exp 14.5   /24/07/2006
                    KeyAscii = 44
                Case Else
                    KeyAscii = 0
                    Beep()
            End Select

            eventArgs.KeyChar = Chr(KeyAscii)
        End If
    End Sub

    Private Sub _textinf1_7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf1_7.TextChanged
        ' Partial entries that are not yet numeric, such as a lone comma, leave the date, buttons
        ' and save flag untouched; an empty box counts as a valid change.
        If IsNumeric(_textinf1_7.Text) Or _textinf1_7.Text = "" Then
            _textinf2_7.Text = VB.Format(Now, "dd/MM/yyyy")
            BTenregistrer.Enabled = True
            Btannuler.Enabled = True
            l_savephysio = True
            Form2.updateCompAuteurPhysio("dfg")
        End If
    End Sub

    Private Sub Label_IMC_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label_IMC.TextChanged
        commentIMC(Label_IMC.Text, Label_commentIMC)
    End Sub
    ''' <summary>
    ''' A bare "00:00:00" is blanked before normalising. Assigning Text inside its own TextChanged
    ''' raises the event again only when the text differs, so the nested pass ends once
    ''' trtdatechange returns the text unchanged.
    ''' </summary>
    Private Sub _textinf2_4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_4.TextChanged

        If _textinf2_4.Text = "00:00:00" Then
            _textinf2_4.Text = ""
        End If

        _textinf2_4.Text = trtdatechange(_textinf2_4.Text)
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub
    ''' <summary>
    ''' Same normalise-and-mark-dirty pattern as the other date boxes.
    ''' </summary>
    Private Sub _textinf2_3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_3.TextChanged

        If _textinf2_3.Text = "00:00:00" Then
            _textinf2_3.Text = ""
        End If

        _textinf2_3.Text = trtdatechange(_textinf2_3.Text)
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub
    ''' <summary>
    ''' Same normalise-and-mark-dirty pattern as the other date boxes.
    ''' </summary>
    Private Sub _textinf2_2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_2.TextChanged

        If _textinf2_2.Text = "00:00:00" Then
            _textinf2_2.Text = ""
        End If

        _textinf2_2.Text = trtdatechange(_textinf2_2.Text)
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub
    ''' <summary>
    ''' Unlike the value boxes, this date box only maps a double quote to a single quote; Handled is
    ''' set only when the typed character is itself code 0.
    ''' </summary>
    Private Sub _textinf2_5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _textinf2_5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 34 Then KeyAscii = 39
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    ''' <summary>
    ''' Also fires when _textinf1_5_TextChanged stamps today's date here.
    ''' </summary>
    Private Sub _textinf2_5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_5.TextChanged

        If _textinf2_5.Text = "00:00:00" Then
            _textinf2_5.Text = ""
        End If

        _textinf2_5.Text = trtdatechange(_textinf2_5.Text)
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub
    ''' <summary>
    ''' An empty date is allowed and left as is, without colour reset or message.
    ''' </summary>
    Private Sub _textinf2_1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_1.Leave
        If _textinf2_1.Text = "" Then
            Exit Sub
        End If
        ' Resets the colour to black first, so a date that failed earlier loses its red mark once
        ' it is accepted.
        _textinf2_1.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
        ' Resources 103 and 135 are loaded into the shared globals used as title and text of both
        ' error messages below.
        g_MSG_titre = FlashScreen.ChargerRessource(103)
        g_MSG1 = FlashScreen.ChargerRessource(135)
        Try

            ' Convert.ToDateTime throws on text it cannot parse, which sends control to the Catch
            ' branch; rewriting Text raises TextChanged and so trtdatechange and the save flags.
            _textinf2_1.Text = Convert.ToDateTime(_textinf2_1.Text).ToString("dd/MM/yyyy")

            ' Today is passed through a dd/MM/yyyy string to drop the time, so the difference is
            ' whole days; an entry two days after today gives 2, which is above 0 and is flagged,
            ' while today itself gives 0 and passes.
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_1.Text)) > 0 Then
                Beep()
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
                ' A future date is kept in the box, only coloured red, and focus is not forced
                ' back.
                _textinf2_1.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
        Catch ex As Exception
            ' Unparseable input is coloured red, the caret goes to the start and focus returns to
            ' the box so the user must correct it.
            Beep()
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            _textinf2_1.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            _textinf2_1.SelectionStart = 0
            _textinf2_1.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same normalise-and-mark-dirty pattern as the other date boxes.
    ''' </summary>
    Private Sub _textinf2_1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_1.TextChanged

        If _textinf2_1.Text = "00:00:00" Then
            _textinf2_1.Text = ""
        End If

        _textinf2_1.Text = trtdatechange(_textinf2_1.Text)
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub
    ''' <summary>
    ''' Same check as the other date boxes: parse, rewrite as dd/MM/yyyy, reject future or
    ''' unparseable dates.
    ''' </summary>
    Private Sub _textinf2_0_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_0.Leave
        If _textinf2_0.Text = "" Then
            Exit Sub
        End If
        _textinf2_0.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
        g_MSG_titre = FlashScreen.ChargerRessource(103)
        g_MSG1 = FlashScreen.ChargerRessource(135)
        Try

            _textinf2_0.Text = Convert.ToDateTime(_textinf2_0.Text).ToString("dd/MM/yyyy")

            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_0.Text)) > 0 Then
                Beep()
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
                _textinf2_0.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
        Catch ex As Exception
            Beep()
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            _textinf2_0.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            _textinf2_0.SelectionStart = 0
            _textinf2_0.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as the other date boxes: parse, rewrite as dd/MM/yyyy, reject future or
    ''' unparseable dates.
    ''' </summary>
    Private Sub _textinf2_2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_2.Leave
        If _textinf2_2.Text = "" Then
            Exit Sub
        End If
        _textinf2_2.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
        g_MSG_titre = FlashScreen.ChargerRessource(103)
        g_MSG1 = FlashScreen.ChargerRessource(135)
        Try

            _textinf2_2.Text = Convert.ToDateTime(_textinf2_2.Text).ToString("dd/MM/yyyy")

            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_2.Text)) > 0 Then
                Beep()
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
                _textinf2_2.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
        Catch ex As Exception
            Beep()
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            _textinf2_2.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            _textinf2_2.SelectionStart = 0
            _textinf2_2.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as the other date boxes: parse, rewrite as dd/MM/yyyy, reject future or
    ''' unparseable dates.
    ''' </summary>
    Private Sub _textinf2_3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_3.Leave
        If _textinf2_3.Text = "" Then
            Exit Sub
        End If
        _textinf2_3.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
        g_MSG_titre = FlashScreen.ChargerRessource(103)
        g_MSG1 = FlashScreen.ChargerRessource(135)
        Try

            _textinf2_3.Text = Convert.ToDateTime(_textinf2_3.Text).ToString("dd/MM/yyyy")

            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_3.Text)) > 0 Then
                Beep()
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
                _textinf2_3.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
        Catch ex As Exception
            Beep()
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            _textinf2_3.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            _textinf2_3.SelectionStart = 0
            _textinf2_3.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as the other date boxes: parse, rewrite as dd/MM/yyyy, reject future or
    ''' unparseable dates.
    ''' </summary>
    Private Sub _textinf2_4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_4.Leave
        If _textinf2_4.Text = "" Then
            Exit Sub
        End If
        _textinf2_4.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
        g_MSG_titre = FlashScreen.ChargerRessource(103)
        g_MSG1 = FlashScreen.ChargerRessource(135)
        Try

            _textinf2_4.Text = Convert.ToDateTime(_textinf2_4.Text).ToString("dd/MM/yyyy")

            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_4.Text)) > 0 Then
                Beep()
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
                _textinf2_4.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
        Catch ex As Exception
            Beep()
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            _textinf2_4.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            _textinf2_4.SelectionStart = 0
            _textinf2_4.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as the other date boxes: parse, rewrite as dd/MM/yyyy, reject future or
    ''' unparseable dates.
    ''' </summary>
    Private Sub _textinf2_5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_5.Leave
        If _textinf2_5.Text = "" Then
            Exit Sub
        End If
        _textinf2_5.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
        g_MSG_titre = FlashScreen.ChargerRessource(103)
        g_MSG1 = FlashScreen.ChargerRessource(135)
        Try

            _textinf2_5.Text = Convert.ToDateTime(_textinf2_5.Text).ToString("dd/MM/yyyy")

            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_5.Text)) > 0 Then
                Beep()
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
                _textinf2_5.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
        Catch ex As Exception
            Beep()
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            _textinf2_5.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            _textinf2_5.SelectionStart = 0
            _textinf2_5.Focus()
            Exit Sub
        End Try
    End Sub
    Private Sub _textinf2_6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_6.Leave
        If _textinf2_6.Text = "" Then
            Exit Sub
        End If
        _textinf2_6.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
        g_MSG_titre = FlashScreen.ChargerRessource(103)
        g_MSG1 = FlashScreen.ChargerRessource(135)
        Try
            ' Here the text is reshaped by date_sepa_auto instead of Convert.ToDateTime; if the
            ' result is still not a date, DateValue throws and the Catch branch reports it.
            date_sepa_auto((_textinf2_6))
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_6.Text)) > 0 Then
                Beep()
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
                _textinf2_6.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
        Catch ex As Exception
            Beep()
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            _textinf2_6.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            _textinf2_6.SelectionStart = 0
            _textinf2_6.Focus()
            Exit Sub
        End Try
    End Sub
    Private Sub _textinf2_0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_0.TextChanged

        If _textinf2_0.Text = "00:00:00" Then
            _textinf2_0.Text = ""
        End If

        _textinf2_0.Text = trtdatechange(_textinf2_0.Text)
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub
    ''' <summary>
    ''' No "00:00:00" blanking or trtdatechange here; LabelNbSem is recomputed by termesa against
    ''' the current time on every keystroke.
    ''' </summary>
    Private Sub _textinf2_6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_6.TextChanged
        LabelNbSem.Text = termesa(_textinf2_6.Text, Now)
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
        ' Once the text forms a valid date, SSCheckAllait is unticked; an invalid or partial date
        ' leaves the check box as it is.
        If IsDate(_textinf2_6.Text) Then
            SSCheckAllait.Checked = False
        End If
        Form2.updateCompAuteurPhysio("ameno")
    End Sub
    Private Sub _textinf2_8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _textinf2_8.TextChanged
        If _textinf2_8.Text = "00:00:00" Then
            _textinf2_8.Text = ""
        End If
        _textinf2_8.Text = trtdatechange(_textinf2_8.Text)
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub
    ''' <summary>
    ''' A drag starts only when the cursor already shows the split shape; the start Y goes to
    ''' l_ini_pos and the string "True" in Tag is the drag flag read by MouseMove.
    ''' </summary>
    Private Sub TLP_Ante_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TLP_Ante.MouseDown
        If TLP_Ante.Cursor = System.Windows.Forms.Cursors.HSplit Then
            l_ini_pos = eventArgs.Y
            TLP_Ante.Tag = "True"
        End If
    End Sub

    ''' <summary>
    ''' Highlights the table and shows the split cursor as soon as the pointer enters.
    ''' </summary>
    Private Sub TLP_Ante_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TLP_Ante.MouseEnter
        TLP_Ante.BackColor = System.Drawing.SystemColors.ActiveCaption
        TLP_Ante.Cursor = Cursors.HSplit
    End Sub
    ''' <summary>
    ''' Leaving the table restores colour and cursor and sets Tag to "false", which ends any drag
    ''' under way.
    ''' </summary>
    Private Sub TLP_Ante_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TLP_Ante.MouseLeave
        If TLP_Ante.Cursor <> Cursors.Default Then
            TLP_Ante.Cursor = Cursors.Default
        End If
        TLP_Ante.BackColor = Color.Transparent
        TLP_Ante.Tag = "false"
    End Sub
    ''' <summary>
    ''' Two modes: while Tag is "True" it resizes the separator chosen earlier, otherwise it finds
    ''' which row lies under the pointer. Any exception is swallowed, so a failed resize or
    ''' measurement leaves the layout as it was.
    ''' </summary>
    Private Sub TLP_Ante_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TLP_Ante.MouseMove
        Try
            TLP_Ante.Cursor = Cursors.HSplit
            If TLP_Ante.Tag = "True" Then
                ' Movement of one pixel or less from the press point is ignored; l_ini_pos is not
                ' updated here, so each move is measured from where the button went down.
                If Math.Abs(eventArgs.Y - l_ini_pos) > 1 Then
                    ' Only rows 3, 6, 9, 12, 15 and 18 are separators; l_ini_lg holds the last one
                    ' found in hover mode.
                    Select Case l_ini_lg
                        Case 3, 6, 9, 12, 15, 18
                            resizerow(l_ini_lg, eventArgs.Y, 10, TLP_Ante)
                            TLP_Ante.Cursor = Cursors.HSplit
                    End Select
                End If
            Else
                ' Walks the row styles in order, adding each row's height until the running total
                ' passes the pointer's Y; lia_numrow is the 1-based row index.
                Dim lia_numrow, lia_y, lia_ysep, lia_height As Integer
                Dim lrs_row As RowStyle
                lia_y = eventArgs.Y
                lia_ysep = 0
                lia_numrow = 0
                For Each lrs_row In TLP_Ante.RowStyles
                    lia_numrow = lia_numrow + 1
                    lia_height = 0
                    ' Rows come in groups of three: an AutoSize row holding a panel, a Percent row
                    ' holding a _textante box, then a fixed separator; hidden panels and boxes
                    ' count as height 0.
                    Select Case lrs_row.SizeType
                        Case SizeType.AutoSize
                            Select Case lia_numrow
                                Case 1
                                    If Panel1.Visible Then lia_height = Panel1.Height
                                Case 4
                                    If Panel2.Visible Then lia_height = Panel2.Height
                                Case 7
                                    If Panel3.Visible Then lia_height = Panel3.Height
                                Case 10
                                    If Panel4.Visible Then lia_height = Panel4.Height
                                Case 13
                                    If Panel5.Visible Then lia_height = Panel5.Height
                                Case 16
                                    If Panel6.Visible Then lia_height = Panel6.Height
                                Case 19
                                    If Panel7.Visible Then lia_height = Panel7.Height

                            End Select
                        Case SizeType.Absolute
                            lia_height = lrs_row.Height
                        Case SizeType.Percent
                            Select Case lia_numrow
                                Case 2
                                    If _textante_0.Visible Then lia_height = _textante_0.Height
                                Case 5
                                    If _textante_1.Visible Then lia_height = _textante_1.Height
                                Case 8
                                    If _textante_2.Visible Then lia_height = _textante_2.Height
                                Case 11
                                    If _textante_3.Visible Then lia_height = _textante_3.Height
                                Case 14
                                    If _textante_4.Visible Then lia_height = _textante_4.Height
                                Case 17
                                    If _textante_5.Visible Then lia_height = _textante_5.Height
                                Case 20
                                    If _textante_6.Visible Then lia_height = _textante_6.Height
                            End Select
                    End Select
                    ' With panel 20, text box 60 and separator 5, Y = 82 gives totals 20, 80, then
                    ' 85, which passes 82 at row 3, so l_ini_lg becomes 3.
                    lia_ysep = lia_ysep + lia_height
                    If lia_ysep > lia_y Then
                        Exit For
                    End If
                Next lrs_row
                ' If the pointer lies below every row, the loop ends on the last row; only a
                ' separator row updates l_ini_lg, other rows keep the previous value.
                Select Case lia_numrow
                    Case 3, 6, 9, 12, 15, 18
                        l_ini_lg = lia_numrow
                        If TLP_Ante.Cursor <> Cursors.HSplit Then
                            TLP_Ante.Cursor = Cursors.HSplit
                        End If

                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
