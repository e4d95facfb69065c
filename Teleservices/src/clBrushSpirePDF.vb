''' <summary>
''' Wraps a Spire.Pdf solid brush of one colour behind clBrush, and getBrush returns it as an
''' Object.
''' </summary>
Public Class clBrushSpirePDF
    Implements clBrush

    Private br As Spire.Pdf.Graphics.PdfSolidBrush
    Public Sub New(col As Color)
        br = New Spire.Pdf.Graphics.PdfSolidBrush(col)
    End Sub

    Public Function getBrush() As Object Implements clBrush.getBrush
        Return br
    End Function
End Class
