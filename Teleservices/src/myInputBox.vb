''' <summary>
''' Shows a modal, topmost prompt and returns the typed text when the dialog ends with OK, which the
''' first button or Enter reaching the form's KeyPress sets. Otherwise it returns defaultRet, which
''' InputBox resets to empty. The form is disposed before returning.
''' </summary>
Public Class myInputBox
    Public defaultRet As String = ""
    Public Shared Function InputBox(ByVal Prompt As String, ByVal Title As String, ByVal DefaultResponse As String) As String
        Dim form2 As New myInputBox
        form2.Text = Title
        form2.tbDescription.Text = Prompt
        form2.TextBox1.Text = DefaultResponse
        form2.defaultRet = ""

        form2.TopMost = True
        If form2.ShowDialog() = DialogResult.OK Then
            InputBox = form2.TextBox1.Text
        Else
            InputBox = form2.defaultRet
        End If
        form2.Dispose()


    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Closing without setting DialogResult makes ShowDialog return Cancel, so the caller
        ' returns defaultRet.
        TextBox1.Text = defaultRet
        Me.Close()
    End Sub


    Private Sub myInputBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
