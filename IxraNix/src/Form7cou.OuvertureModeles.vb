Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' Members and handlers of the letters / operative reports screen (Form8cro is a second instance)
''' that stood nowhere: opening and activation, the patient's previous letters, the addressee
''' lists and fields, the letter models of [path] modele, new letters made from a model, a blank
''' document or an existing file, and closing.
''' </summary>
Partial Friend Class Form7cou
    Inherits System.Windows.Forms.Form

    Private Sub Form7cou_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        enresize = True
        ' Form8cro writes operative reports (table cro), Form7cou letters (table courrier).
        If Me.Name = "Form8cro" Then
            l_formname = "cro"
            Dim l_titre As String = Space(255)
            Dim l_long As Integer = GetPrivateProfileString("cro", "titrecro", "Compte rendu opératoire", l_titre, 250, Filenameini)
            Me.Text = Microsoft.VisualBasic.Left(l_titre, l_long)
        Else
            l_formname = "courrier"
            Me.Text = "Courrier"
        End If
        icone_cou.Visible = (l_formname = "courrier")
        icone_cro.Visible = (l_formname = "cro")
        varformulaire = Me.Name
        Me.BackColor = MDIForm1.BackColor
        MDIForm1.Tag = CDbl(MDIForm1.Tag) + 1
        BCOLOR = loadsize(Me, l_formname)
        If g_form_max Then Me.WindowState = FormWindowState.Maximized
        Combocourrier.Columns.Clear()
        Combocourrier.Columns.Add("Nom", 220)
        Combocourrier.Columns.Add("Fichier", 0)
        Combocourrier.Columns.Add("", 0)
        Combocourrier.Columns.Add("Type", 60)
        Combocourrier.Columns.Add("", 0)
        Combocourrier.Columns.Add("", 0)
        combomedtrait.Columns.Clear()
        combomedtrait.Columns.Add("Destinataire", 300)
        combomedtrait.Columns.Add("", 0)
        combomedtrait.Columns.Add("", 0)
        Grid2.Columns.Clear()
        Grid2.Columns.Add("Modèle", 200)
        Grid2.Columns.Add("", 0)
        If CStr(Ribbon12.Tag) = "" Then Ribbon12.Tag = "1"
        loadcombocivi()
        loadcombotitre()
        majcombotextcourrier()
        loadmodeles()
        load_function_patient()
        TLP0.Dock = DockStyle.Fill
        chargee = True
        enresize = False
        ResizeWallpaper(Me, Me.Name)
        Color_Barre(Me.BackColor, False)
    End Sub

    ''' <summary>Shows the current patient, the letters in the record and the addressees.</summary>
    Public Sub load_function_patient()
        nom.Text = " " & Form2.nom.Text
        prenom.Text = " " & Form2.Prenom.Text
        If g_droitINS = False Then
            nom.Text = replace_all(nom.Text, "*")
            prenom.Text = replace_all(prenom.Text, "*")
        End If
        ladate.Text = Format(Now, "dd/MM/yyyy")
        ' The search typed for the previous patient would hide this one's letters (as Form6cor empties its own).
        Text1.Text = ""
        majcomboinfos()
        majcombocourrier()
        _BTdestinataire_Click(_BTdestinataire_0, EventArgs.Empty)
        me_hided = False
    End Sub

    Public Sub Form7cou_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        varformulaire = Me.Name
        If enresize Then Exit Sub
        If me_hided Or Trim(nom.Text) <> Trim(Form2.nom.Text) Then load_function_patient()
    End Sub

    Private Sub Form7cou_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If varEXIT Then Exit Sub
        ' The screen is hidden and kept for the next patient, as the other patient screens are.
        e.Cancel = True
        me_hided = True
        Me.Hide()
        activerDossierApresFermeture()
        ' No longer loaded for gereform1, which shows it again.
        chargee = False
        FormClosed_function()
    End Sub

    ''' <summary>Counters, menu and saved geometry of the closed screen.</summary>
    Public Sub FormClosed_function()
        Try
            MDIForm1.Tag = CDbl(MDIForm1.Tag) - 1
        Catch ex As Exception
        End Try
        If l_formname = "cro" Then
            MDIForm1._menuecran_4.Enabled = True
        Else
            MDIForm1._menuecran_3.Enabled = True
        End If
        If Me.WindowState = FormWindowState.Normal And MDIForm1._menuoption_6.Checked Then
            savesize(15 * Me.Width, 15 * Me.Height, 15 * Me.Top, 15 * Me.Left, Me.WindowState, ColorTranslator.ToOle(Me.BackColor), l_formname)
        End If
        varformulaire = "aucun"
        If g_form_max Then Check_Form2_visible(Me.Name)
    End Sub

    Private Sub BTfermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

    Private Sub Bt_suite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_suite.Click
        actionSuite = True
        load_btsuite_ecran(IIf(l_formname = "cro", 7, 6))
        actionSuite = False
    End Sub

    ''' <summary>The letters of the record whose name starts with the text typed.</summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        If enresize Then Exit Sub
        majcombocourrier()
    End Sub

    Private Sub Command3D3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3D3.Click
        Text1.Text = ""
    End Sub

    ''' <summary>The letter models: the .rtf files of [path] modele.</summary>
    Private Sub loadmodeles()
        Dim itm As ListViewItem
        Grid2.Items.Clear()
        If varpathmod = "" OrElse Not Directory.Exists(varpathmod) Then Exit Sub
        For Each l_file As String In Directory.GetFiles(varpathmod, "*.rtf")
            itm = Grid2.Items.Add(Path.GetFileNameWithoutExtension(l_file))
            itm.SubItems.Add(l_file)
        Next
        If Grid2.Items.Count > 0 Then
            Grid2.Items(0).Selected = True
            Grid2.Items(0).Focused = True
            Grid2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Addressee lists: confrères (0), treating doctors of the patient (1), other contacts (2),
    ''' family links (3), none (4), the patient (5). The chosen button stays pressed.
    ''' </summary>
    Private Sub _BTdestinataire_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _BTdestinataire_0.Click, _BTdestinataire_1.Click, _BTdestinataire_2.Click, _BTdestinataire_3.Click, _BTdestinataire_4.Click, _BTdestinataire_5.Click
        Dim l_index As Short = BTdestinataire.GetIndex(CType(sender, Button))
        For i As Short = 0 To 5
            BTdestinataire(i).FlatStyle = IIf(i = l_index, FlatStyle.Flat, FlatStyle.Standard)
        Next
        vide_adresse()
        Select Case l_index
            Case 0
                Text3.Tag = ""
                loadcomboconfrere()
            Case 1
                loadcombotraitants()
            Case 2
                loadcomboautre()
            Case 3
                loadcomboliens()
            Case 5
                Dim itm As ListViewItem = combomedtrait.Items.Add(Trim(Form2.nom.Text & " " & Form2.Prenom.Text), 5)
                itm.SubItems.Add("")
                itm.SubItems.Add(identgene)
                itm.Selected = True
        End Select
    End Sub

    ''' <summary>The colleagues attached to the patient (table medtraitant).</summary>
    Private Sub loadcombotraitants()
        Dim rs As DAO.Recordset
        Dim itm As ListViewItem
        combomedtrait.Items.Clear()
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select confrere.identconfrere, confrere.nom, confrere.prenom from medtraitant inner join confrere on medtraitant.identconfrere = confrere.identconfrere where medtraitant.identgene = pIdent order by confrere.nom")
        qdf.Parameters("pIdent").Value = Val(identgene)
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            itm = combomedtrait.Items.Add(Trim(videsinull(rs.Fields("nom")) & " " & videsinull(rs.Fields("prenom"))), 5)
            itm.SubItems.Add("")
            itm.SubItems.Add(CStr(rs.Fields("identconfrere").Value))
            rs.MoveNext()
        Loop
        rs.Close()
        If combomedtrait.Items.Count > 0 Then combomedtrait.Items(0).Selected = True
    End Sub

    ''' <summary>Search of the addressee by name in the chosen list.</summary>
    Private Sub Text3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text3.TextChanged
        If enresize Then Exit Sub
        If _BTdestinataire_2.FlatStyle = FlatStyle.Flat Then
            loadcomboautre()
        ElseIf _BTdestinataire_3.FlatStyle = FlatStyle.Flat Then
            loadcomboliens()
        ElseIf _BTdestinataire_0.FlatStyle = FlatStyle.Flat Then
            loadcomboconfrere()
        End If
    End Sub

    ''' <summary>The address fields show the first addressee chosen.</summary>
    Private Sub combomedtrait_ItemSelectionChanged(ByVal sender As Object, ByVal e As ListViewItemSelectionChangedEventArgs) Handles combomedtrait.ItemSelectionChanged
        If combomedtrait.SelectedIndices.Count = 0 Then Exit Sub
        If load_struct_desti() = 0 Then Exit Sub
        With g_typeDesti(1)
            Combo2.Text = .civilite
            Combo1.Text = .Titre
            Text4.Text = .nom
            Text5.Text = .prenom
            Text6.Text = .adresse
            Text7.Text = .CP
            text8.Text = .ville
            Text10.Text = .tel
            Text9.Text = .fax
            TextBox_mail.Text = .Email
        End With
        SSCommand1.Enabled = True
    End Sub

    ''' <summary>Empties the addressees chosen and their fields.</summary>
    Private Sub videdestinataire()
        Erase g_typeDesti
        combomedtrait.Items.Clear()
        Combo1.Text = ""
        Combo2.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        Text6.Text = ""
        Text7.Text = ""
        text8.Text = ""
        Text9.Text = ""
        Text10.Text = ""
        TextBox_mail.Text = ""
        TextBox_RPPS.Text = ""
        SSCommand1.Enabled = False
    End Sub

    ''' <summary>
    ''' A new letter from the model l_modele: the copy, filled with the patient's and the
    ''' addressee's fields, is filed in the record and opened.
    ''' </summary>
    Private Sub newmodcourrier(ByVal l_modele As String)
        Dim l_dest, l_nom As String
        If l_modele = "" OrElse Not File.Exists(l_modele) Then
            MsgBox("Le modèle est introuvable :" & vbCrLf & l_modele, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim l_nbr_dest As Integer = load_struct_desti()
        l_nom = Trim(Combotextcourrier.Text)
        If l_nom = "" Then l_nom = Path.GetFileNameWithoutExtension(l_modele)
        l_dest = DragDrop_ajout_ds_table(l_modele, l_formname, l_nom, True, True)
        If l_dest = "" Then Exit Sub
        rereplace_rtf(l_modele, l_dest, IIf(l_nbr_dest > 0, 1, 0), l_nbr_dest, 0, Val(identgene), Me.Name)
        majcombocourrier()
        executefichier("", l_dest, Me.Handle.ToInt32)
    End Sub

    ''' <summary>A new letter from a blank document (0) or from a file chosen on disk (-1).</summary>
    Private Sub newfilecourt(ByRef l_choix As Short)
        Dim l_source, l_dest As String
        If l_choix = 0 Then
            l_source = Path.Combine(Path.GetTempPath(), "nouveau " & l_formname & ".rtf")
            File.WriteAllText(l_source, "{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs20 \par}")
        Else
            Using l_dlg As New OpenFileDialog
                l_dlg.Title = Me.Text
                If l_dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                l_source = l_dlg.FileName
            End Using
        End If
        l_dest = DragDrop_ajout_ds_table(l_source, l_formname, IIf(Trim(Combotextcourrier.Text) <> "", Trim(Combotextcourrier.Text), Path.GetFileNameWithoutExtension(l_source)), True, True)
        If l_dest = "" Then Exit Sub
        If l_dest <> l_source Then File.Copy(l_source, l_dest, True)
        majcombocourrier()
        executefichier("", l_dest, Me.Handle.ToInt32)
    End Sub

    ''' <summary>Opens the letter chosen in the list.</summary>
    Private Sub BTvisuancien_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTvisuancien.Click, Combocourrier.DoubleClick
        If Combocourrier.SelectedItems.Count = 0 Then Exit Sub
        Dim l_file As String = Combocourrier.SelectedItems(0).SubItems(1).Text
        If Not File.Exists(l_file) Then
            MsgBox("Le fichier est introuvable :" & vbCrLf & l_file, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        executefichier("", l_file, Me.Handle.ToInt32)
    End Sub

    Private Sub BTsupprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTsupprimer.Click
        If Combocourrier.SelectedItems.Count = 0 Then Exit Sub
        Dim l_item As ListViewItem = Combocourrier.SelectedItems(0)
        If MsgBox("Supprimer """ & l_item.Text & """ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; delete from " & l_formname & " where ident" & l_formname & " = pIdent")
        qdf.Parameters("pIdent").Value = Val(l_item.SubItems(2).Text)
        qdf.Execute()
        majcombocourrier()
    End Sub

End Class
