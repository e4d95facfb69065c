' Closes the history window: Cmdannul also re-enables Bio_Form before closing, Button1 only
' closes, and the FormClosed handler disposes the form after either close.
Partial Class Bio_Histo
    Inherits System.Windows.Forms.Form

	Private Sub Cmdannul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdannul.Click

		Bio_Form.Enabled = True
		Me.Close()

	End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Bio_Histo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
