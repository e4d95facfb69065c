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

    ''' <summary>True when l_date is within the period l_du .. l_au (a bound that is not a date is no bound).</summary>
    Private Function dans_periode(ByVal l_date As Object, ByVal l_du As String, ByVal l_au As String) As Boolean
        If IsDBNull(l_date) OrElse l_date Is Nothing Then Return Not (IsDate(l_du) Or IsDate(l_au))
        Dim d As Date = CDate(l_date).Date
        If IsDate(l_du) AndAlso d < CDate(l_du) Then Return False
        If IsDate(l_au) AndAlso d > CDate(l_au) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The cheques received (CODEPAIEMENT "C") in the currency chosen, paid within the period Text4 .. Text6 and not
    ''' yet remitted (no ledger account), for the remittance list (ListView1: S, payer, bank, date, ledger account, HP,
    ''' amount): all picked (image 0) at first. Text3 counts the picked ones.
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
        rs = mydbc.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            If dans_periode(rs.Fields("Datepaiement").Value, Text4.Text, Text6.Text) Then
                Dim item As ListViewItem = ListView1.Items.Add("")
                item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("PAYEUR")))
                item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("BANQUEPAYEUR")))
                item.SubItems.Add(IIf(IsDBNull(rs.Fields("Datepaiement").Value), "", Format(rs.Fields("Datepaiement").Value, "dd/MM/yyyy")))
                item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("Comptecomptable")))
                item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("HP")))
                item.SubItems.Add(Format(Val(Teleservices.fonctionsCommunes.videsinull(rs.Fields("Montantpaye"))), "Fixed"))
                item.Tag = rs.Fields("identpaiement").Value
                item.ImageIndex = 0
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        Text3.Text = ListView1.Items.Count
    End Sub

    ''' <summary>
    ''' The shares of the third-party payers (REPARTITIONREGLEMENTS other than the patient, or the organism of Comboorga)
    ''' in the currency chosen, for their settlement (ListView2 of Panelreglement: S, organism, patient, visit date, DR,
    ''' ledger account, amount due): those still due, or all of them when Checkregle is ticked, the settled ones locked
    ''' (image 2, DR "X"); the visits within the period Text7 .. Text8.
    ''' </summary>
    Private Sub loadlistviewreglement()
        Dim rs As DAO.Recordset
        Dim sql As String = "SELECT PAIEMENT.*, REPARTITIONREGLEMENTS.NOMORGANISME FROM PAIEMENT INNER JOIN REPARTITIONREGLEMENTS ON PAIEMENT.identifiantrepartition = REPARTITIONREGLEMENTS.Identifiantrepartition WHERE "
        If _Option_f_e_r_1.Checked Then
            sql = sql & "PAIEMENT.devise = 'E'"
        Else
            sql = sql & "(PAIEMENT.devise <> 'E' OR PAIEMENT.devise Is Null)"
        End If
        If Not Checkregle.Checked Then sql = sql & " AND MontantDu > 0"
        sql = sql & " ORDER BY DateVISITE"
        ListView2.Items.Clear()
        rs = mydbc.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            Dim orga As String = Trim(Teleservices.fonctionsCommunes.videsinull(rs.Fields("NOMORGANISME")))
            Dim pris As Boolean = IIf(Comboorga.Text = "" Or Comboorga.Text = "Tous", orga <> "Patient", orga = Comboorga.Text)
            If pris AndAlso dans_periode(rs.Fields("DateVISITE").Value, Text7.Text, Text8.Text) Then
                Dim du As Double = Val(Teleservices.fonctionsCommunes.videsinull(rs.Fields("MontantDu")))
                Dim item As ListViewItem = ListView2.Items.Add("")
                item.SubItems.Add(orga)
                item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("Patient")))
                item.SubItems.Add(IIf(IsDBNull(rs.Fields("DateVISITE").Value), "", Format(rs.Fields("DateVISITE").Value, "dd/MM/yyyy")))
                item.SubItems.Add(IIf(du > 0, "", "X"))
                item.SubItems.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("Comptecomptable")))
                item.SubItems.Add(Format(du, "Fixed"))
                item.Tag = rs.Fields("identpaiement").Value
                item.ImageIndex = IIf(du > 0, 1, 2)
            End If
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub
End Class
