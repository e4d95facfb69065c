Partial Class formetat

    ''' <summary>The zoom of the print preview, as its title names it.</summary>
    Private g_zoom As String = ""
    ''' <summary>The left margin of the statement being printed (from its etatN.ini).</summary>
    Private mi_margegauche As Integer

    ''' <summary>Shows one column of TLP0: 0 the statements, 1 the cheque and payment panel.</summary>
    Private Sub TLP0_select_col(ByVal l_col As Integer)
        For i As Integer = 0 To TLP0.ColumnStyles.Count - 1
            TLP0.ColumnStyles(i).SizeType = SizeType.Percent
            TLP0.ColumnStyles(i).Width = IIf(i = l_col, 100, 0)
        Next
        Panelreglement.Visible = (l_col = 1)
    End Sub

    ''' <summary>One line of the statement grid, one text per column.</summary>
    Private Sub add_ligne(ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal c4 As String, ByVal c5 As String, ByVal c6 As String, ByVal c7 As String, ByVal c8 As String, ByVal c9 As String, ByVal c10 As String)
        Dim item As ListViewItem = grid2.Items.Add(c1)
        For Each c As String In New String() {c2, c3, c4, c5, c6, c7, c8, c9, c10}
            item.SubItems.Add(c)
        Next
    End Sub

    ''' <summary>A separator line: l_chr repeated over l_largeur characters in column l_col.</summary>
    Private Sub lignegrid(ByVal l_chr As String, ByVal l_col As Integer, ByVal l_largeur As Integer)
        Dim t(9) As String
        For i As Integer = 0 To 9
            t(i) = ""
        Next
        If l_chr <> "" And l_col >= 0 And l_col <= 9 Then t(l_col) = New String(CChar(l_chr), l_largeur)
        add_ligne(t(0), t(1), t(2), t(3), t(4), t(5), t(6), t(7), t(8), t(9))
    End Sub

    ''' <summary>Clears the marks (crystal = "X") of the cheques picked for a remittance that was not printed.</summary>
    Private Sub decochecrystal()
        mydbc.Execute("UPDATE PAIEMENT SET crystal = Null WHERE crystal = ""X""")
    End Sub

    ''' <summary>
    ''' The cheques received (CODEPAIEMENT "C") in the currency chosen and not yet remitted (no ledger account),
    ''' for the remittance list (ListView1): all picked (image 0) at first. Text3 counts the picked ones.
    ''' </summary>
    Private Sub loadlistviewcheque()
        Dim rs As DAO.Recordset
        Dim sql As String = "SELECT * FROM PAIEMENT WHERE CODEPAIEMENT=""C"" AND (comptecomptable Is Null OR comptecomptable = '')"
        If _Option_f_e_1.Checked Then
            sql = sql & " AND PAIEMENT.devise = 'E'"
        Else
            sql = sql & " AND (PAIEMENT.devise <> 'E' OR PAIEMENT.devise Is Null)"
        End If
        sql = sql & " ORDER BY Datepaiement"
        ListView1.Items.Clear()
        If ListView1.Columns.Count = 0 Then
            ListView1.Columns.Add("S", 24)
            ListView1.Columns.Add("Date", 80)
            ListView1.Columns.Add("Payeur", 140)
            ListView1.Columns.Add("Banque", 100)
            ListView1.Columns.Add("Montant", 70, HorizontalAlignment.Right)
        End If
        rs = mydbc.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            Dim item As ListViewItem = ListView1.Items.Add("")
            item.SubItems.Add(IIf(IsDBNull(rs.Fields("Datepaiement").Value), "", Format(rs.Fields("Datepaiement").Value, "dd/MM/yyyy")))
            item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("PAYEUR")))
            item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("BANQUEPAYEUR")))
            item.SubItems.Add(Format(Val(Teleservices.fonctionsCommunes.videsinull(rs.Fields("Montantpaye"))), "Fixed"))
            item.Tag = rs.Fields("identpaiement").Value
            item.ImageIndex = 0
            rs.MoveNext()
        Loop
        rs.Close()
        Text3.Text = ListView1.Items.Count
    End Sub

    ''' <summary>
    ''' The payments of the currency chosen, for their settlement (ListView2 of Panelreglement): those with an
    ''' amount still due, or all of them when Checkregle is ticked, the settled ones locked (image 2).
    ''' </summary>
    Private Sub loadlistviewreglement()
        Dim rs As DAO.Recordset
        Dim sql As String = "SELECT * FROM PAIEMENT WHERE "
        If _Option_f_e_r_1.Checked Then
            sql = sql & "PAIEMENT.devise = 'E'"
        Else
            sql = sql & "(PAIEMENT.devise <> 'E' OR PAIEMENT.devise Is Null)"
        End If
        If Not Checkregle.Checked Then sql = sql & " AND MontantDu > 0"
        sql = sql & " ORDER BY DateVISITE"
        ListView2.Items.Clear()
        If ListView2.Columns.Count = 0 Then
            ListView2.Columns.Add("S", 24)
            ListView2.Columns.Add("Date", 80)
            ListView2.Columns.Add("Patient", 140)
            ListView2.Columns.Add("Payeur", 120)
            ListView2.Columns.Add("Total", 70, HorizontalAlignment.Right)
            ListView2.Columns.Add("Dû", 70, HorizontalAlignment.Right)
        End If
        rs = mydbc.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            Dim item As ListViewItem = ListView2.Items.Add("")
            item.SubItems.Add(IIf(IsDBNull(rs.Fields("DateVISITE").Value), "", Format(rs.Fields("DateVISITE").Value, "dd/MM/yyyy")))
            item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("Patient")))
            item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("PAYEUR")))
            item.SubItems.Add(Format(Val(Teleservices.fonctionsCommunes.videsinull(rs.Fields("Montanttotal"))), "Fixed"))
            Dim du As Double = Val(Teleservices.fonctionsCommunes.videsinull(rs.Fields("MontantDu")))
            item.SubItems.Add(Format(du, "Fixed"))
            item.Tag = rs.Fields("identpaiement").Value
            item.ImageIndex = IIf(du > 0, 1, 2)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub
End Class
