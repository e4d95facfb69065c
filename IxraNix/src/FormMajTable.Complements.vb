Partial Class FormMajTable

    ''' <summary>
    ''' Gives the table editor the record's colours (OLE colours): the window background, the text,
    ''' and the background and text of the input zones (text boxes, lists, grids).
    ''' </summary>
    Private Sub colorcontrol(ByVal l_ctrl As System.Windows.Forms.Control, ByVal l_fond As Integer, ByVal l_texte As Integer, ByVal l_fondzs As Integer, ByVal l_textezs As Integer)
        If TypeOf l_ctrl Is System.Windows.Forms.TextBox Or TypeOf l_ctrl Is System.Windows.Forms.ComboBox Or TypeOf l_ctrl Is System.Windows.Forms.ListBox Or TypeOf l_ctrl Is System.Windows.Forms.DataGridView Or TypeOf l_ctrl Is System.Windows.Forms.ListView Then
            l_ctrl.BackColor = System.Drawing.ColorTranslator.FromOle(l_fondzs)
            l_ctrl.ForeColor = System.Drawing.ColorTranslator.FromOle(l_textezs)
        ElseIf Not TypeOf l_ctrl Is System.Windows.Forms.Button Then
            l_ctrl.BackColor = System.Drawing.ColorTranslator.FromOle(l_fond)
            l_ctrl.ForeColor = System.Drawing.ColorTranslator.FromOle(l_texte)
        End If
        For Each c As System.Windows.Forms.Control In l_ctrl.Controls
            colorcontrol(c, l_fond, l_texte, l_fondzs, l_textezs)
        Next
    End Sub
End Class
