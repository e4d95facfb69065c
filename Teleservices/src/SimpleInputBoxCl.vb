''' <summary>
''' Inline text editor raised over other controls: showOverlay shows and focuses it, and when focus
''' leaves the whole control, Result takes the typed text and editComment tells listeners to read
''' it.
''' </summary>
Public Class SimpleInputBoxCl

    Public Property Result As String = Nothing
    Public node As TreeNode = Nothing
    Public Event editComment()

    Private Sub SimpleInputBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Result = TextBox1.Text
        ElseIf e.KeyCode = Keys.Escape Then
            Result = Nothing
        End If
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
        ' Focus moving to another child of this control does not count as leaving, so no event is
        ' raised then.
        If Not (ContainsFocus) Then
            Result = TextBox1.Text
            RaiseEvent editComment()
            Return
        End If
    End Sub

    Public Sub showOverlay()
        Visible = True
        BringToFront()
        TextBox1.Focus()
    End Sub

End Class
