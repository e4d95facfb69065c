''' <summary>
''' Asks the card holder to confirm the declaration of regular doctor (DMTi) made in his name,
''' with the patient's consent.
''' </summary>
Public Class DMTinterface
    Inherits System.Windows.Forms.Form

    Private lbTexte As New Label
    Private cbAccord As New CheckBox
    Private WithEvents btEnvoyer As New Button
    Private WithEvents btAnnuler As New Button

    Public Sub New(ByVal nom_med As String, ByVal prenom_med As String)
        Text = "Déclaration de médecin traitant"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(440, 170)
        lbTexte.Location = New Point(12, 12)
        lbTexte.Size = New Size(416, 60)
        ' The patient's names are read from ServiceCommon at construction, so they must be set
        ' before this form is created.
        lbTexte.Text = "Déclaration du Dr " & nom_med & " " & prenom_med & " comme médecin traitant de " &
                       ServiceCommon.nom_usuel & " " & ServiceCommon.prenom_beneficiaire & "."
        cbAccord.Location = New Point(12, 80)
        cbAccord.Size = New Size(416, 30)
        cbAccord.Text = "Le patient a donné son accord pour cette déclaration."
        btEnvoyer.Text = "Envoyer"
        btEnvoyer.Location = New Point(256, 128)
        ' Sending starts disabled and the handler added below keeps it in step with the consent
        ' box, so OK can only be returned after consent is ticked.
        btEnvoyer.Enabled = False
        btAnnuler.Text = "Annuler"
        btAnnuler.Location = New Point(348, 128)
        ' Escape clicks btAnnuler, so closing by keyboard also returns Cancel.
        CancelButton = btAnnuler
        AddHandler cbAccord.CheckedChanged, Sub() btEnvoyer.Enabled = cbAccord.Checked
        Controls.AddRange(New Control() {lbTexte, cbAccord, btEnvoyer, btAnnuler})
    End Sub

    Private Sub btEnvoyer_Click(sender As Object, e As EventArgs) Handles btEnvoyer.Click
        ' The caller of ShowDialog sees OK only through this button, which the consent box gates.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btAnnuler_Click(sender As Object, e As EventArgs) Handles btAnnuler.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
