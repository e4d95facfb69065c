''' <summary>
''' Shows the identity INSi returned beside the one the practice holds, for the user to accept
''' (OK) or refuse.
''' </summary>
Public Class ResultINS
    Inherits System.Windows.Forms.Form

    Private lvTraits As New ListView
    Private WithEvents btOK As New Button
    Private WithEvents btAnnuler As New Button

    ''' <summary>
    ''' insService is the identity INSi returned and fills the INSi column; insLocal is the one the
    ''' practice holds and fills the Dossier column. Either may be Nothing, and its column then
    ''' stays blank on every row.
    ''' </summary>
    Public Sub New(ByVal insService As INDIVIDU_INS, ByVal insLocal As INDIVIDU_INS)
        Text = "Résultat de l'interrogation INSi"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(560, 300)
        lvTraits.View = View.Details
        lvTraits.Location = New Point(12, 12)
        lvTraits.Size = New Size(536, 236)
        lvTraits.Columns.Add("", 140)
        lvTraits.Columns.Add("INSi", 195)
        lvTraits.Columns.Add("Dossier", 195)
        ' Only the first entry of ins_histo is shown, as its identifier followed by its key; a
        ' missing or empty list gives an empty cell.
        ajouter("INS", insService, insLocal, Function(i) If(i.ins_histo IsNot Nothing AndAlso i.ins_histo.Count > 0, i.ins_histo(0).num_identifiant & " " & i.ins_histo(0).cle, ""))
        ajouter("Nom de naissance", insService, insLocal, Function(i) i.nom_naissance)
        ' The full prenoms field is preferred, and prenom is used only when prenoms is empty or
        ' Nothing.
        ajouter("Prénom(s)", insService, insLocal, Function(i) If(String.IsNullOrEmpty(i.prenoms), i.prenom, i.prenoms))
        ajouter("Sexe", insService, insLocal, Function(i) i.sexe)
        ajouter("Date de naissance", insService, insLocal, Function(i) i.DateNaissance)
        ajouter("Lieu de naissance", insService, insLocal, Function(i) i.LieuNaissance)
        ' The response row appears only when the service identity carries a libelle; passing
        ' Nothing leaves its Dossier cell empty.
        If insService IsNot Nothing AndAlso Not String.IsNullOrEmpty(insService.libelle) Then
            ajouter("Réponse", insService, Nothing, Function(i) i.code & " " & i.libelle)
        End If
        btOK.Text = "Accepter"
        btOK.Location = New Point(372, 260)
        btAnnuler.Text = "Refuser"
        btAnnuler.Location = New Point(464, 260)
        ' Enter triggers Accepter and Escape triggers Refuser.
        AcceptButton = btOK
        CancelButton = btAnnuler
        Controls.AddRange(New Control() {lvTraits, btOK, btAnnuler})
    End Sub

    ''' <summary>
    ''' valeur is never called for a Nothing identity, so the selectors need no null checks on their
    ''' argument.
    ''' </summary>
    Private Sub ajouter(ByVal libelle As String, ByVal a As INDIVIDU_INS, ByVal b As INDIVIDU_INS, ByVal valeur As Func(Of INDIVIDU_INS, String))
        Dim item As New ListViewItem(libelle)
        item.SubItems.Add(If(a Is Nothing, "", fonctionsCommunes.videsinothing(valeur(a))))
        item.SubItems.Add(If(b Is Nothing, "", fonctionsCommunes.videsinothing(valeur(b))))
        lvTraits.Items.Add(item)
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' The caller reads OK here as acceptance of the INSi identity.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btAnnuler_Click(sender As Object, e As EventArgs) Handles btAnnuler.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
