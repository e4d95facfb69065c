Imports Teleservices.fonctionsCommunes

Partial Friend Class Bio_Form

    ''' <summary>One result of the history of a line (PP1_Historique).</summary>
    Private Structure T_Histo
        Dim Libhisto As String
        Dim Unit As String
        Dim Value As String
        Dim min As String
        Dim max As String
        Dim DateResultat As String
        Dim commentaire As String
    End Structure

    Private Histotab() As T_Histo
    Private N_Histo As Integer
    ''' <summary>The number of result lines read for the exam shown.</summary>
    Private N_Element As Integer
    ''' <summary>True while an exam is being loaded, so that the combo events it raises do nothing.</summary>
    Private EnCouRequet As Boolean
    ''' <summary>The screen was closed by hiding it; the next activation reloads the patient.</summary>
    Public me_hided As Boolean
    ''' <summary>The position, in the patient's exam list, of the exam to show on opening (gereform1 passes it).</summary>
    Public forceExamenOuverture As Integer
    ''' <summary>The screen is left for the next one (Bt_suite): closing does not go back to the last screen.</summary>
    Public actionSuite As Boolean
    ''' <summary>Where the splitter bar was grabbed.</summary>
    Private vbarre As Short

    ''' <summary>True (after a message) while changes of an earlier exam are neither saved nor cancelled.</summary>
    Private Function ModOldPresc() As Boolean
        If ModifOldPresc Then
            MsgBox("Enregistrez ou annulez d'abord les modifications de l'examen affiché.", MsgBoxStyle.Exclamation, "Biologie")
        End If
        Return ModifOldPresc
    End Function

    ''' <summary>Enables the buttons from what the lists hold and whether an earlier exam is being changed.</summary>
    Public Sub RendreBo()
        Dim prescrit As Boolean = FisiPresc.Items.Count > 0
        BTenregistrer.Enabled = prescrit
        Btannuler.Enabled = prescrit
        CmdAllCancel.Enabled = prescrit
        CmdCancel.Enabled = prescrit
        CmdDown.Enabled = FisiPresent.Items.Count > 0
        CmdSelecLign.Enabled = FisiPresent.Items.Count > 0
        SSCmdSResult.Enabled = ModifOldPresc
        SSCmdanul.Enabled = ModifOldPresc
        SSCmdsup.Enabled = CmbDate.Items.Count > 0 And Not ModifOldPresc
        SSCmdRenouvel.Enabled = FisiOldPresc.Items.Count > 0 And Not ModifOldPresc
        SSCmdRenouvelCom.Enabled = SSCmdRenouvel.Enabled
        CmdPrint.Enabled = FisiOldPresc.Items.Count > 0
        ModeRec()
    End Sub

    ''' <summary>Opens the line editor on the focused line of the new prescription (0) or of the exam shown (1).</summary>
    Private Sub Comment(ByVal l_liste As Short)
        Dim lv As ListView = IIf(l_liste = 0, FisiPresc, FisiOldPresc)
        If lv.Items.Count = 0 Then Exit Sub
        If lv.FocusedItem Is Nothing Then lv.Items(0).Focused = True
        Bio_Comment.Tag = IIf(l_liste = 0, "FisiPresc", "FisiOldPresc")
        Bio_Comment.Start()
        Bio_Comment.ShowDialog()
        RendreBo()
    End Sub

    ''' <summary>Shows how long ago the exam shown was made.</summary>
    Private Sub ShowEcarDate()
        Dim d As Date
        If Not Date.TryParse(CmbDate.Text, d) Then
            LblDate.Text = ""
            Exit Sub
        End If
        Dim jours As Long = DateDiff(DateInterval.Day, d, Today)
        If jours < 31 Then
            LblDate.Text = "il y a " & jours & " jour(s)"
        ElseIf jours < 365 Then
            LblDate.Text = "il y a " & DateDiff(DateInterval.Month, d, Today) & " mois"
        Else
            LblDate.Text = "il y a " & Math.Floor(jours / 365.25) & " an(s)"
        End If
    End Sub

    ''' <summary>The arrows move to the previous (up) or next (down) exam date.</summary>
    Private Sub InitSSR()
        SSRUp.Enabled = CmbDate.SelectedIndex > 0 And Not ModifOldPresc
        SSRDown.Enabled = CmbDate.SelectedIndex < CmbDate.Items.Count - 1 And Not ModifOldPresc
    End Sub

    ''' <summary>Shows the exam of the date picked, through its title in CmbLibelEx (same Value).</summary>
    Private Sub CmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDate.SelectedIndexChanged
        If EnCouRequet Or CmbDate.SelectedIndex < 0 Then Exit Sub
        Dim id As Object = CType(CmbDate.SelectedItem, ValueDescriptionPair).Value
        For i As Integer = 0 To CmbLibelEx.Items.Count - 1
            If CType(CmbLibelEx.Items(i), ValueDescriptionPair).Value = id Then
                If CmbLibelEx.SelectedIndex = i Then
                    CmbLibelEx_SelectedIndexChanged(CmbLibelEx, New System.EventArgs())
                Else
                    CmbLibelEx.SelectedIndex = i
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>The families (CmbFamille) and the exam types (CmbExType, in the order of BioMs).</summary>
    Public Sub loadFamExam()
        Dim rs As DAO.Recordset
        CmbFamille.Items.Clear()
        rs = BioBd.OpenRecordset("select libelle_fam, id_fam from BioFamille order by BioFamille.libelle_fam", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            CmbFamille.Items.Add(New ValueDescriptionPair(rs.Fields("id_fam").Value, Trim(videsinull(rs.Fields("libelle_fam")))))
            rs.MoveNext()
        Loop
        rs.Close()
        CmbExType.Items.Clear()
        BioMs = BioBd.OpenRecordset("select * from BioExamenType order by BioExamenType.libelle_ex_type", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not BioMs.EOF
            CmbExType.Items.Add(Trim(videsinull(BioMs.Fields("libelle_ex_type"))))
            BioMs.MoveNext()
        Loop
    End Sub

    ''' <summary>The laboratories, in the order of BioTs, for a new exam (CmbLabo) and for the exam shown (CmbOldLabo).</summary>
    Public Sub load_combos_labo()
        ' The laboratory chosen in each list is chosen again once they are refilled, the exam shown not marked changed by it.
        Dim labo As ValueDescriptionPair = TryCast(CmbLabo.SelectedItem, ValueDescriptionPair), oldLabo As ValueDescriptionPair = TryCast(CmbOldLabo.SelectedItem, ValueDescriptionPair), modif As Boolean = ModifOldPresc
        CmbLabo.Items.Clear()
        CmbOldLabo.Items.Clear()
        BioTs = BioBd.OpenRecordset("select * from biolabo order by biolabo.nom_labo", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not BioTs.EOF
            Dim nom As String = Trim(videsinull(BioTs.Fields("nom_labo")))
            CmbLabo.Items.Add(New ValueDescriptionPair(BioTs.Fields("id_labo").Value, nom))
            CmbOldLabo.Items.Add(New ValueDescriptionPair(BioTs.Fields("id_labo").Value, nom))
            BioTs.MoveNext()
        Loop
        For i As Integer = 0 To CmbLabo.Items.Count - 1
            If labo IsNot Nothing AndAlso CType(CmbLabo.Items(i), ValueDescriptionPair).Value = labo.Value Then CmbLabo.SelectedIndex = i
            If oldLabo IsNot Nothing AndAlso CType(CmbOldLabo.Items(i), ValueDescriptionPair).Value = oldLabo.Value Then CmbOldLabo.SelectedIndex = i
        Next
        ModifOldPresc = modif
        RendreBo()
    End Sub

    ''' <summary>Once per opening of the screen: its size and position, lists and lookups.</summary>
    Public Sub load_function_form()
        Dim itemcount As Integer
        enresize = True
        varformulaire = Me.Name
        MDIForm1.Tag = CDbl(Val(MDIForm1.Tag)) + 1
        If (Me.WindowState <> FormWindowState.Maximized) And g_form_max = False Then
            itemcount = GetPrivateProfileInt("biologie", "width", 0, Filenameini)
            If itemcount <> 0 Then Me.Width = CInt(itemcount / 15)
            itemcount = GetPrivateProfileInt("biologie", "height", 0, Filenameini)
            If itemcount <> 0 Then Me.Height = CInt(itemcount / 15)
            itemcount = GetPrivateProfileInt("biologie", "top", 0, Filenameini)
            If itemcount <> 0 Then Me.Top = CInt(itemcount / 15)
            itemcount = GetPrivateProfileInt("biologie", "left", 0, Filenameini)
            If itemcount <> 0 Then Me.Left = CInt(itemcount / 15)
        End If
        TSB_Button_enabled(MDIForm1.ToolStrip1, "bio", False)
        InitFisiPresc(FisiPresc)
        InitFisiPresc(FisiPresent)
        InitFisiOldPresc()
        loadFamExam()
        load_combos_labo()
        TxtLibEx.Text = "Examen de biologie du " & Today
        DTPBio.Value = Today
        enresize = False
    End Sub

    ''' <summary>The patient's identity and exams (newest first), the exam forceExamenOuverture points at shown.</summary>
    Public Sub load_function_patient()
        Dim rs As DAO.Recordset
        me_hided = False
        LblNom.Text = Form2.nom.Text
        LblPrenom.Text = Form2.Prenom.Text
        EnCouRequet = True
        CmbDate.Items.Clear()
        CmbLibelEx.Items.Clear()
        FisiOldPresc.Items.Clear()
        TxtComGenOld.Text = ""
        DTPResult.Value = Today
        CmbOldLabo.SelectedIndex = -1
        Dim qd As DAO.QueryDef = BioBd.CreateQueryDef("", "PARAMETERS pPatient Long; select * from bioexamen where bioexamen.id_patient = pPatient order by bioexamen.date_presc desc, bioexamen.id_ex desc")
        qd.Parameters("pPatient").Value = CLng(Val(identgene))
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            Dim id As Object = rs.Fields("id_ex").Value
            Dim d As String = ""
            If Not IsDBNull(rs.Fields("date_presc").Value) Then d = Format(rs.Fields("date_presc").Value, "dd/MM/yyyy")
            CmbDate.Items.Add(New ValueDescriptionPair(id, d))
            Dim libelle As String = Trim(videsinull(rs.Fields("libelle_ex")))
            If libelle = "" Then libelle = "Examen du " & d
            CmbLibelEx.Items.Add(New ValueDescriptionPair(id, libelle))
            rs.MoveNext()
        Loop
        ' The patient's exams stay in BioDs: the history of a line goes through them.
        BioDs = rs
        EnCouRequet = False
        ModifOldPresc = False
        If CmbLibelEx.Items.Count > 0 Then
            Dim n As Integer = forceExamenOuverture
            If n < 0 Or n >= CmbLibelEx.Items.Count Then n = 0
            CmbLibelEx.SelectedIndex = n
        End If
        forceExamenOuverture = 0
        RendreBo()
    End Sub

    ''' <summary>Empties the screen of the patient before another patient is loaded or the screen is hidden.</summary>
    Public Sub RAZ_function()
        EnCouRequet = True
        FisiPresc.Items.Clear()
        FisiPresent.Items.Clear()
        FisiOldPresc.Items.Clear()
        CmbDate.Items.Clear()
        CmbLibelEx.Items.Clear()
        TxtComGen.Text = ""
        TxtComGenOld.Text = ""
        LblDate.Text = ""
        ModifOldPresc = False
        If BioTab IsNot Nothing Then BioTab.Clear()
        EnCouRequet = False
        Declaration.enresize = False
    End Sub

    ''' <summary>The screen is left: the tool bar button comes back and, when asked, its size is kept.</summary>
    Public Sub FormClosed_function()
        Try
            MDIForm1.Tag = CDbl(Val(MDIForm1.Tag)) - 1
        Catch ex As Exception
        End Try
        TSB_Button_enabled(MDIForm1.ToolStrip1, "bio", True)
        If MDIForm1._menuoption_6.Checked And Me.WindowState = FormWindowState.Normal Then
            WritePrivateProfileString("biologie", "width", CStr(15 * Me.Width), Filenameini)
            WritePrivateProfileString("biologie", "height", CStr(15 * Me.Height), Filenameini)
            WritePrivateProfileString("biologie", "top", CStr(15 * Me.Top), Filenameini)
            WritePrivateProfileString("biologie", "left", CStr(15 * Me.Left), Filenameini)
        End If
    End Sub

    ''' <summary>
    ''' Records the new prescription: one bioexamen row for the patient (date, title, comment, laboratory)
    ''' and one bioligneexamen row per line of FisiPresc; the new exam is then shown.
    ''' </summary>
    Public Sub saveprecription()
        Dim rs As DAO.Recordset
        Dim idExam As Object
        If FisiPresc.Items.Count = 0 Then Exit Sub
        rs = BioBd.OpenRecordset("select * from bioexamen where id_ex = 0", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        rs.AddNew()
        rs.Fields("id_patient").Value = Val(identgene)
        rs.Fields("date_presc").Value = DTPBio.Value.Date
        rs.Fields("libelle_ex").Value = Strings.Left(Trim(TxtLibEx.Text), 100)
        rs.Fields("Commentaire").Value = TxtComGen.Text
        If CmbLabo.SelectedIndex >= 0 Then rs.Fields("id_labo").Value = CType(CmbLabo.SelectedItem, ValueDescriptionPair).Value
        rs.Update()
        rs.Close()
        ' The new exam is the patient's highest number.
        Dim qd As DAO.QueryDef = BioBd.CreateQueryDef("", "PARAMETERS pPatient Long; select max(id_ex) as dernier from bioexamen where id_patient = pPatient")
        qd.Parameters("pPatient").Value = CLng(Val(identgene))
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        idExam = rs.Fields("dernier").Value
        rs.Close()
        rs = BioBd.OpenRecordset("select * from bioligneexamen where id_exam = 0", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        For Each item As ListViewItem In FisiPresc.Items
            rs.AddNew()
            rs.Fields("id_exam").Value = idExam
            rs.Fields("libelle_lign_ex").Value = Strings.Left(item.Text, 50)
            rs.Fields("unite_lign_ex").Value = item.SubItems(1).Text
            rs.Fields("min_lign_ex").Value = item.SubItems(2).Text
            rs.Fields("max_lign_ex").Value = item.SubItems(3).Text
            rs.Fields("comment_lign_ex").Value = item.SubItems(4).Text
            rs.Fields("result_lign_ex").Value = DTPBio.Value.Date
            rs.Update()
        Next
        rs.Close()
        FisiPresc.Items.Clear()
        TxtComGen.Text = ""
        forceExamenOuverture = 0
        load_function_patient()
        ' The new exam shown, whatever its date among the patient's (newest first).
        CmbLibelEx.SelectedIndex = CmbLibelEx.Items.Cast(Of ValueDescriptionPair).ToList().FindIndex(Function(v) v.Value = idExam)
    End Sub

    ''' <summary>Writes back the exam shown: its lines (BioTab, through the shared biology save), comment, laboratory and result date.</summary>
    Public Sub saveoldpresc()
        If CmbLibelEx.SelectedIndex < 0 Then Exit Sub
        Dim idExam As Integer = CType(CmbLibelEx.SelectedItem, ValueDescriptionPair).Value
        Dim restants As New List(Of Teleservices.CommunBiologie.type_biologie)
        For Each t As Teleservices.CommunBiologie.type_biologie In BioTab
            If t.Etat <> "S" And t.Etat <> "AS" Then restants.Add(t)
        Next
        Teleservices.CommunBiologie.sauvegardeBiologie(BioBd, restants, restants.Count, idExam)
        ' The lines rewritten carry the result's date, as the history reads it (text, as a date written into it).
        Dim qd As DAO.QueryDef = BioBd.CreateQueryDef("", "PARAMETERS pDate Text, pExam Long; update bioligneexamen set result_lign_ex = pDate where id_exam = pExam")
        qd.Parameters("pDate").Value = CStr(DTPResult.Value.Date)
        qd.Parameters("pExam").Value = idExam
        qd.Execute()
        qd = BioBd.CreateQueryDef("", "PARAMETERS pExam Long; select * from bioexamen where id_ex = pExam")
        qd.Parameters("pExam").Value = idExam
        Dim rs As DAO.Recordset = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not rs.EOF Then
            rs.Edit()
            rs.Fields("Commentaire").Value = TxtComGenOld.Text
            If CmbOldLabo.SelectedIndex >= 0 Then rs.Fields("id_labo").Value = CType(CmbOldLabo.SelectedItem, ValueDescriptionPair).Value
            rs.Fields("date_result").Value = DTPResult.Value.Date
            rs.Update()
        End If
        rs.Close()
        ModifOldPresc = False
        CmbLibelEx_SelectedIndexChanged(CmbLibelEx, New System.EventArgs())
        RendreBo()
    End Sub

    ''' <summary>Deletes the exam shown and its lines.</summary>
    Public Sub supoldpresc()
        If CmbLibelEx.SelectedIndex < 0 Then Exit Sub
        If Not controle_droit(Me.Name, "Suppression") Then Exit Sub
        Dim idExam As Integer = CType(CmbLibelEx.SelectedItem, ValueDescriptionPair).Value
        For Each sql As String In New String() {"PARAMETERS pExam Long; delete from bioligneexamen where id_exam = pExam", "PARAMETERS pExam Long; delete from bioexamen where id_ex = pExam"}
            Dim qd As DAO.QueryDef = BioBd.CreateQueryDef("", sql)
            qd.Parameters("pExam").Value = idExam
            qd.Execute()
        Next
        ModifOldPresc = False
        load_function_patient()
    End Sub
End Class
