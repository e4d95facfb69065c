Partial Class formparamCompta

    ' A setting was changed, chosen or left after editing: it is marked for saving.
    Private Sub parametre_modifie(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_actes_euro.CheckStateChanged, Check_eurodef.CheckStateChanged, Check_gere_DE.CheckStateChanged, Checkccam.CheckStateChanged, _
            Checkeuro.CheckStateChanged, Checkfisim32.CheckStateChanged, Checkfranc.CheckStateChanged, Checkprintetat.CheckStateChanged, _
            Combotype.SelectedIndexChanged, List1.SelectedIndexChanged, List2.SelectedIndexChanged, _Option1_0.CheckedChanged, _Option1_1.CheckedChanged, _
            _Option1_2.CheckedChanged, _Option4_0.CheckedChanged, _Option4_1.CheckedChanged, SSTab3.SelectedIndexChanged, Text1.TextChanged, Text17.TextChanged, _
            Text18.TextChanged, Text19.TextChanged, Text2.TextChanged, Text20.TextChanged, Text21.TextChanged, Text22.TextChanged, Text23.TextChanged, _
            Text32.TextChanged, Text33.TextChanged, Textsm.TextChanged, Textsml.TextChanged, fileccam.TextChanged, filecompta.TextChanged, numccam.TextChanged, _
            titrecompta.TextChanged, txtTeuro.Leave, txtTeuro.TextChanged
        btOK.Tag = True
    End Sub

    ' The conversion rate is a decimal number: digits and one comma (a point is typed as a comma).
    Private Sub txtTeuro_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeuro.KeyPress
        If e.KeyChar = "."c Then e.KeyChar = ","c
        If e.KeyChar = ","c And txtTeuro.Text.Contains(",") Then e.Handled = True
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> ","c Then e.Handled = True
    End Sub

End Class
