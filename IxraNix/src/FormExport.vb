''' <summary>
''' Handles the base class's Load event with an empty handler, so loading runs no extra setup.
''' </summary>
Public Class FormExport

    Private Sub FormExport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

End Class
