Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Handlers of the physiological values of the consultation screen (weight, height, pulse,
''' blood pressure, creatinine, GFR, pregnancy, breastfeeding, prostheses), following the
''' prescription screen's handlers of the same fields: a new value dates itself today, updates
''' BMI, clearance, ideal weight and GFR, and is saved with the consultation.
''' </summary>
Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>Numbers only: a point becomes a comma, a double quote a single one.</summary>
    Private Sub valeur_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _textinf1_0.KeyPress, _textinf1_1.KeyPress, _textinf1_2.KeyPress, _textinf1_3.KeyPress, _textinf1_4.KeyPress, _textinf1_5.KeyPress, _textinf1_7.KeyPress
        ' Digits pass unchanged. Backspace (8) and comma (44) are kept, a double quote (34)
        ' becomes a single quote (39) and a point (46) becomes a comma (44). Any other character,
        ' including Enter's carriage return, becomes Chr(0) with Handled set, so it is dropped.
        ' For example, typing 72.5 shows 72,5.
        Dim wkeyascii As Short = Asc(e.KeyChar)
        If wkeyascii < 48 Or wkeyascii > 57 Then
            Select Case wkeyascii
                Case 8
                Case 34
                    wkeyascii = 39
                Case 46
                    wkeyascii = 44
                Case 44
                Case Else
                    wkeyascii = 0
            End Select
        End If
        e.KeyChar = Chr(wkeyascii)
        If wkeyascii = 0 Then e.Handled = True
    End Sub

    ''' <summary>A value typed: its date becomes today's, the save is offered, its author noted.</summary>
    Private Sub valeur_modifiee(ByVal l_date As TextBox, ByVal l_champ As String)
        ' While enresize is set, nothing is dated or flagged, so changes made by code during that
        ' time leave the saved state alone.
        If enresize Then Exit Sub
        ' The paired date box gets today's date. Its own date_TextChanged exits at once, because
        ' the value box, not the date box, is the active control.
        l_date.Text = VB.Format(Now, "dd/MM/yyyy")
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
        ' The field key names the value for Form2's author record. For example, weight passes
        ' "poids".
        Form2.updateCompAuteurPhysio(l_champ)
    End Sub

    ''' <summary>
    ''' BMI and clearance are gated only on weight being numeric; height and creatinine are passed
    ''' as typed. When weight is not numeric, both labels are blanked but the GFR box keeps its last
    ''' value.
    ''' </summary>
    Private Sub calcul_indices()
        If IsNumeric(_textinf1_0.Text) Then
            Label_IMC.Text = IMC(_textinf1_0.Text, _textinf1_1.Text)
            Label_clairance.Text = CLAIRANCE(_textinf1_5.Text, _textinf1_0.Text, Form2.masculin.Checked, Form2.dnaiss.Text)
            ' GFR is written only while SSCheckDFG is checked. This write raises _textinf1_7's
            ' TextChanged, but that handler does not date it, because the GFR box is not the
            ' active control.
            If SSCheckDFG.Checked Then _textinf1_7.Text = DFG(_textinf1_5.Text, _textinf1_0.Text, Form2.masculin.Checked, Form2.dnaiss.Text)
        Else
            Label_IMC.Text = ""
            Label_clairance.Text = ""
        End If
        If IsNumeric(_textinf1_1.Text) Then
            Label_Lorentz.Text = LORENTZ(_textinf1_1.Text, Form2.masculin.Checked)
        Else
            Label_Lorentz.Text = ""
        End If
    End Sub

    Private Sub _textinf1_0_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _textinf1_0.TextChanged
        ' Indices are recalculated before the ActiveControl test, so values set by code still
        ' refresh the labels without dating anything or offering the save.
        calcul_indices()
        If ActiveControl Is _textinf1_0 Then valeur_modifiee(_textinf2_0, "poids")
    End Sub

    Private Sub _textinf1_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _textinf1_1.TextChanged
        calcul_indices()
        If ActiveControl Is _textinf1_1 Then valeur_modifiee(_textinf2_1, "taille")
    End Sub

    Private Sub _textinf1_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _textinf1_2.TextChanged
        If ActiveControl Is _textinf1_2 Then valeur_modifiee(_textinf2_2, "pouls")
    End Sub

    Private Sub _textinf1_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _textinf1_3.TextChanged
        If ActiveControl Is _textinf1_3 Then valeur_modifiee(_textinf2_3, "tamax")
    End Sub

    Private Sub _textinf1_4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _textinf1_4.TextChanged
        If ActiveControl Is _textinf1_4 Then valeur_modifiee(_textinf2_4, "tamin")
    End Sub

    Private Sub _textinf1_5_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _textinf1_5.TextChanged
        calcul_indices()
        If ActiveControl Is _textinf1_5 Then valeur_modifiee(_textinf2_5, "creat")
    End Sub

    Private Sub _textinf1_7_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _textinf1_7.TextChanged
        If ActiveControl Is _textinf1_7 Then valeur_modifiee(_textinf2_7, "dfg")
    End Sub

    Private Sub Label_IMC_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Label_IMC.TextChanged
        ' Each new BMI text, including a blank one, is passed to commentIMC to refresh its comment
        ' label.
        commentIMC(Label_IMC.Text, Label_commentIMC)
    End Sub

    Private Sub SSCheckDFG_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SSCheckDFG.CheckedChanged
        ' Unchecking recalculates the other indices but leaves the last GFR text in its box.
        calcul_indices()
    End Sub

    ''' <summary>A date typed: the save is offered.</summary>
    Private Sub date_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _textinf2_0.TextChanged, _textinf2_1.TextChanged, _textinf2_2.TextChanged, _textinf2_3.TextChanged, _textinf2_4.TextChanged, _textinf2_5.TextChanged, _textinf2_6.TextChanged, _textinf2_7.TextChanged
        ' Only text typed into the focused date box counts. Dates written by valeur_modifiee or by
        ' code are ignored here.
        If enresize Or Not ActiveControl Is sender Then Exit Sub
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub

    ''' <summary>A date is written dd/MM/yyyy; a date to come is refused (shown in red).</summary>
    Private Sub date_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _textinf2_0.Leave, _textinf2_1.Leave, _textinf2_2.Leave, _textinf2_3.Leave, _textinf2_4.Leave, _textinf2_5.Leave, _textinf2_6.Leave, _textinf2_7.Leave, _textinf2_8.Leave
        Dim l_tb As TextBox = CType(sender, TextBox)
        ' An empty date is left alone and keeps whatever colour it had.
        If l_tb.Text = "" Then Exit Sub
        l_tb.ForeColor = System.Drawing.SystemColors.WindowText
        If Not IsDate(l_tb.Text) Then
            l_tb.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            Exit Sub
        End If
        ' A parsed date is rewritten as dd/MM/yyyy, so any accepted form is stored the same way.
        l_tb.Text = Convert.ToDateTime(l_tb.Text).ToString("dd/MM/yyyy")
        ' Both sides are whole days, so today passes and only a strictly later day is refused. The
        ' text is kept but stays red after the message.
        If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(l_tb.Text)) > 0 Then
            Beep()
            MsgBox(FlashScreen.ChargerRessource(135), MsgBoxStyle.Critical, FlashScreen.ChargerRessource(103))
            l_tb.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
        End If
    End Sub

    Private Sub date_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _textinf2_5.KeyPress, _textinf2_7.KeyPress
        If e.KeyChar = Chr(34) Then e.KeyChar = Chr(39)
    End Sub

    ''' <summary>Breastfeeding, lenses, prostheses, liver failure and other prostheses are saved
    ''' with the consultation.</summary>
    Private Sub physio_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles SSCheckAllait.CheckedChanged, SSCheck1.Click, SSCheck2.Click, Text13.TextChanged, ComboHepatique.SelectedIndexChanged
        ' SSCheck1 and SSCheck2 react on Click, the others on change events. The sender must be
        ' the focused control in every case.
        If enresize Or Not ActiveControl Is sender Then Exit Sub
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
        ' Only breastfeeding dates itself (in _textinf2_8) and records its author. The other
        ' fields just offer the save.
        If sender Is SSCheckAllait Then
            _textinf2_8.Text = VB.Format(Now, "dd/MM/yyyy")
            Form2.updateCompAuteurPhysio("allaitement")
        End If
    End Sub

    ''' <summary>The history sections (Pante buttons) open the matching history list.</summary>
    Private Sub _Pante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Pante_0.Click, _Pante_1.Click, _Pante_2.Click, _Pante_3.Click, _Pante_4.Click, _Pante_5.Click, _Pante_6.Click
        Dim l_combos() As ComboBox = {_Comboante_0, _Comboante_1, _Comboante_2, _Comboante_3, _Comboante_4, _Comboante_5, _Comboante_6}
        Dim l_boutons() As Button = {_Pante_0, _Pante_1, _Pante_2, _Pante_3, _Pante_4, _Pante_5, _Pante_6}
        ' Both arrays list the controls in the same order, so a button's position selects its
        ' combo. An unknown sender finds -1 and stops.
        Dim l_index As Integer = Array.IndexOf(l_boutons, sender)
        If l_index < 0 Then Exit Sub
        l_combos(l_index).Focus()
        l_combos(l_index).DroppedDown = True
    End Sub

    ''' <summary>An entry chosen in a history list is added to its history text.</summary>
    Private Sub Comboante_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles _Comboante_0.SelectionChangeCommitted, _Comboante_1.SelectionChangeCommitted, _Comboante_2.SelectionChangeCommitted, _Comboante_3.SelectionChangeCommitted, _Comboante_4.SelectionChangeCommitted, _Comboante_5.SelectionChangeCommitted, _Comboante_6.SelectionChangeCommitted
        Dim l_combos() As ComboBox = {_Comboante_0, _Comboante_1, _Comboante_2, _Comboante_3, _Comboante_4, _Comboante_5, _Comboante_6}
        Dim l_index As Integer = Array.IndexOf(l_combos, sender)
        If l_index < 0 Then Exit Sub
        ' SelectionChangeCommitted comes from a user choice, so filling the list by code does not
        ' append anything.
        Dim l_entree As String = Trim(CType(sender, ComboBox).Text)
        If l_entree = "" Then Exit Sub
        ' The list at position n feeds textante(n). A line break is added only after non-blank
        ' text. For example, "asthme" plus a chosen "HTA" gives two lines.
        If Trim(textante(l_index).Text) <> "" Then textante(l_index).AppendText(vbCrLf)
        textante(l_index).AppendText(l_entree)
        ' History edits set l_savetextante, not l_savephysio, so they are tracked apart from the
        ' physiological values.
        l_savetextante = True
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
    End Sub

End Class
