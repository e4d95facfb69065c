' Event handlers for part of a Windows Forms form: a key filter for a decimal text box, date
' checks when the user leaves several date boxes, a grid double-click that loads a criteria row
' back into the edit controls, and handlers that call change() when data moves. Each date handler
' rewrites the text as dd/MM/yyyy. It rejects unparseable or future dates with a beep, a message
' box and a coloured foreground. Every date check overwrites the shared Declaration.g_MSG_titre
' and g_MSG1 with resources 103 and 135 before validating. The grid handler passes its state
' through Grid2.Tag, btend.Tag and vargrid2modif.
Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps digits, backspace (8), apostrophe (39) and comma (44). It turns a double quote (34)
    ''' into an apostrophe and a period (46) into a comma. Any other key beeps and becomes Chr(0),
    ''' so nothing is typed.
    ''' </summary>
    Private Sub _textinf1_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If (KeyAscii < 48 Or KeyAscii > 57) Then
            Select Case KeyAscii
                Case 8, 39, 44
                Case 34
                    KeyAscii = 39
                    e.KeyChar = Chr(KeyAscii)
                ' A period is rewritten as a comma, so typing "12.5" gives "12,5". A second period
                ' then meets the one-comma check below like a typed comma would.
                Case 46
                    KeyAscii = 44
                    e.KeyChar = Chr(KeyAscii)

                Case Else
                    KeyAscii = 0
                    Beep()
                    e.KeyChar = Chr(KeyAscii)
            End Select
        End If
        'interdit la saisie de la 2eme virgule (inversion)
        If _textinf1_1.Text.IndexOf(",") >= 0 And KeyAscii = 44 Then
            ' Reached when the text already holds a comma and the key gives another one; that
            ' key is then cancelled.
            KeyAscii = 0
            e.KeyChar = Chr(KeyAscii)
        End If
    End Sub
    ''' <summary>
    ''' Empty text is accepted without any check. The colour is reset first, so a box marked by an
    ''' earlier failed check returns to Text13's colour once it holds a valid date.
    ''' </summary>
    Private Sub _textinf2_0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf2_0.Leave
        If _textinf2_0.Text = "" Then Exit Sub
        _textinf2_0.ForeColor = Text13.ForeColor
        Declaration.g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        Declaration.g_MSG1 = FlashScreen.ChargerRessource(135, "", "", "", "", "")
        Try
            ' Convert.ToDateTime parses with the current culture and throws on unparseable text,
            ' which sends control to the Catch block. Rewriting the text as dd/MM/yyyy lets
            ' DateValue below read it back in one known format.
            _textinf2_0.Text = Convert.ToDateTime(_textinf2_0.Text).ToString("dd/MM/yyyy")
            ' Today's date is formatted and reparsed to drop its time, so the day count is purely
            ' calendar based. For example, if today is 10/03, an entry of 11/03 gives 1 and is
            ' rejected, while an entry of 10/03 gives 0 and is kept.
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_0.Text)) > 0 Then
                Beep()
                MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
                _textinf2_0.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                ' On a future date, the text keeps its reformatted value and focus is not pulled
                ' back, unlike the parse-failure path below.
                Exit Sub
            End If
        Catch ex As Exception
            Beep()
            MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
            _textinf2_0.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            _textinf2_0.SelectionStart = 0
            ' After a parse failure, the caret goes to the start and focus returns to the box, so
            ' the user stays on the field until it is corrected or emptied.
            _textinf2_0.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as _textinf2_0_Leave, applied to _textinf2_1.
    ''' </summary>
    Private Sub _textinf2_1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf2_1.Leave
        If _textinf2_1.Text = "" Then Exit Sub
        _textinf2_1.ForeColor = Text13.ForeColor
        Declaration.g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        Declaration.g_MSG1 = FlashScreen.ChargerRessource(135, "", "", "", "", "")
        Try
            _textinf2_1.Text = Convert.ToDateTime(_textinf2_1.Text).ToString("dd/MM/yyyy")
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_1.Text)) > 0 Then
                Beep()
                MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
                _textinf2_1.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Exit Sub
            End If
        Catch ex As Exception
            Beep()
            MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
            _textinf2_1.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            _textinf2_1.SelectionStart = 0
            _textinf2_1.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as _textinf2_0_Leave, applied to _textinf2_2.
    ''' </summary>
    Private Sub _textinf2_2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf2_2.Leave
        If _textinf2_2.Text = "" Then Exit Sub
        _textinf2_2.ForeColor = Text13.ForeColor
        Declaration.g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        Declaration.g_MSG1 = FlashScreen.ChargerRessource(135, "", "", "", "", "")
        Try
            _textinf2_2.Text = Convert.ToDateTime(_textinf2_2.Text).ToString("dd/MM/yyyy")
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_2.Text)) > 0 Then
                Beep()
                MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
                _textinf2_2.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Exit Sub
            End If
        Catch ex As Exception
            Beep()
            MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
            _textinf2_2.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            _textinf2_2.SelectionStart = 0
            _textinf2_2.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as _textinf2_0_Leave, applied to _textinf2_3.
    ''' </summary>
    Private Sub _textinf2_3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf2_3.Leave
        If _textinf2_3.Text = "" Then Exit Sub
        _textinf2_3.ForeColor = Text13.ForeColor
        Declaration.g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        Declaration.g_MSG1 = FlashScreen.ChargerRessource(135, "", "", "", "", "")
        Try
            _textinf2_3.Text = Convert.ToDateTime(_textinf2_3.Text).ToString("dd/MM/yyyy")
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_3.Text)) > 0 Then
                Beep()
                MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
                _textinf2_3.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Exit Sub
            End If
        Catch ex As Exception
            Beep()
            MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
            _textinf2_3.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            _textinf2_3.SelectionStart = 0
            _textinf2_3.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as _textinf2_0_Leave, applied to _textinf2_4.
    ''' </summary>
    Private Sub _textinf2_4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf2_4.Leave
        If _textinf2_4.Text = "" Then Exit Sub
        _textinf2_4.ForeColor = Text13.ForeColor
        Declaration.g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        Declaration.g_MSG1 = FlashScreen.ChargerRessource(135, "", "", "", "", "")
        Try
            _textinf2_4.Text = Convert.ToDateTime(_textinf2_4.Text).ToString("dd/MM/yyyy")
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_4.Text)) > 0 Then
                Beep()
                MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
                _textinf2_4.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Exit Sub
            End If
        Catch ex As Exception
            Beep()
            MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
            _textinf2_4.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            _textinf2_4.SelectionStart = 0
            _textinf2_4.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as _textinf2_0_Leave, applied to _textinf2_5.
    ''' </summary>
    Private Sub _textinf2_5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf2_5.Leave
        If _textinf2_5.Text = "" Then Exit Sub
        _textinf2_5.ForeColor = Text13.ForeColor
        Declaration.g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        Declaration.g_MSG1 = FlashScreen.ChargerRessource(135, "", "", "", "", "")
        Try
            _textinf2_5.Text = Convert.ToDateTime(_textinf2_5.Text).ToString("dd/MM/yyyy")
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_5.Text)) > 0 Then
                Beep()
                MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
                _textinf2_5.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Exit Sub
            End If
        Catch ex As Exception
            Beep()
            MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
            _textinf2_5.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            _textinf2_5.SelectionStart = 0
            _textinf2_5.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same check as _textinf2_0_Leave, applied to _textinf2_7.
    ''' </summary>
    Private Sub _textinf2_7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf2_7.Leave
        If _textinf2_7.Text = "" Then Exit Sub
        _textinf2_7.ForeColor = Text13.ForeColor
        Declaration.g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        Declaration.g_MSG1 = FlashScreen.ChargerRessource(135, "", "", "", "", "")
        Try
            _textinf2_7.Text = Convert.ToDateTime(_textinf2_7.Text).ToString("dd/MM/yyyy")
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_7.Text)) > 0 Then
                Beep()
                MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
                _textinf2_7.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Exit Sub
            End If
        Catch ex As Exception
            Beep()
            MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
            _textinf2_7.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            _textinf2_7.SelectionStart = 0
            _textinf2_7.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Differs from the other date boxes: the text goes through date_sepa_auto instead of
    ''' Convert.ToDateTime. Any exception from that call or from DateValue leads to the same error
    ''' path. Any change it makes to the text also fires _textinf2_6_TextChanged.
    ''' </summary>
    Private Sub _textinf2_6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf2_6.Leave
        If _textinf2_6.Text = "" Then Exit Sub
        _textinf2_6.ForeColor = Text13.ForeColor
        Declaration.g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        Declaration.g_MSG1 = FlashScreen.ChargerRessource(135, "", "", "", "", "")

        Try
            date_sepa_auto(_textinf2_6)
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_6.Text)) > 0 Then
                Beep()
                MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
                _textinf2_6.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Exit Sub
            End If
        Catch ex As Exception
            Beep()
            MsgBox(Declaration.g_MSG1, MsgBoxStyle.Critical, Declaration.g_MSG_titre)
            _textinf2_6.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            _textinf2_6.SelectionStart = 0
            _textinf2_6.Focus()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Runs on every keystroke, so termesa also receives partial text; it is given the box text and
    ''' the current time as a string. A text that forms a valid date clears SSCheckAllait, while
    ''' other text leaves it unchanged.
    ''' </summary>
    Private Sub _textinf2_6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf2_6.TextChanged
        LabelNbSem.Text = termesa(_textinf2_6.Text, CStr(Now))
        Call change()
        Call updateCompAuteurPhysio("ameno")
        If IsDate(_textinf2_6.Text) Then SSCheckAllait.Checked = False
    End Sub
    ''' <summary>
    ''' The IMC comment label is recomputed whenever the IMC value text changes, however it was set.
    ''' </summary>
    Private Sub Label_IMC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_IMC.TextChanged
        commentIMC(Label_IMC.Text, Label_commentIMC)
    End Sub
    ''' <summary>
    ''' Loads the focused row back into Combo1, Combo2, Checknot, Combo5 and critere for editing. On
    ''' an empty grid it does nothing. Grid2.Tag keeps the row index and vargrid2modif is set to 1
    ''' to show a row is being edited.
    ''' </summary>
    Private Sub Grid2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid2.DoubleClick
        Dim i As Integer = 0
        If Grid2.Items.Count > 0 Then
            i = Grid2.FocusedItem.Index
        Else
            Exit Sub

        End If
        Grid2.Tag = i
        Dim ch As String = ""
        ch = Trim(Grid2.Items(i).SubItems(0).Text)
        ' Repeated "-(-" prefixes are stripped from column 0; for example "-(--(-Age" becomes
        ' "Age".
        While Strings.Left(Trim(ch), 3) = "-(-"
            ch = Strings.Right(Trim(ch), Len(Trim(ch)) - 3)
        End While
        Combo1.Text = ch
        ch = ""
        ch = Trim(Grid2.Items(i).SubItems(1).Text)
        ' A column 1 value starting with "PAS" (any case) is a negated condition. The first four
        ' characters are dropped and Checknot is set, so "pas Diabète" puts "Diabète" in Combo2.
        If UCase(Strings.Left(ch, 3)) = "PAS" Then
            Combo2.Text = Strings.Right(ch, Len(ch) - 4)
            Checknot.Checked = True
        Else
            Combo2.Text = ch
            Checknot.Checked = False
        End If
        ch = ""
        ch = Trim(Grid2.Items(i).SubItems(3).Text)
        ' btend.Tag holds "maj" only while Combo5 is being set, so code reacting to that selection
        ' change can tell it comes from loading a grid row.
        btend.Tag = "maj"
        While Strings.Left(Trim(ch), 3) = "-)-"
            ch = Strings.Right(Trim(ch), Len(Trim(ch)) - 3)
        End While
        ' After "-)-" prefixes are removed from column 3, "Fin", "Et" and "Ou" map to indices 0, 1
        ' and 2. Any other value leaves Combo5 as it was.
        Select Case ch

            Case "Fin"
                Combo5.SelectedIndex = 0
            Case "Et"
                Combo5.SelectedIndex = 1
            Case "Ou"
                Combo5.SelectedIndex = 2
        End Select
        btend.Tag = ""
        critere.Text = Trim(Grid2.Items(i).SubItems(2).Text)
        vargrid2modif = 1

        ' For these five criterion names Combo2 is disabled; for every other name it is enabled
        ' again.
        If Combo1.Text = "Sexe" Or Combo1.Text = "Lentilles" Or Combo1.Text = "Prothèse dentaire" Or Combo1.Text = "Convention" Or Combo1.Text = "Ald" Then
            Combo2.Enabled = False

        Else
            Combo2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' These check boxes, and the antecedent and hepatic controls below, only call change() so the
    ''' form records that its data changed.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check1.CheckStateChanged
        Call change()
    End Sub
    Private Sub Check2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check2.CheckStateChanged
        Call change()
    End Sub
    ''' <summary>
    ''' When column 3 of TLP0 has zero width, entering Check2 switches SSTab1 to the tab at index 1.
    ''' </summary>
    Private Sub Check2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check2.Enter
        If TLP0.ColumnStyles(3).Width = 0 Then
            Me.SSTab1.SelectedIndex = 1
            Exit Sub
        End If
    End Sub
    Private Sub AnteStruct1_SauvegarderAntecedentNS(Sender As Object, e As EventArgs) Handles AnteStruct1.SauvegarderAntecedentNS
        Call change()
    End Sub
    Private Sub ComboHepatique_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboHepatique.SelectedIndexChanged
        Call change()
    End Sub
    ''' <summary>
    ''' The tooltip is cleared first, so it stays empty unless dnaiss.Text and Label_deces.Tag are
    ''' both dates and at least one month apart.
    ''' </summary>
    Private Sub Label_deces_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_deces.TextChanged
        Call change()
        ToolTip1.SetToolTip(Me.Label_deces, "")
        If IsDate(dnaiss.Text) And IsDate(Me.Label_deces.Tag) Then
            If DateDiff(DateInterval.Month, DateValue(Convert.ToDateTime(dnaiss.Text).ToString("dd/MM/yyyy")), CDate(Convert.ToDateTime(Me.Label_deces.Tag).ToString("dd/MM/yyyy"))) > 0 Then
                ' The tooltip becomes the month difference divided by 12, passed through CStr and
                ' Val.
                ToolTip1.SetToolTip(Me.Label_deces, Val(CStr(DateDiff(DateInterval.Month, DateValue(Convert.ToDateTime(dnaiss.Text).ToString("dd/MM/yyyy")), CDate(Convert.ToDateTime(Me.Label_deces.Tag).ToString("dd/MM/yyyy"))) / 12)))
                ' A value above 1 appends resource 122, otherwise resource 121. For example, 12
                ' months gives 1 and so uses 121.
                If Val(Me.ToolTip1.GetToolTip(Me.Label_deces)) > 1 Then
                    ToolTip1.SetToolTip(Me.Label_deces, Me.ToolTip1.GetToolTip(Me.Label_deces) & espace(FlashScreen.ChargerRessource(122, "", "", "", "", "")))
                Else
                    ToolTip1.SetToolTip(Me.Label_deces, Me.ToolTip1.GetToolTip(Me.Label_deces) & espace(FlashScreen.ChargerRessource(121, "", "", "", "", "")))
                End If
            End If
        End If

    End Sub
    Private Sub Label20_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label20.TextChanged
        Dim motif As String = Me.Label20.Text
        ' Combo4 takes vtitre after deftitre() has run.
        deftitre()
        Me.Combo4.Text = vtitre
    End Sub
End Class
