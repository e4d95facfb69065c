Partial Class formetat

    Private Sub formetat_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        varformulaire = Me.Name
    End Sub

    Private Sub btfermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btfermer.Click
        Me.Close()
    End Sub

    ' Shows the statement of the tab chosen: receipts (0), acts (1), cheque remittance (2).
    Private Sub BTvisu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTvisu.Click
        TLP0_select_col(0)
        Select Case SSTab1.SelectedIndex
            Case 0
                visu0()
            Case 1
                visu1()
            Case 2
                visu2()
        End Select
    End Sub

    ' Prints the statement shown, with the print settings of its etatN.ini.
    Private Sub btprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btprint.Click
        PrintOrPreviewListView(CPrintReportString.PrintPreview.Print, grid2, varpathmod & "etat" & SSTab1.SelectedIndex & ".ini")
    End Sub

    ' Lists the cheques not yet remitted, to pick those of the remittance.
    Private Sub BTselectioncheque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTselectioncheque.Click
        loadlistviewcheque()
        Paneliste.Visible = True
        Paneliste.BringToFront()
    End Sub

    ' The cheques picked (image 0) are marked crystal = "X" for the remittance statement, which is then shown.
    Private Sub btselok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btselok.Click
        decochecrystal()
        Dim qd As DAO.QueryDef = mydbc.CreateQueryDef("", "PARAMETERS pid Long; UPDATE PAIEMENT SET crystal = ""X"" WHERE identpaiement = pid")
        For Each item As ListViewItem In ListView1.Items
            If item.ImageIndex = 0 Then
                qd.Parameters("pid").Value = CInt(item.Tag)
                qd.Execute()
            End If
        Next
        Paneliste.Visible = False
        SSTab1.SelectedIndex = 2
        visu2()
    End Sub

    Private Sub Command3D1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3D1.Click
        Paneliste.Visible = False
    End Sub

    ' The payment settlement panel.
    Private Sub btreglement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btreglement.Click
        TLP0_select_col(1)
        loadlistviewreglement()
    End Sub

    ' The payments picked (image 0) are settled: what was due is paid.
    Private Sub BTokreglement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTokreglement.Click
        Dim qd As DAO.QueryDef = mydbc.CreateQueryDef("", "PARAMETERS pid Long; UPDATE PAIEMENT SET Montantpaye = Montanttotal, MontantDu = 0 WHERE identpaiement = pid")
        For Each item As ListViewItem In ListView2.Items
            If item.ImageIndex = 0 Then
                qd.Parameters("pid").Value = CInt(item.Tag)
                qd.Execute()
            End If
        Next
        loadlistviewreglement()
    End Sub

    Private Sub BTannulerreglement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTannulerreglement.Click
        TLP0_select_col(0)
    End Sub
    ' The deletion period: a valid date is shown in black and, after a short pause, the entries are read again
    ' (Timer5); a date being typed is shown in red (OLE 192), which the query ignores.
    Private Sub TextPeriode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text9.TextChanged, Text10.TextChanged
        Dim t As TextBox = CType(sender, TextBox)
        If t.Text = "" Or IsDate(t.Text) Then
            t.ForeColor = System.Drawing.Color.Black
            Timer5.Enabled = False
            Timer5.Enabled = True
        Else
            t.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        End If
    End Sub

    ' The dates of the statement period must be dates.
    Private Sub TextDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.Leave, Text2.Leave, Text5.Leave
        Dim t As TextBox = CType(sender, TextBox)
        If t.Text <> "" And Not IsDate(t.Text) Then
            MsgBox("La date '" & t.Text & "' est incorrecte (jj/mm/aaaa).", MsgBoxStyle.Exclamation, "Etats")
            t.Focus()
            t.SelectAll()
        ElseIf t.Text <> "" Then
            t.Text = Format(CDate(t.Text), "dd/MM/yyyy")
        End If
    End Sub

    ' The remittance can be confirmed once at least one cheque is picked.
    Private Sub Text3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.TextChanged
        btselok.Enabled = Val(Text3.Text) > 0
    End Sub
End Class