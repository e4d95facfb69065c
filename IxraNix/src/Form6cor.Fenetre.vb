Option Strict Off
Option Explicit On

''' <summary>The window's own events, as the other patient screens handle them (see Divers.Complements' fenetre_*).</summary>
Partial Friend Class Form6cor
    Inherits System.Windows.Forms.Form

    Private Sub Form6cor_ResizeBegin(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeBegin
        fenetre_ResizeBegin(Me)
    End Sub

    Private Sub Form6cor_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        fenetre_ResizeEnd(Me, TLP0)
    End Sub

    Private Sub Form6cor_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        fenetre_SizeChanged(Me)
    End Sub

    Private Sub TLP0_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles TLP0.Resize
        fenetre_TLP0_Resize(Me, TLP0)
    End Sub

    Private Sub Form6cor_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        fenetre_VisibleChanged(Me)
    End Sub

    ''' <summary>The screen with the focus is the one the main window's menus act on.</summary>
    Private Sub Form6cor_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        varformulaire = Me.Name
    End Sub

End Class
