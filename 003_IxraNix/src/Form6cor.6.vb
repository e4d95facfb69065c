Option Strict Off
Option Explicit On

''' <summary>
''' The window's own events, as the other patient screens handle them: the wallpaper dropped while
''' the user drags a border and remade at the end, the fonts following the size of TLP0, the
''' screen kept at the top left when it fills the main window (g_form_max), and a hidden screen
''' moved off by its own width, the mark FormClosed_function reads.
''' </summary>
Partial Friend Class Form6cor
    Inherits System.Windows.Forms.Form

    Private Sub Form6cor_ResizeBegin(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeBegin
        enresize = True
        Me.BackgroundImage = Nothing
    End Sub

    Private Sub Form6cor_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        If WindowState = FormWindowState.Minimized Then Exit Sub
        enresize = False
        If Me.Visible Then ResizeWallpaper(Me, Me.Name)
        TLP0_Resize(TLP0, EventArgs.Empty)
    End Sub

    Private Sub Form6cor_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        If g_form_max Then
            If WindowState = FormWindowState.Maximized Then WindowState = FormWindowState.Normal
        ElseIf Not enresize And Me.Visible And WindowState <> FormWindowState.Minimized Then
            MDIForm1.Timer_ResizeWallpaper.Enabled = True
        End If
    End Sub

    Private Sub TLP0_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles TLP0.Resize
        If MDIForm1.WindowState = FormWindowState.Minimized Or enresize Then Exit Sub
        If CStr(TLP0.Tag) <> CStr(TLP0.Height) & "," & CStr(TLP0.Width) Then
            TLP0.Tag = CStr(TLP0.Height) & "," & CStr(TLP0.Width)
            Gere_Resize_police(Me, False)
        End If
    End Sub

    Private Sub Form6cor_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not g_form_max Then Exit Sub
        If Me.Visible Then
            Me.Left = 0
            Me.Top = 0
        Else
            Me.Left = Me.Width
        End If
    End Sub

    ''' <summary>The screen with the focus is the one the main window's menus act on.</summary>
    Private Sub Form6cor_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        varformulaire = Me.Name
    End Sub

End Class
