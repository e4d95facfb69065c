''' <summary>
''' Search of a health professional in the directory by name; the one picked is returned in
''' infosMedecin (Nothing when the search is closed without choosing).
''' </summary>
Public Class rechercheAnnuaire
    Inherits System.Windows.Forms.Form

    ''' <summary>A professional as the directory describes him; IdentificationNationalePP is his RPPS/ADELI number.</summary>
    Public Class infoMedecin
        Inherits DMPLibrary.Tools.CDAReader.annuaireSante
        Public Property IdentificationNationalePP As String
            Get
                Return idNational
            End Get
            Set(value As String)
                idNational = value
            End Set
        End Property
    End Class

    Public nomMedecin As String = ""
    Public prenomMedecin As String = ""
    Public infosMedecin As infoMedecin = Nothing

    Private tbNom As New TextBox
    Private tbPrenom As New TextBox
    Private WithEvents btRechercher As New Button
    Private WithEvents lvResultats As New ListView
    Private WithEvents btChoisir As New Button
    Private resultats As New List(Of accesMSSante.medecinRecherche)

    Public Sub New()
        Text = "Recherche dans l'annuaire santé"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(600, 380)
        tbNom.Location = New Point(12, 12)
        tbNom.Size = New Size(200, 22)
        tbPrenom.Location = New Point(220, 12)
        tbPrenom.Size = New Size(200, 22)
        btRechercher.Text = "Rechercher"
        btRechercher.Location = New Point(430, 10)
        lvResultats.View = View.Details
        lvResultats.FullRowSelect = True
        lvResultats.Location = New Point(12, 44)
        lvResultats.Size = New Size(576, 290)
        lvResultats.Columns.Add("Nom", 150)
        lvResultats.Columns.Add("Prénom", 130)
        lvResultats.Columns.Add("RPPS", 110)
        lvResultats.Columns.Add("MSSanté", 180)
        btChoisir.Text = "Choisir"
        btChoisir.Location = New Point(512, 344)
        AcceptButton = btRechercher
        Controls.AddRange(New Control() {tbNom, tbPrenom, btRechercher, lvResultats, btChoisir})
    End Sub

    Private Sub rechercheAnnuaire_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbNom.Text = nomMedecin
        tbPrenom.Text = prenomMedecin
        If nomMedecin.Length > 0 Then rechercher()
    End Sub

    Private Sub rechercher()
        lvResultats.Items.Clear()
        resultats = accesMSSante.rechercherMedecin((tbNom.Text & " " & tbPrenom.Text).Trim())
        For Each m As accesMSSante.medecinRecherche In resultats
            Dim item As New ListViewItem(m.nom)
            item.SubItems.Add(m.prenom)
            item.SubItems.Add(m.idNational)
            item.SubItems.Add(If(m.mails.Count > 0, m.mails(0), ""))
            item.Tag = m
            lvResultats.Items.Add(item)
        Next
    End Sub

    Private Sub btRechercher_Click(sender As Object, e As EventArgs) Handles btRechercher.Click
        rechercher()
    End Sub

    Private Sub btChoisir_Click(sender As Object, e As EventArgs) Handles btChoisir.Click, lvResultats.DoubleClick
        If lvResultats.SelectedItems.Count = 0 Then Exit Sub
        Dim m As accesMSSante.medecinRecherche = CType(lvResultats.SelectedItems(0).Tag, accesMSSante.medecinRecherche)
        infosMedecin = New infoMedecin
        infosMedecin.IdentificationNationalePP = m.idNational
        infosMedecin.nom = m.nom
        infosMedecin.prenom = m.prenom
        infosMedecin.specialite = m.specialite
        infosMedecin.rue = m.adresse
        If m.mails.Count > 0 Then infosMedecin.mailMsSante = m.mails(0)
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
