Partial Class formparamDossier

    ' A setting was changed, chosen or left after editing: it is marked for saving.
    Private Sub parametre_modifie(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAantefocus.CheckStateChanged, Checkrester.CheckStateChanged, Combo18.SelectedIndexChanged, Combo18.TextChanged, Combo2.SelectedIndexChanged, _
            Combo2.TextChanged, Combo3.SelectedIndexChanged, Combo3.TextChanged, Combo4.SelectedIndexChanged, Combo4.TextChanged, _
            Combo_onglet.SelectedIndexChanged, Comboder.SelectedIndexChanged, Option1.CheckedChanged, Option2.CheckedChanged, _Option3_0.CheckedChanged, _
            _Option3_1.CheckedChanged, SSCheck1.Click, SSCheck10.Click, SSCheck13.Click, SSCheck14.Click, SSCheck3.Click, SSCheck4.Click, SSCheck5.Click, _
            SSCheck6.Click, SSCheck7.Click, SSCheck8.Click, SSCheck9.Click, SSCheckAcc.Click, SSCheckAltColorList.Click, SSCheckColorItem.Click, _
            SSCheckSuivi.Click, SSCheck_NP.Click, SSCheck_Rnomjf.Click, SSCheck_slider.Click, SSCheckder.Click, SSTab3.SelectedIndexChanged, Text1.TextChanged, _
            _Text12_0.TextChanged, _Text12_1.TextChanged, _Text12_2.TextChanged, _Text12_3.TextChanged, _Text12_4.TextChanged, _Text12_5.TextChanged, _
            _Text12_6.TextChanged, Text13.TextChanged, Text15.Leave, Text15.TextChanged, Text2.TextChanged, Text28.TextChanged, Text3.TextChanged, Text34.Leave, _
            Text34.TextChanged, Text35.Leave, Text35.TextChanged, Text4.TextChanged, Text5.Leave, Text5.TextChanged, Text6.TextChanged, Text7.TextChanged, _
            Text8.TextChanged, Text9.TextChanged, _Text_free_0.TextChanged, _Text_free_1.TextChanged, _Text_free_2.TextChanged, _Text_free_3.TextChanged, _
            _Text_tel_0.Leave, _Text_tel_1.Leave, _Text_tel_2.Leave, _Text_tel_3.Leave, _Text_tel_4.Leave, _Text_tel_5.Leave, _Text_tel_6.Leave, _Text_tel_7.Leave, _
            _Text_tel_0.TextChanged, _Text_tel_1.TextChanged, _Text_tel_2.TextChanged, _Text_tel_3.TextChanged, _Text_tel_4.TextChanged, _Text_tel_5.TextChanged, _
            _Text_tel_6.TextChanged, _Text_tel_7.TextChanged, text_export.TextChanged
        ' btOK.Tag serves as the unsaved-changes flag. True here makes
        ' formparamDossier_FormClosing ask before closing, and savini and cmdCancel_Click set it
        ' back to False. The Load handler also clears it after loadini, so the change events
        ' raised while loadini fills the controls do not count as edits.
        btOK.Tag = True
    End Sub

    ' These settings are numbers: only digits and editing keys are typed.
    Private Sub chiffres_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _Text12_0.KeyPress, _Text12_1.KeyPress, _Text12_2.KeyPress, _Text12_3.KeyPress, _Text12_4.KeyPress, _Text12_5.KeyPress, _Text12_6.KeyPress, _
            Text15.KeyPress, Text28.KeyPress, Text34.KeyPress, Text35.KeyPress
        ' Char.IsControl lets Backspace and other control keys through. Any other key that is not
        ' a digit is dropped by setting Handled, so a letter typed into Text15 never reaches the
        ' box.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    ' A click on a line of List2 opens Text9 over it, with the line's number (its first three
    ' characters); Text9_Leave writes the number typed back into the line.
    Private Sub List2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List2.Click
        ' SelectedIndex is -1 when the click hits no line. Leaving here keeps Items and
        ' GetItemRectangle from receiving a negative index.
        If List2.SelectedIndex < 0 Then Exit Sub
        ' The Tag keeps the index of the line being edited, so the line to rewrite is still known
        ' when Text9 is left.
        Text9.Tag = List2.SelectedIndex
        ' Strings.Left returns the whole text when it is shorter than three characters. For
        ' example, "012 Name" gives "012" and "7" gives "7".
        Text9.Text = Strings.Left(List2.Items(List2.SelectedIndex).ToString, 3)
        ' GetItemRectangle is relative to List2's client area, so adding List2.Top places Text9
        ' level with the clicked line. A width of 40 covers only the number, and the height is
        ' left unchanged.
        Text9.SetBounds(List2.Left, List2.Top + List2.GetItemRectangle(List2.SelectedIndex).Top, 40, Text9.Height)
        Text9.Visible = True
        ' BringToFront keeps Text9 from being drawn under List2. Focus sends the typing to Text9
        ' and makes its Leave event fire when the user moves away.
        Text9.BringToFront()
        Text9.Focus()
    End Sub

End Class
