Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' Ecran des certificats (code écran 5) : la liste des modèles de certificats (table
''' vtb_combocertif : identcombocertif, nom, NomFichier), la rédaction d'un certificat pour le
''' patient courant à partir d'un modèle (rempli des champs du patient comme un courrier, rangé dans les courriers du patient par
''' DragDrop_ajout_ds_table "certifcourrier", puis ouvert par son programme), l'ajout, l'ouverture
''' et la suppression des modèles.
''' </summary>
Partial Friend Class Form5cer
    Inherits System.Windows.Forms.Form

    ''' <summary>Vrai quand l'écran est chargé (gereform1 le ramène alors au premier plan).</summary>
    Public chargee As Boolean = False
    ''' <summary>
    ''' Set to False by load_function_patient; Form5cer_Activated reloads the patient header
    ''' whenever it is True.
    ''' </summary>
    Private me_hided As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        ' The screen opens as a child window of MDIForm1, and the main window is shown so that the
        ' child has a visible parent.
        MdiParent = My.Forms.MDIForm1
        My.Forms.MDIForm1.Show()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Only an explicit dispose releases the designer's components. The base class then handles
        ' the rest in both cases.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private Sub Form5cer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim valeurIni As Integer
        ' enresize stays True for the whole load. This keeps SSCheck1_CheckedChanged from writing
        ' back the value being read, and makes Form5cer_Activated return early.
        enresize = True
        varformulaire = Me.Name
        Me.BackColor = MDIForm1.BackColor
        ' MDIForm1.Tag counts the open screens. It goes up by one here and down by one in
        ' Form5cer_FormClosed.
        MDIForm1.Tag = CDbl(MDIForm1.Tag) + 1
        If (Me.WindowState <> FormWindowState.Maximized) And g_form_max = False Then
            ' Stored sizes are 15 times the pixel size, the reverse of the ×15 in
            ' Form5cer_FormClosed. The default 9870 gives a width of 658 pixels, and a stored 0
            ' keeps the designer size.
            valeurIni = GetPrivateProfileInt("certificat", "width", 9870, Filenameini)
            If valeurIni <> 0 Then Me.Width = CInt(valeurIni / 15)
            valeurIni = GetPrivateProfileInt("certificat", "height", 6285, Filenameini)
            If valeurIni <> 0 Then Me.Height = CInt(valeurIni / 15)
        End If
        BCOLOR = loadsize(Me, "certificat")
        If g_form_max Then Me.WindowState = FormWindowState.Maximized

        ' The note-in-record choice is 1 or 0 in the ini file, as written by
        ' SSCheck1_CheckedChanged. Any other value leaves the box unchecked.
        SSCheck1.Checked = (GetPrivateProfileInt("certificat", "chkindiq", 0, Filenameini) = 1)
        valeurIni = GetPrivateProfileInt("certificat", "lw1View", 1, Filenameini)
        ' ListView.View has five values, 0 to 4. Any stored value outside that range is ignored,
        ' and the designer's view is kept.
        If valeurIni >= 0 And valeurIni <= 4 Then ListView1.View = valeurIni

        ' Only the model name is visible. The two zero-width columns hold the template file path
        ' (SubItems(1)) and identcombocertif (SubItems(2)), which the buttons read back.
        ListView1.Columns.Add("Modèle", 300)
        ListView1.Columns.Add("", 0)
        ListView1.Columns.Add("", 0)
        ' The columns must exist before the list is filled, because loadlistcertif adds two
        ' subitems to each row.
        loadlistcertif()
        load_function_patient()

        TLP0.Dock = DockStyle.Fill
        enresize = False
        chargee = True
        ' This screen's entry in the main menu stays disabled while the screen is open.
        ' Form5cer_FormClosed enables it again.
        MDIForm1._menuecran_2.Enabled = False
        ResizeWallpaper(Me, Me.Name)
        Color_Barre(Me.BackColor, False)
    End Sub

    ''' <summary>Affiche le patient courant de Form2.</summary>
    Public Sub load_function_patient()
        ' The header shows today's date and the surname and first name from Form2. Each name gets
        ' a leading space, which Form5cer_Activated removes with Trim before comparing.
        Text1.Text = Format(Now, "dd/MM/yyyy")
        Label8.Text = " " & Form2.nom.Text
        Label9.Text = " " & Form2.Prenom.Text
        ' Without the g_droitINS right, both names are passed through replace_all with "*" before
        ' they are shown.
        If g_droitINS = False Then
            Label8.Text = replace_all(Label8.Text, "*")
            Label9.Text = replace_all(Label9.Text, "*")
        End If
        me_hided = False
    End Sub

    Public Sub Form5cer_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        varformulaire = Me.Name
        ' Nothing is reloaded while the screen is loading or closing, since enresize is True then.
        If enresize Then Exit Sub
        ' Un autre patient a été ouvert depuis : l'en-tête est rechargé.
        If me_hided Or Trim(Label8.Text) <> Trim(Form2.nom.Text) Then load_function_patient()
    End Sub

    ''' <summary>Charge la liste des modèles de certificats.</summary>
    Public Sub loadlistcertif()
        Dim rs As DAO.Recordset
        Dim itm As ListViewItem
        ListView1.Items.Clear()
        ' The dynaset is read in name order. videsinull stands in for a null nom or NomFichier.
        rs = mydb.OpenRecordset("select * from " & vtb_combocertif & " order by nom", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        Do While Not rs.EOF
            itm = ListView1.Items.Add(videsinull(rs.Fields("nom")))
            itm.SubItems.Add(videsinull(rs.Fields("NomFichier")))
            itm.SubItems.Add(CStr(rs.Fields("identcombocertif").Value))
            rs.MoveNext()
        Loop
        rs.Close()
        ' The header shows the number of models. For example, three rows give "Modèles de
        ' certificats (3)".
        Label4.Text = "Modèles de certificats (" & ListView1.Items.Count & ")"
        ' Write, delete and open act on a selected model, so all three buttons are off when the
        ' table is empty.
        BTrediger.Enabled = ListView1.Items.Count > 0
        BTsupprimer.Enabled = ListView1.Items.Count > 0
        BTouvrir.Enabled = ListView1.Items.Count > 0
        If ListView1.Items.Count > 0 Then
            ' The first model is selected so that Rédiger or a double-click works without a click
            ' first.
            ListView1.Items(0).Selected = True
            ListView1.Items(0).Focused = True
        End If
    End Sub

    Private Function modele_choisi() As ListViewItem
        ' Returns Nothing when no row is selected. Every caller checks for this and then does
        ' nothing.
        If ListView1.SelectedItems.Count = 0 Then Return Nothing
        Return ListView1.SelectedItems(0)
    End Function

    ''' <summary>
    ''' Rédige un certificat pour le patient : le modèle, rempli des champs du patient, est rangé dans les courriers du patient
    ''' (et noté dans le dossier si SSCheck1 est coché), puis ouvert par son programme.
    ''' </summary>
    Private Sub BTrediger_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTrediger.Click, ListView1.DoubleClick
        Dim itm As ListViewItem = modele_choisi()
        Dim l_dest As String
        If itm Is Nothing Then Exit Sub
        ' An identgene of 0 means no patient is open, so there is no record to file the
        ' certificate in.
        If identgene = 0 Then
            MsgBox("Aucun patient n'est ouvert.", MsgBoxStyle.Exclamation, "Certificat")
            Exit Sub
        End If
        ' The template path is checked before anything is recorded. A missing file stops the
        ' action before DragDrop_ajout_ds_table is called.
        If Not File.Exists(itm.SubItems(1).Text) Then
            MsgBox("Le fichier du modèle est introuvable :" & vbCrLf & itm.SubItems(1).Text, MsgBoxStyle.Exclamation, "Certificat")
            Exit Sub
        End If
        ' The certificate is registered under the "certifcourrier" kind with the model's name.
        ' SSCheck1 decides the note in the record. An empty return is treated as a cancellation.
        l_dest = DragDrop_ajout_ds_table(itm.SubItems(1).Text, "certifcourrier", itm.Text, SSCheck1.Checked, True)
        If l_dest = "" Then Exit Sub
        ' rereplace_rtf gets the template as its source and l_dest as its target, with the
        ' patient's identgene. The certificate is opened only after this step.
        rereplace_rtf(itm.SubItems(1).Text, l_dest, 0, 0, 0, Val(identgene), Me.Name)
        executefichier("", l_dest, Me.Handle.ToInt32)
    End Sub

    ''' <summary>Ouvre le modèle pour le modifier.</summary>
    Private Sub BTouvrir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTouvrir.Click
        Dim itm As ListViewItem = modele_choisi()
        If itm Is Nothing Then Exit Sub
        ' The template file itself is opened, not a copy, so any change made there applies to all
        ' later certificates.
        executefichier("", itm.SubItems(1).Text, Me.Handle.ToInt32)
    End Sub

    ''' <summary>Ajoute un fichier comme nouveau modèle.</summary>
    Private Sub BTajouter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTajouter.Click
        OpenFileDialog1.Title = "Nouveau modèle de certificat"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ajoute_modele(OpenFileDialog1.FileName)
    End Sub

    Private Sub ajoute_modele(ByVal l_file As String)
        Dim l_dest As String
        ' The new model is registered under the "certificat" kind. Its name is the file name
        ' without its extension, so "C:\modeles\Arret.rtf" becomes "Arret". No note is made in any
        ' record.
        l_dest = DragDrop_ajout_ds_table(l_file, "certificat", Path.GetFileNameWithoutExtension(l_file), False, True)
        ' The file is copied, with overwrite, only when a destination was returned and it differs
        ' from the chosen file. When the two are the same path, the file already sits there.
        If l_dest <> "" And l_dest <> l_file Then File.Copy(l_file, l_dest, True)
        loadlistcertif()
    End Sub

    Private Sub BTsupprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTsupprimer.Click
        Dim itm As ListViewItem = modele_choisi()
        If itm Is Nothing Then Exit Sub
        If MsgBox("Supprimer le modèle """ & itm.Text & """ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Certificat") <> MsgBoxResult.Yes Then Exit Sub
        ' The parameterised delete removes only the table row. The template file is left on disk.
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; delete from " & vtb_combocertif & " where identcombocertif = pIdent")
        qdf.Parameters("pIdent").Value = Val(itm.SubItems(2).Text)
        qdf.Execute()
        loadlistcertif()
    End Sub

    Private Sub ListView1_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragOver
        ' Only files dragged from outside are accepted, and they are shown as a copy.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy Else e.Effect = DragDropEffects.None
    End Sub

    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragDrop
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Exit Sub
        ' Each dropped file is added as its own model, and the list is reloaded after each one.
        For Each l_file As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
            ajoute_modele(l_file)
        Next
    End Sub

    Private Sub SSCheck1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SSCheck1.CheckedChanged
        ' During load the checkbox is set from the ini file, and that value must not be written
        ' back.
        If enresize Then Exit Sub
        WritePrivateProfileString("certificat", "chkindiq", IIf(SSCheck1.Checked, "1", "0"), Filenameini)
    End Sub

    Private Sub BTfermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

    Private Sub Bt_suite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_suite.Click
        ' 5 is this screen's code, passed to load_btsuite_ecran.
        load_btsuite_ecran(5)
    End Sub

    Private Sub Form5cer_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Mono activates the patient screen while this one closes: restored then, its Resize would close this screen a
        ' second time (and the main window with it). Its activation runs once the close is over (FormClosed).
        enresize = True
    End Sub

    Private Sub Form5cer_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Dim A, FF, t, l, w, H As Integer
        Try
            ' A Tag that cannot be converted to a number must not stop the close, so the error is
            ' swallowed.
            MDIForm1.Tag = CDbl(MDIForm1.Tag) - 1
        Catch ex As Exception
        End Try
        MDIForm1._menuecran_2.Enabled = True
        ' Size and position are saved only from the Normal state and only when _menuoption_6 is
        ' checked. For example, a width of 658 pixels is stored as 9870.
        If Me.WindowState = FormWindowState.Normal And MDIForm1._menuoption_6.Checked Then
            A = Me.WindowState
            FF = ColorTranslator.ToOle(Me.BackColor)
            w = 15 * Me.Width
            H = 15 * Me.Height
            t = 15 * Me.Top
            l = 15 * Me.Left
            savesize(w, H, t, l, A, FF, "certificat")
            ' Under Option Strict Off the view enum becomes its number as text, for example "1"
            ' for Details. Form5cer_Load reads it back as an integer.
            WritePrivateProfileString("certificat", "lw1View", Trim(ListView1.View), Filenameini)
        End If
        chargee = False
        varformulaire = "aucun"
        ' enresize was set in FormClosing and is cleared only once the close is over.
        enresize = False
        activerDossierApresFermeture()
        If g_form_max Then Check_Form2_visible(Me.Name)
    End Sub

End Class
