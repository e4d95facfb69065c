Partial Class Formcptabilisation

    ''' <summary>The ledger accounts of the receipts and of the cash ([comptabilisation] compterecette, comptecaisse).</summary>
    Private varcrecette As String = ""
    Private varccaisse As String = ""
    ''' <summary>The AG2035 accounts: receipts, compulsory insurer, complementary insurer ([AG2035] cptrec, cptAMO, cptmut).</summary>
    Private varcptrec As String = ""
    Private varcptamo As String = ""
    Private varcptmut As String = ""
    ''' <summary>The acts of the accounting database (ACTES): identacte, nomacte, libacte.</summary>
    Private m_actes As New List(Of String())

    Private Function lireini(ByVal section As String, ByVal cle As String, ByVal defaut As String) As String
        Dim Buffer As String = Space(255)
        Dim l As Integer = GetPrivateProfileString(section, cle, defaut, Buffer, 250, Filenameini)
        Return Microsoft.VisualBasic.Left(Buffer, l)
    End Function

    ''' <summary>The accounts the AG2035 link exports to.</summary>
    Private Sub loadiniag2035()
        varcptrec = lireini("AG2035", "cptrec", "")
        varcptamo = lireini("AG2035", "cptAMO", "")
        varcptmut = lireini("AG2035", "cptmut", "")
    End Sub

    ''' <summary>Opens the accounting database ([path] mdbc) when it is not open yet.</summary>
    Private Sub verif_mdbc()
        If mydbc IsNot Nothing Then Exit Sub
        If g_SQL Then
            mydbc = g_WS.OpenDatabase(varpathdbc, False, False)
        Else
            mydbc = Teleservices.UpgradeSupport.DAODBEngine_definst.OpenDatabase(varpathdbc, False, False)
        End If
    End Sub

    ''' <summary>Reads the acts of the accounting database, in the order of their names.</summary>
    Private Sub loadactes()
        verif_mdbc()
        m_actes.Clear()
        Dim rs As DAO.Recordset = mydbc.OpenRecordset("select * from actes order by nomacte", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            m_actes.Add(New String() {CStr(rs.Fields("identacte").Value), Teleservices.fonctionsCommunes.videsinull(rs.Fields("nomacte")), Teleservices.fonctionsCommunes.videsinull(rs.Fields("libacte"))})
            rs.MoveNext()
        Loop
        rs.Close()
        vloadacte = m_actes.Count
    End Sub

    ''' <summary>The CCAM assistant: its row of the screen is shown (it is collapsed when the CCAM link is off).</summary>
    Private Sub load_assistant_ccam()
        TableLayoutPanel1_1.RowStyles(1).SizeType = SizeType.AutoSize
        listccam.Visible = True
    End Sub

    ''' <summary>The banks of the practice (banquemedecin), by ledger account.</summary>
    Private Sub loadcombobanque()
        verif_mdbc()
        Combobanque.Items.Clear()
        Dim rs As DAO.Recordset = mydbc.OpenRecordset("select * from banquemedecin", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            Combobanque.Items.Add(Trim(Teleservices.fonctionsCommunes.videsinull(rs.Fields("CompteComptable"))))
            rs.MoveNext()
        Loop
        rs.Close()
        If Combobanque.Items.Count > 0 Then Combobanque.SelectedIndex = 0
    End Sub

    ''' <summary>The kinds of payment, as the accounting settings list them ([comptabilisation] typedereg is the index).</summary>
    Private Sub loadcombotype()
        Combotype.Items.Clear()
        Combotype.Items.AddRange(New Object() {"Espèces", "Chèque", "C.B.", "Autre"})
    End Sub

    ''' <summary>Drops the entry in progress (acts, amounts); with l_demander, only after confirmation when something was changed.</summary>
    Private Sub sub_annuler(ByVal l_demander As Boolean)
        If l_demander And vchange <> 0 Then
            If MsgBox("Abandonner la saisie en cours ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Comptabilisation") <> MsgBoxResult.Yes Then Exit Sub
        End If
        Grid1.Items.Clear()
        EditBox.Visible = False
        For Each t As TextBox In New TextBox() {textMT, TextMD, TextMP, TextMTE, TextMDE, TextMPE}
            t.Text = "0.00"
        Next
        For Each t As TextBox In New TextBox() {Text4, Text8, Text_saisiemt, Text_saisieccam}
            t.Text = ""
        Next
        vchange = 0
        btenregistrer.Tag = False
    End Sub
End Class
