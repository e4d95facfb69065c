Imports System.Windows.Forms

Public Class MessageUrgent
    ''' <summary>
    ''' True until the first Navigating event, which is the load of the DocumentText set in the
    ''' constructor; that load is let through once, and every later navigation is cancelled and
    ''' handled outside the control.
    ''' </summary>
    Dim debut As Boolean = True

    Public Sub New(ByVal texte As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Dim temp As String
        Dim pos, pose As Integer
        texte = ServiceCommon.DecodeQuotedPrintablesWithEncodingSimple(System.Text.Encoding.UTF8, texte, "Q")

        pos = 0
        While pos >= 0
            temp = texte.Substring(pos)
            pos = texte.IndexOf("[http", pos)
            If pos >= 0 Then
                pose = texte.IndexOf("]", pos)
                If pose < 0 Then Exit While
                Dim ancien As String = texte.Substring(pos, pose + 1 - pos)
                Dim nouveau As String = "<a href=""" & ancien.Substring(1, ancien.Length - 2) & """>" & ancien & "</a>"
                texte = texte.Remove(pos, ancien.Length)
                texte = texte.Insert(pos, nouveau)
                pos = pose + 1 + nouveau.Length - ancien.Length

            End If
        End While
        ' Line breaks become <br/> after the links are built, and the whole text is rendered as
        ' HTML.
        _WebBrowser_0.DocumentText = texte.Replace(ControlChars.CrLf, "<br/>")
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub _WebBrowser_0_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles _WebBrowser_0.Navigating
        If debut Then
            debut = False
        Else
            ' The click opens the URL in the system's default handler instead of in the dialog. A
            ' null URL or a scheme other than http or https is dropped silently.
            e.Cancel = True
            If e.Url Is Nothing OrElse Not (String.Equals(e.Url.Scheme, Uri.UriSchemeHttp, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(e.Url.Scheme, Uri.UriSchemeHttps, StringComparison.OrdinalIgnoreCase)) Then
                Return
            End If
            Dim url As String = e.Url.ToString
            Try
                Dim p As New Process
                p.StartInfo.FileName = url
                p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                p.Start()
                p.Close()
            Catch ex As Exception
                ' A launch failure shows an error popup and does not propagate.
                structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Impossible de lancer " & url, PopupErreurType.erreur, "")
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Shows the message modally and returns True once the dialog is closed, whatever the user did.
    ''' </summary>
    Public Shared Function _MessageUrgent(ByVal texte As String) As Boolean
        Dim u As New MessageUrgent(texte)
        u.ShowDialog()
        u.Close()
        Return True
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
