' Intercepts Ctrl+V so that a rich text box receives only plain clipboard text, and declares a
' structure that groups RTF text with a font name and size.
Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    Private Sub PreventFormattingPaste(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim rtf As Object = DirectCast(sender, RichTextBox)
        If e.Control AndAlso e.KeyCode = Keys.V Then
            ' Suppressing the key press blocks the control's own formatted paste, and the plain
            ' text then replaces the current selection.
            e.SuppressKeyPress = True
            rtf.SelectedText = Clipboard.GetText(TextDataFormat.Text)
        End If
    End Sub

    Private Sub textante_ReadOnlyChanged(sender As Object, e As EventArgs) Handles textante.ReadOnlyChanged

    End Sub

    Private Sub SScommand1_Click(sender As Object, e As EventArgs) Handles SScommand1.Click

    End Sub

    Private Structure tabformat
        Dim enabled As Boolean
        Dim rtftext As String
        Dim FontName As String
        Dim FontSize As Short
    End Structure



End Class 'fin clase
