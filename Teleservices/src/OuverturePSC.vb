''' <summary>
''' Choice of the way to sign in with Pro Santé Connect: a notification on the e-CPS application
''' (mode "CIBA") or the browser page (mode "NAVIGATEUR"). codeAffiche is the short code shown to
''' the user, that the e-CPS application displays too. mode stays "" until a choice is made.
''' </summary>
Public Class OuverturePSC
    Inherits System.Windows.Forms.Form

    Public mode As String = ""
    Public codeAffiche As String = ""

    Private lbCode As New Label
    Private WithEvents btCIBA As New Button
    Private WithEvents btNavigateur As New Button

    Public Sub New()
        Text = "Connexion Pro Santé Connect"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(380, 130)
        codeAffiche = New Random().Next(1000, 10000).ToString()
        lbCode.Location = New Point(12, 12)
        lbCode.Size = New Size(356, 40)
        lbCode.Text = "Code de vérification : " & codeAffiche
        btCIBA.Text = "Notification e-CPS"
        btCIBA.Size = New Size(170, 30)
        btCIBA.Location = New Point(12, 80)
        btNavigateur.Text = "Navigateur"
        btNavigateur.Size = New Size(170, 30)
        btNavigateur.Location = New Point(198, 80)
        Controls.AddRange(New Control() {lbCode, btCIBA, btNavigateur})
    End Sub

    Private Sub btCIBA_Click(sender As Object, e As EventArgs) Handles btCIBA.Click
        mode = "CIBA"
    End Sub

    Private Sub btNavigateur_Click(sender As Object, e As EventArgs) Handles btNavigateur.Click
        mode = "NAVIGATEUR"
    End Sub

End Class
