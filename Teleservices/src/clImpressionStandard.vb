' Implements clImpression by forwarding every call to the Graphics of the PrintPageEventArgs held
' in ev, which the caller must set for each page before drawing. Coordinates and sizes are used
' unchanged in that Graphics' units, and measurements are not scaled (width factor 1.0). Brushes
' come from createBrush as System.Drawing solid brushes, and the drawing calls need that kind of
' brush from br.getBrush.
Imports System.Drawing.Printing

Public Class clImpressionStandard
    Implements clImpression

    ''' <summary>
    ''' Must be replaced with the event arguments of each PrintPage call, since every method reads
    ''' its Graphics or bounds from it.
    ''' </summary>
    Public ev As PrintPageEventArgs

    Public Sub New()

    End Sub

    Public Sub drawString(str As String, ft As Drawing.Font, br As Teleservices.clBrush, rect As System.Drawing.RectangleF) Implements clImpression.drawString
        ev.Graphics.DrawString(str, ft, br.getBrush(), rect)
    End Sub

    Public Sub drawStringFormat(str As String, ft As Drawing.Font, br As Teleservices.clBrush, x As Single, y As Single, drawFormat As System.Drawing.StringFormat) Implements clImpression.drawStringFormat
        ev.Graphics.DrawString(str, ft, br.getBrush(), x, y, drawFormat)
    End Sub

    Public Sub drawStringPos(str As String, ft As Drawing.Font, br As Teleservices.clBrush, x As Single, y As Single) Implements clImpression.drawStringPos
        ev.Graphics.DrawString(str, ft, br.getBrush(), x, y)
    End Sub

    Public Sub drawImage(img As System.Drawing.Image, x As Single, y As Single, width As Single, height As Single) Implements clImpression.drawImage
        ev.Graphics.DrawImage(img, x, y, width, height)
    End Sub

    Public Sub drawLine(col As Color, penWidth As Integer, x As Single, y As Single, x2 As Single, y2 As Single) Implements clImpression.drawLine
        ' Using releases the pen once the line has been drawn.
        Using p As New Pen(col)
            p.Width = penWidth
            ev.Graphics.DrawLine(p, x, y, x2, y2)
        End Using
    End Sub

    Public Sub drawRectangle(rect As RectangleF, color1 As Color, color2 As Color) Implements clImpression.drawRectangle
        ' Paints a horizontal gradient, from color1 on the left edge to color2 on the right.
        Using b As New System.Drawing.Drawing2D.LinearGradientBrush(rect, color1, color2, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            ev.Graphics.FillRectangle(b, rect)
        End Using
    End Sub

    Public Sub setMorePage(morePage As Boolean) Implements clImpression.setMorePage
        ' Setting HasMorePages to True makes the PrintDocument raise PrintPage again for another
        ' page.
        ev.HasMorePages = morePage
    End Sub

    Public Function getTotalSize() As System.Drawing.SizeF Implements clImpression.getTotalSize
        Return ev.Graphics.VisibleClipBounds.Size
    End Function

    Public Function createBrush(col As Color) As clBrush Implements clImpression.createBrush
        Return New clBrushStandard(col)
    End Function

    Public Function getBounds() As System.Drawing.RectangleF Implements clImpression.getBounds
        ' X and Y are the left and top margins, while Width and Height hold the right and bottom
        ' margin widths. Example: a page of 850×1100 with margins at (100,100,650,900) gives
        ' (100,100,100,100).
        Return New RectangleF(ev.MarginBounds.X, ev.MarginBounds.Y, ev.PageBounds.Right - ev.MarginBounds.Right, ev.PageBounds.Bottom - ev.MarginBounds.Bottom)
    End Function

    Public Function getMarginBounds() As System.Drawing.RectangleF Implements clImpression.getMarginBounds
        ' Returns the same rectangle as getBounds.
        Return New RectangleF(ev.MarginBounds.X, ev.MarginBounds.Y, ev.PageBounds.Right - ev.MarginBounds.Right, ev.PageBounds.Bottom - ev.MarginBounds.Bottom)
    End Function

    Public Function getWidthFactor() As Single Implements clImpression.getWidthFactor
        Return 1.0
    End Function

    Public Function measureString(str As String, ft As Drawing.Font) As System.Drawing.SizeF Implements clImpression.measureString
        Return ev.Graphics.MeasureString(str, ft)
    End Function

    Public Function measureStringFormat(str As String, ft As Drawing.Font, width As Integer, format As Drawing.StringFormat) As System.Drawing.SizeF Implements clImpression.measureStringFormat
        Return ev.Graphics.MeasureString(str, ft, width, format)
    End Function

    Public Function compterLesBlancsPourLaLongueur() As Boolean Implements clImpression.compterLesBlancsPourLaLongueur
        Return False
    End Function
End Class
