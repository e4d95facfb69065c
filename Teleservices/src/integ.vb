''' <summary>
''' Choice of the patient a received message is filed to, when the message names no known patient:
''' the patients of the base (OutilsCommunication.integ_bd) whose name starts as the message's;
''' the one chosen goes to integ_identifiant (0 when cancelled).
''' </summary>
Public Class integ
    Inherits System.Windows.Forms.Form

    Private lbMessage As New Label
    Private tbNom As New TextBox
    Private WithEvents btRechercher As New Button
    Private WithEvents lvPatients As New ListView
    Private WithEvents btChoisir As New Button
    Private WithEvents btAnnuler As New Button

    Public Sub New()
        Text = "Intégration : choix du patient"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(520, 360)
        lbMessage.Location = New Point(12, 8)
        lbMessage.Size = New Size(496, 36)
        tbNom.Location = New Point(12, 48)
        tbNom.Size = New Size(300, 22)
        btRechercher.Text = "Rechercher"
        btRechercher.Location = New Point(320, 46)
        lvPatients.View = View.Details
        lvPatients.FullRowSelect = True
        lvPatients.Location = New Point(12, 78)
        lvPatients.Size = New Size(496, 240)
        lvPatients.Columns.Add("Nom", 180)
        lvPatients.Columns.Add("Prénom", 160)
        lvPatients.Columns.Add("Né(e) le", 120)
        btChoisir.Text = "Choisir"
        btChoisir.Location = New Point(340, 326)
        btAnnuler.Text = "Annuler"
        btAnnuler.Location = New Point(432, 326)
        AcceptButton = btRechercher
        CancelButton = btAnnuler
        Controls.AddRange(New Control() {lbMessage, tbNom, btRechercher, lvPatients, btChoisir, btAnnuler})
    End Sub

    Private Sub integ_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OutilsCommunication.integ_identifiant = 0
        lbMessage.Text = "Message pour : " & OutilsCommunication.integ_nom & " " & OutilsCommunication.integ_prenom & " (" & OutilsCommunication.integ_dnaiss & ")"
        tbNom.Text = OutilsCommunication.integ_nom
        rechercher()
    End Sub

    Private Sub rechercher()
        lvPatients.Items.Clear()
        If OutilsCommunication.integ_bd Is Nothing Then Exit Sub
        Dim qd As DAO.QueryDef = OutilsCommunication.integ_bd.CreateQueryDef("", "PARAMETERS pnom Text; SELECT identifiant, nom, prenom, dnaiss FROM patient WHERE nom LIKE pnom ORDER BY nom, prenom")
        qd.Parameters("pnom").Value = tbNom.Text.Trim() & "*"
        Dim rs As DAO.Recordset = qd.OpenRecordset()
        While Not rs.EOF
            Dim item As New ListViewItem(fonctionsCommunes.videsinull(rs.Fields("nom")))
            item.SubItems.Add(fonctionsCommunes.videsinull(rs.Fields("prenom")))
            item.SubItems.Add(fonctionsCommunes.videsinull(rs.Fields("dnaiss")))
            item.Tag = rs.Fields("identifiant").Value
            lvPatients.Items.Add(item)
            rs.MoveNext()
        End While
        rs.Close()
    End Sub

    Private Sub btRechercher_Click(sender As Object, e As EventArgs) Handles btRechercher.Click
        rechercher()
    End Sub

    Private Sub btChoisir_Click(sender As Object, e As EventArgs) Handles btChoisir.Click, lvPatients.DoubleClick
        If lvPatients.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lvPatients.SelectedItems(0)
        OutilsCommunication.integ_identifiant = CInt(item.Tag)
        OutilsCommunication.integ_nom = item.Text
        OutilsCommunication.integ_prenom = item.SubItems(1).Text
        OutilsCommunication.integ_dnaiss = item.SubItems(2).Text
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btAnnuler_Click(sender As Object, e As EventArgs) Handles btAnnuler.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
