Partial Class Formcptabilisation

    ''' <summary>The ledger accounts of the receipts and of the cash ([comptabilisation] compterecette, comptecaisse).</summary>
    Private varcrecette As String = ""
    Private varccaisse As String = ""
    ''' <summary>The AG2035 accounts: receipts, compulsory insurer, complementary insurer ([AG2035] cptrec, cptAMO, cptmut).</summary>
    Private varcptrec As String = ""
    Private varcptamo As String = ""
    Private varcptmut As String = ""
    ''' <summary>The acts of the accounting database (ACTES): identacte, nomacte.</summary>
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
            m_actes.Add(New String() {CStr(rs.Fields("identacte").Value), Teleservices.fonctionsCommunes.videsinull(rs.Fields("nomacte"))})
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
        btenregistrer.Enabled = False
    End Sub

    ''' <summary>The screen's opening: its settings, then the current patient and his balance; its panel (hidden in the
    ''' designer while the screen is laid out) is then shown.</summary>
    Private Sub Formcptabilisation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_function_form()
        load_function_patient()
        TLP0.Visible = True
        calculpassifcompta(Option_f_e(1).Visible)
    End Sub

    Private Sub Formcptabilisation_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormClosed_function()
    End Sub

    ''' <summary>Records the fee entered: one PAIEMENT row for the visit (payer, dates, mode and amounts in the
    ''' currency chosen), its share for the patient (REPARTITIONREGLEMENTS) and one ACTESPAIEMENTS row per act billed.</summary>
    Public Sub enregistrer_paiement()
        verif_mdbc()
        Dim euro As Boolean = _Option_f_e_1.Checked
        Dim rs As DAO.Recordset = mydbc.OpenRecordset("select max(NOVISITE) as n, max(identifiantrepartition) as r from PAIEMENT", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Dim novisite As Double = Val(Teleservices.fonctionsCommunes.videsinull(rs.Fields("n"))) + 1
        Dim repartition As Integer = CInt(Val(Teleservices.fonctionsCommunes.videsinull(rs.Fields("r")))) + 1
        rs.Close()

        rs = mydbc.OpenRecordset("REPARTITIONREGLEMENTS", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        rs.AddNew()
        rs.Fields("Identifiantrepartition").Value = repartition
        rs.Fields("NOMORGANISME").Value = "Patient"
        rs.Update()
        rs.Close()

        rs = mydbc.OpenRecordset("PAIEMENT", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        rs.AddNew()
        rs.Fields("identpatient").Value = identgene
        rs.Fields("PATIENT").Value = Trim(Text1.Text & " " & Text3.Text)
        rs.Fields("PAYEUR").Value = Trim(Text9.Text)
        rs.Fields("BANQUEPAYEUR").Value = Trim(Combobanque.Text)
        rs.Fields("DateVISITE").Value = text2.Value.Date
        rs.Fields("Datepaiement").Value = Text10.Value.Date
        If Option3d1.Checked Then
            rs.Fields("CODEPAIEMENT").Value = "E"
        ElseIf Option3D2.Checked Then
            rs.Fields("CODEPAIEMENT").Value = "C"
        ElseIf Option3d4.Checked Then
            rs.Fields("CODEPAIEMENT").Value = "B"
        Else
            rs.Fields("CODEPAIEMENT").Value = "A"
        End If
        rs.Fields("devise").Value = IIf(euro, "E", "F")
        rs.Fields("HP").Value = IIf(Checkhp.Checked, "X", "")
        rs.Fields("Montanttotal").Value = Val(Replace(IIf(euro, TextMTE.Text, textMT.Text), ",", "."))
        rs.Fields("MontantDu").Value = Val(Replace(IIf(euro, TextMDE.Text, TextMD.Text), ",", "."))
        rs.Fields("Montantpaye").Value = Val(Replace(IIf(euro, TextMPE.Text, TextMP.Text), ",", "."))
        rs.Fields("NOVISITE").Value = novisite
        rs.Fields("identifiantrepartition").Value = repartition
        rs.Update()
        rs.Close()

        rs = mydbc.OpenRecordset("ACTESPAIEMENTS", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        For Each it As ListViewItem In Grid1.Items
            If it.SubItems.Count > 7 AndAlso Trim(it.SubItems(1).Text) <> "" AndAlso Val(it.SubItems(4).Text) <> 0 Then
                rs.AddNew()
                If Val(it.SubItems(7).Text) > 0 Then rs.Fields("IDENTACTE").Value = CInt(Val(it.SubItems(7).Text))
                rs.Fields("LIBACTE").Value = Trim(it.SubItems(1).Text)
                rs.Fields("NOMBRES").Value = CInt(Val(it.SubItems(4).Text))
                rs.Fields("NOVISITE").Value = novisite
                rs.Fields("somme").Value = Val(Replace(it.SubItems(6).Text, ",", "."))
                rs.Update()
            End If
        Next
        rs.Close()
        vchange = 0
    End Sub
End Class
