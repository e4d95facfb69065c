' Compares the support end date in maCorrespondance.finPeriode with today when the form loads,
' then shows a colour-coded status message. The buttons start a remote-assistance tool or close
' the window.
Imports Teleservices.mAssistantSupport

Public Class prolongationAssistanceExpiree

    Private Sub brFermer_Click(sender As Object, e As EventArgs) Handles brFermer.Click
        Me.Close()
    End Sub


    Private Sub prolongationAssistanceExpiree_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtFin As Date = CDate(maCorrespondance.finPeriode)
        ' ecart is positive once the end date has passed. For example, an end date 10 days ago
        ' gives TotalDays of about 10.
        Dim ecart As TimeSpan = Date.Now.Subtract(dtFin)
        If (ecart.TotalDays > 0) Then
            'On avertit que l'Assistance est expirée
            tbExpire.Text = "Votre assistance est expirée depuis le " & dtFin.ToString("dd MMMM yyyy") & ", veuillez contacter le service commercial DALNERIA au 01 00 00 00 03 pour reprendre une assistance"
            tbExpire.ForeColor = Color.Maroon
            lblAppel.Visible = False
        Else
            ' If more than 30 days remain, the message is green. If fewer remain, it is orange.
            ' For example, an end date 20 days ahead gives about -20, so orange.
            If ecart.TotalDays < -30 Then
                tbExpire.ForeColor = Color.Green
                tbExpire.Text = "Votre assistance est valide jusqu'au " & dtFin.ToString("dd MMMM yyyy")
            Else
                tbExpire.ForeColor = Color.Orange
                tbExpire.Text = "Votre assistance est valide jusqu'au " & dtFin.ToString("dd MMMM yyyy")
            End If
            lblAppel.Visible = True
        End If
        ' The close button gets focus when the form opens.
        Me.brFermer.Select()
    End Sub

    Private Sub btAssistance_Click(sender As Object, e As EventArgs) Handles btAssistance.Click
        ' Both assistance buttons pass a tool name and this form to the same launcher.
        Teleservices.mOutils.lancerTeleassistance("Teamviewer", Me)
    End Sub

    Private Sub btAnyDesk_Click(sender As Object, e As EventArgs) Handles btAnyDesk.Click
        Teleservices.mOutils.lancerTeleassistance("AnyDesk", Me)
    End Sub
End Class
