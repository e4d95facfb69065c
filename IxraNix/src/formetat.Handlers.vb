Partial Class formetat

    Private Sub formetat_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        varformulaire = Me.Name
    End Sub

    Private Sub btfermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btfermer.Click
        Me.Close()
    End Sub

    ' Makes the statement of the tab chosen (grid2): receipts (0), acts (1), cheque remittance (2).
    Private Sub faire_etat()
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

    ' Shows the statement in the print preview, with the print settings of its etatN.ini.
    Private Sub BTvisu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTvisu.Click
        faire_etat()
        PrintOrPreviewListView(CPrintReportString.PrintPreview.Preview, grid2, varpathmod & "etat" & SSTab1.SelectedIndex & ".ini")
    End Sub

    ' Prints the statement.
    Private Sub btprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btprint.Click
        faire_etat()
        PrintOrPreviewListView(CPrintReportString.PrintPreview.Print, grid2, varpathmod & "etat" & SSTab1.SelectedIndex & ".ini")
    End Sub

    ' Lists the cheques not yet remitted, to pick those of the remittance.
    Private Sub BTselectioncheque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTselectioncheque.Click
        loadlistviewcheque()
        TLP0_select_col(2)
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
        TLP0_select_col(0)
        SSTab1.SelectedIndex = 2
        visu2()
    End Sub

    Private Sub Command3D1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3D1.Click
        TLP0_select_col(0)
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
    Private Sub TextDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.Leave, Text2.Leave, Text5.Leave, Text4.Leave, Text6.Leave, Text7.Leave, Text8.Leave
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

    ' The period of the cheque list and of the settlement list: a date typed (or a bound emptied) reads the list again.
    Private Sub TextListe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.TextChanged, Text6.TextChanged, Text7.TextChanged, Text8.TextChanged
        Dim t As TextBox = CType(sender, TextBox)
        If t.Text <> "" And Not IsDate(t.Text) Then Exit Sub
        If t Is Text4 Or t Is Text6 Then
            If TLP0.ColumnStyles(2).Width <> 0 Then loadlistviewcheque()
        ElseIf TLP0.ColumnStyles(1).Width <> 0 Then
            loadlistviewreglement()
        End If
    End Sub

    ' The settlement list of the third-party payer chosen.
    Private Sub Comboorga_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comboorga.SelectedIndexChanged
        If TLP0.ColumnStyles.Count > 1 AndAlso TLP0.ColumnStyles(1).Width <> 0 Then loadlistviewreglement()
    End Sub

    ' A payer's name typed: Enter reads the settlement list for it.
    Private Sub Comboorga_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Comboorga.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            loadlistviewreglement()
        End If
    End Sub

    ' The kind of payment (Combopatient) narrows only the patient's own payments.
    Private Sub Comboorganisme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comboorganisme.SelectedIndexChanged
        Combopatient.Enabled = (Comboorganisme.Text = "Patient")
        Label17.Enabled = Combopatient.Enabled
    End Sub

    ' The bank account of the remittance: its bank and account numbers for the remittance statement's header.
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Dim qd As DAO.QueryDef = mydbc.CreateQueryDef("", "PARAMETERS pCompte Text; SELECT * FROM BANQUEMEDECIN WHERE CompteComptable = pCompte")
        qd.Parameters("pCompte").Value = Combo1.Text
        Dim rs As DAO.Recordset = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Label13.Text = ""
        Label26.Text = ""
        Label27.Text = ""
        Label28.Text = ""
        If Not rs.EOF Then
            Label13.Text = Teleservices.fonctionsCommunes.videsinull(rs.Fields("NomBanque"))
            Label26.Text = Teleservices.fonctionsCommunes.videsinull(rs.Fields("CodeBanque"))
            Label27.Text = Teleservices.fonctionsCommunes.videsinull(rs.Fields("CodeGuichet"))
            Label28.Text = Teleservices.fonctionsCommunes.videsinull(rs.Fields("NumeroCompte")) & " " & Teleservices.fonctionsCommunes.videsinull(rs.Fields("CleRib"))
        End If
        rs.Close()
    End Sub

    ' The bank account is chosen on the remittance tab, where the remittance is made.
    Private Sub SSTab1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        Framebanque.Visible = (SSTab1.SelectedIndex = 2)
        BTselectioncheque.Enabled = (SSTab1.SelectedIndex = 2)
    End Sub

    ' The deletion of entries: the entries of the period (Text9 .. Text10, read by Timer5) in DBGrid1.
    Private Sub Command1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.Click
        Me.Text = "Suppression de comptabilisation"
        TLP0_select_col(3)
        Timer5.Enabled = True
    End Sub

    ' Back to the statements.
    Private Sub Command2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
        TLP0_select_col(0)
        Me.Text = "Etats"
    End Sub

    ' Deletes one payment: its acts (ACTESPAIEMENTS of its visit), its shares (REPARTITIONREGLEMENTS) and itself.
    Private Sub supprimer_paiement(ByVal l_id As Integer)
        Dim qd As DAO.QueryDef = mydbc.CreateQueryDef("", "PARAMETERS pid Long; SELECT NOVISITE, identifiantrepartition FROM PAIEMENT WHERE identpaiement = pid")
        qd.Parameters("pid").Value = l_id
        Dim rs As DAO.Recordset = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If rs.EOF Then
            rs.Close()
            Exit Sub
        End If
        Dim visite As Double = Val(Teleservices.fonctionsCommunes.videsinull(rs.Fields("NOVISITE")))
        Dim rep As Integer = CInt(Val(Teleservices.fonctionsCommunes.videsinull(rs.Fields("identifiantrepartition"))))
        rs.Close()
        qd = mydbc.CreateQueryDef("", "PARAMETERS pv Double; DELETE FROM ACTESPAIEMENTS WHERE NOVISITE = pv")
        qd.Parameters("pv").Value = visite
        qd.Execute()
        qd = mydbc.CreateQueryDef("", "PARAMETERS pr Long; DELETE FROM REPARTITIONREGLEMENTS WHERE Identifiantrepartition = pr")
        qd.Parameters("pr").Value = rep
        qd.Execute()
        qd = mydbc.CreateQueryDef("", "PARAMETERS pid Long; DELETE FROM PAIEMENT WHERE identpaiement = pid")
        qd.Parameters("pid").Value = l_id
        qd.Execute()
    End Sub

    ' Deletes the entry chosen in DBGrid1, after confirmation.
    Private Sub Command3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.Click
        If DBGrid1.SelectedRows.Count = 0 Then Exit Sub
        If MsgBox("Supprimer la ligne de comptabilisation choisie ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        supprimer_paiement(CInt(DBGrid1.SelectedRows(0).Cells("IDENTPAIEMENT").Value))
        Timer5.Enabled = True
    End Sub

    ' A new entry: back to the accounting screen (the users with the "Création" right only: see the Load).
    Private Sub Command4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.Click
        Me.Close()
        Formcptabilisation.Activate()
    End Sub

    ' Deletes all the entries of the period shown (a past year), after confirmation.
    Private Sub Command5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command5.Click
        If DBGrid1.RowCount = 0 Then Exit Sub
        If MsgBox("Supprimer les " & DBGrid1.RowCount & " lignes de comptabilisation du " & Text9.Text & " au " & Text10.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        For Each r As DataGridViewRow In DBGrid1.Rows
            supprimer_paiement(CInt(r.Cells("IDENTPAIEMENT").Value))
        Next
        Timer5.Enabled = True
    End Sub
End Class
