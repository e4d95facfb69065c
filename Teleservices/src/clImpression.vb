''' <summary>
''' Drawing surface of the print code: the printer page (clImpressionStandard) or a PDF page
''' (clImpressionSpirePDF).
''' </summary>
Public Interface clImpression
    Sub drawString(str As String, ft As Drawing.Font, br As clBrush, rect As System.Drawing.RectangleF)
    Sub drawStringFormat(str As String, ft As Drawing.Font, br As clBrush, x As Single, y As Single, drawFormat As System.Drawing.StringFormat)
    Sub drawStringPos(str As String, ft As Drawing.Font, br As clBrush, x As Single, y As Single)
    Sub drawImage(img As System.Drawing.Image, x As Single, y As Single, width As Single, height As Single)
    Sub drawLine(col As Color, penWidth As Integer, x As Single, y As Single, x2 As Single, y2 As Single)
    Sub drawRectangle(rect As RectangleF, color1 As Color, color2 As Color)
    Sub setMorePage(morePage As Boolean)
    Function getTotalSize() As System.Drawing.SizeF
    Function createBrush(col As Color) As clBrush
    Function getBounds() As System.Drawing.RectangleF
    Function getMarginBounds() As System.Drawing.RectangleF
    Function getWidthFactor() As Single
    Function measureString(str As String, ft As Drawing.Font) As System.Drawing.SizeF
    Function measureStringFormat(str As String, ft As Drawing.Font, width As Integer, format As Drawing.StringFormat) As System.Drawing.SizeF
    Function compterLesBlancsPourLaLongueur() As Boolean
End Interface

''' <summary>
''' A brush of the drawing surface; getBrush returns the GDI+ or PDF brush it holds.
''' </summary>
Public Interface clBrush
    Function getBrush() As Object
End Interface
