''' <summary>
''' Wraps a System.Drawing solid brush of one colour behind clBrush, and getBrush returns it as an
''' Object.
''' </summary>
Public Class clBrushStandard
    Implements clBrush

    Private br As System.Drawing.SolidBrush
    Public Sub New(col As Color)
        br = New System.Drawing.SolidBrush(col)
    End Sub

    Public Function getBrush() As Object Implements clBrush.getBrush
        Return br
    End Function
End Class
