''' <summary>
''' A yes/no question that answers itself with a default after a delay.
''' </summary>
Public Class TimedMessageBox
    Inherits System.Windows.Forms.Form

    Public Enum resEnum
        res_Oui = 1
        res_Non = 2
    End Enum

    ''' <summary>
    ''' Set to defaut in the constructor and changed only by a button click, so closing by the timer
    ''' or by the window's close box returns defaut.
    ''' </summary>
    Private resultat As resEnum
    Private WithEvents minuterie As New Timer
    Private WithEvents btOui As New Button
    Private WithEvents btNon As New Button

    Private Sub New(ByVal titre As String, ByVal message As String, ByVal delaiMs As Integer, ByVal defaut As resEnum)
        Text = titre
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        TopMost = True
        ClientSize = New Size(420, 120)
        Dim lb As New Label
        lb.Location = New Point(12, 12)
        lb.Size = New Size(396, 60)
        lb.Text = message
        btOui.Text = "Oui"
        btOui.Location = New Point(240, 84)
        btNon.Text = "Non"
        btNon.Location = New Point(332, 84)
        Controls.AddRange(New Control() {lb, btOui, btNon})
        resultat = defaut
        ' The interval must be at least 1, so a zero or negative delay is raised to 1 ms and the
        ' form closes almost at once with defaut.
        minuterie.Interval = Math.Max(delaiMs, 1)
        minuterie.Start()
    End Sub

    ''' <summary>
    ''' Asks message; returns the answer, or defaut when nothing is answered within delaiMs.
    ''' </summary>
    Public Shared Function afficher(ByVal titre As String, ByVal message As String, ByVal delaiMs As Integer, ByVal defaut As resEnum, ByVal parent As IWin32Window) As resEnum
        ' The result is read inside the Using block, after ShowDialog returns and before the form
        ' is disposed.
        Using f As New TimedMessageBox(titre, message, delaiMs, defaut)
            If parent Is Nothing Then f.ShowDialog() Else f.ShowDialog(parent)
            Return f.resultat
        End Using
    End Function

    Private Sub minuterie_Tick(sender As Object, e As EventArgs) Handles minuterie.Tick
        ' The timer is stopped before Close so that it does not tick again on a form that is
        ' closing.
        minuterie.Stop()
        Close()
    End Sub

    Private Sub btOui_Click(sender As Object, e As EventArgs) Handles btOui.Click
        ' Stopping the timer first keeps a pending tick from closing the form with the default
        ' after the click.
        minuterie.Stop()
        resultat = resEnum.res_Oui
        Close()
    End Sub

    Private Sub btNon_Click(sender As Object, e As EventArgs) Handles btNon.Click
        minuterie.Stop()
        resultat = resEnum.res_Non
        Close()
    End Sub

End Class
