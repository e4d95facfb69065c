''' <summary>
''' Embedded browser that shows the DMP's web access for professionals (AccesDirect).
''' </summary>
Public Class frmWebPS
    Public url As String = ""
    ''' <summary>
    ''' Created on the first navigation, so that building the form never needs a browser engine.
    ''' </summary>
    Private WithEvents navigateur As WebBrowser = Nothing

    ''' <summary>
    ''' Shows the form and loads url, in a new browser window when nouvelleFenetre is True.
    ''' </summary>
    Public Sub navigate(ByVal nouvelleFenetre As Boolean)
        If IsDisposed Then Exit Sub
        If navigateur Is Nothing Then
            navigateur = New WebBrowser
            navigateur.Dock = DockStyle.Fill
            navigateur.ScriptErrorsSuppressed = True
            Controls.Add(navigateur)
        End If
        If Not Visible Then Show()
        navigateur.Navigate(url, nouvelleFenetre)
    End Sub

    Private Sub frmWebPS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The form is shared by every AccesDirect window: closing only hides it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
