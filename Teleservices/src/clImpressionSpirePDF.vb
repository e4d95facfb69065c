' Implements clImpression by drawing onto a Spire.Pdf page, which the caller must assign to page
' before any call. Text and image coordinates are divided by 1.4151261 to reach canvas units, and
' getTotalSize multiplies by the same value, so callers can keep working in one unit system. Text
' sizes are measured with a GDI+ Graphics built over a bitmap of the canvas size; it is created
' once and cached, and each width is multiplied by getWidthFactor. Option Compare Text makes
' string comparisons here ignore case, which includes the font-name test in drawStringFormat.
Option Compare Text

Imports System.Drawing.Printing

Public Class clImpressionSpirePDF
    Implements clImpression

    Public page As Spire.Pdf.PdfPageBase
    Public nextPage As Boolean
    Public state As Spire.Pdf.Graphics.PdfGraphicsState = Nothing

    Dim measurementGraphic As Graphics = Nothing

    Public Sub New()
    End Sub

    Public Sub drawString(str As String, ft As Drawing.Font, br As Teleservices.clBrush, rect As System.Drawing.RectangleF) Implements clImpression.drawString
        Dim ratio As Single = 1.4151261 'Inch vs mm

        Dim ftPdf As New Spire.Pdf.Graphics.PdfTrueTypeFont(ft)
        ' Each side is divided by the ratio, and the width and height are rounded by CInt.
        ' Example: a width of 100 becomes 70.66, which rounds to 71.
        page.Canvas.DrawString(str, ftPdf, br.getBrush(), New RectangleF(rect.X / ratio, rect.Y / ratio, CInt(rect.Width / ratio), CInt(rect.Height / ratio)))
    End Sub

    Public Sub drawStringPos(str As String, ft As Drawing.Font, br As Teleservices.clBrush, x As Single, y As Single) Implements clImpression.drawStringPos
        Dim ratio As Single = 1.4151261 'Inch vs mm

        Dim ftPdf As New Spire.Pdf.Graphics.PdfTrueTypeFont(ft)

        Dim drawFormat As Spire.Pdf.Graphics.PdfStringFormat = Nothing
        ' An empty string returns before anything is drawn.
        If str.Length = 0 Then Exit Sub
        ' Only the first character decides the mode, and a leading space turns it off. If that
        ' character is in superscriptChr or lowerscriptChr, the whole string is converted back to
        ' normal characters and drawn with the matching PDF sub- or superscript format.
        If str(0) <> " " Then
            If RtfPrinter.superscriptChr.Contains(str(0)) Then
                str = RtfPrinter.SuperscriptToNormal(str)
                drawFormat = New Spire.Pdf.Graphics.PdfStringFormat()
                drawFormat.SubSuperScript = Spire.Pdf.Graphics.PdfSubSuperScript.SuperScript
            ElseIf RtfPrinter.lowerscriptChr.Contains(str(0)) Then
                str = RtfPrinter.LowerscriptToNormal(str)
                drawFormat = New Spire.Pdf.Graphics.PdfStringFormat()
                drawFormat.SubSuperScript = Spire.Pdf.Graphics.PdfSubSuperScript.SubScript
            End If
        End If
        If drawFormat Is Nothing Then
            page.Canvas.DrawString(str, ftPdf, br.getBrush(), x / ratio, y / ratio)
        Else
            page.Canvas.DrawString(str, ftPdf, br.getBrush(), x / ratio, y / ratio, drawFormat)
        End If
    End Sub


    Public Sub drawStringFormat(str As String, ft As Drawing.Font, br As Teleservices.clBrush, x As Single, y As Single, drawFormat As System.Drawing.StringFormat) Implements clImpression.drawStringFormat
        ' With the Code 128 font, a string made only of spaces is skipped. Any other font still
        ' draws it.
        If ft.Name = "Code 128" Then
            If Trim(str).Length = 0 Then Exit Sub
        End If
        If str.Length = 0 Then Exit Sub
        Dim drawFormat2 As Spire.Pdf.Graphics.PdfStringFormat = Nothing
        If str(0) <> " " Then
            If RtfPrinter.superscriptChr.Contains(str(0)) Then
                str = RtfPrinter.SuperscriptToNormal(str)
                drawFormat2 = New Spire.Pdf.Graphics.PdfStringFormat()
                drawFormat2.SubSuperScript = Spire.Pdf.Graphics.PdfSubSuperScript.SuperScript
            ElseIf RtfPrinter.lowerscriptChr.Contains(str(0)) Then
                str = RtfPrinter.LowerscriptToNormal(str)
                drawFormat2 = New Spire.Pdf.Graphics.PdfStringFormat()
                drawFormat2.SubSuperScript = Spire.Pdf.Graphics.PdfSubSuperScript.SubScript
            End If
        End If

        ' When a saved graphics state has been assigned to state, it is restored before every
        ' string drawn by this method.
        If state IsNot Nothing Then
            page.Canvas.Restore(state)
        End If

        Dim ratio As Single = 1.4151261 'Inch vs mm

        Dim ftPdf As New Spire.Pdf.Graphics.PdfTrueTypeFont(ft)
        ' Only the DirectionVertical flag of the System.Drawing format is used; its other settings
        ' do not reach the PDF canvas. The canvas is shifted 10 units right and then rotated 90
        ' degrees around the scaled point.
        If (drawFormat.FormatFlags And Drawing.StringFormatFlags.DirectionVertical) <> 0 Then
            page.Canvas.TranslateTransform(10, 0)
            page.Canvas.RotateTransform(90,
                New PointF(x / ratio, y / ratio))
        End If

        If drawFormat2 Is Nothing Then
            page.Canvas.DrawString(str, ftPdf, br.getBrush(), New PointF(x / ratio, y / ratio))
        Else
            page.Canvas.DrawString(str, ftPdf, br.getBrush(), New PointF(x / ratio, y / ratio), drawFormat2)
        End If

        ' Undoes the rotation and then the shift, in reverse order, so that later drawing on the
        ' page is not left rotated.
        If (drawFormat.FormatFlags And Drawing.StringFormatFlags.DirectionVertical) <> 0 Then
            page.Canvas.RotateTransform(-90,
                New PointF(x / ratio, y / ratio))
            page.Canvas.TranslateTransform(-10, 0)
        End If
    End Sub

    Public Sub drawImage(img As Image, x As Single, y As Single, width As Single, height As Single) Implements clImpression.drawImage
        Dim ratio As Single = 1.4151261 'Inch vs mm

        ' Position and size are each divided by the ratio and rounded to whole canvas units.
        page.Canvas.DrawImage(Spire.Pdf.Graphics.PdfImage.FromImage(img), CInt(x / ratio), CInt(y / ratio), CInt(width / ratio), CInt(height / ratio))
    End Sub

    Public Sub drawLine(col As Color, penWidth As Integer, x As Single, y As Single, x2 As Single, y2 As Single) Implements clImpression.drawLine
        Dim pen As New Spire.Pdf.Graphics.PdfPen(col)
        pen.Width = penWidth
        ' Coordinates and pen width are passed to the canvas as given, without the ratio scaling
        ' that the text and image methods apply.
        page.Canvas.DrawLine(pen, x, y, x2, y2)
    End Sub

    Public Sub drawRectangle(rect As RectangleF, color1 As Color, color2 As Color) Implements clImpression.drawRectangle
        'c'est un cache en principe ça sert en cas de multipage donc pas utile ici
        page.Canvas.DrawRectangle(New Spire.Pdf.Graphics.PdfPen(color1), rect)
    End Sub

    Public Sub setMorePage(morePage As Boolean) Implements clImpression.setMorePage
        ' With no print event available here, the flag is kept in nextPage for the caller to read.
        nextPage = morePage
    End Sub

    Public Function getTotalSize() As SizeF Implements clImpression.getTotalSize
        Dim ratio As Single = 1.4151261 'Inch vs mm

        ' Example: a canvas width of 595 is returned as about 842.
        Return New SizeF(page.Canvas.Size.Width * ratio, page.Canvas.Size.Height * ratio)
    End Function

    Public Function createBrush(col As Color) As clBrush Implements clImpression.createBrush
        Return New clBrushSpirePDF(col)
    End Function

    Public Function getBounds() As System.Drawing.RectangleF Implements clImpression.getBounds
        ' Always returns an empty rectangle.
        Return New RectangleF(0, 0, 0, 0)
    End Function

    Public Function getMarginBounds() As System.Drawing.RectangleF Implements clImpression.getMarginBounds
        ' w and h are the total horizontal and vertical margins, taken as the full canvas size
        ' minus the client area. As in the printer version, Width and Height carry margin amounts
        ' rather than the size of the printable area. Example: with w = 40 and h = 60 the result
        ' is (26, -40, 55, 155).
        Dim w As Single = (page.Canvas.Size.Width - page.Canvas.ClientSize.Width)
        Dim h As Single = (page.Canvas.Size.Height - page.Canvas.ClientSize.Height)
        Return New RectangleF(w / 2.0 + 6, h / 2.0 - 70, w / 2.0 + 35, h / 2.0 + 125)
    End Function

    Public Function getWidthFactor() As Single Implements clImpression.getWidthFactor
        ' Widens the GDI+ measurements to match the PDF text output; the printer version returns
        ' 1.0.
        Return 1.085
    End Function

    Public Function measureString(str As String, ft As Drawing.Font) As System.Drawing.SizeF Implements clImpression.measureString
        Dim ratio As Single = 1.4151261 'Inch vs mm

        If measurementGraphic Is Nothing Then
            ' The bitmap is sized from the canvas, so page must already be assigned on the first
            ' call. The Graphics made from it is reused by both measuring methods.
            Dim measurementImg As Drawing.Image = New Bitmap(page.Canvas.Size.Width, page.Canvas.Size.Height)
            measurementGraphic = Graphics.FromImage(measurementImg)
        End If

        Dim res As SizeF = measurementGraphic.MeasureString(str, ft)

        ' Only the width is scaled. Example: 100 becomes 108.5, and the height stays as measured.
        Dim width As Single = res.Width * getWidthFactor()
        Dim height As Single = res.Height

        Return New SizeF(width, height)
    End Function

    Public Function measureStringFormat(str As String, ft As Drawing.Font, width As Integer, format As Drawing.StringFormat) As System.Drawing.SizeF Implements clImpression.measureStringFormat
        Dim ratio As Single = 1.4151261 'Inch vs mm

        If measurementGraphic Is Nothing Then
            Dim measurementImg As Drawing.Image = New Bitmap(page.Canvas.Size.Width, page.Canvas.Size.Height)
            measurementGraphic = Graphics.FromImage(measurementImg)
        End If

        ' Same as measureString, except that the text wraps within the given width and the format
        ' is applied.
        Dim res As SizeF = measurementGraphic.MeasureString(str, ft, width, format)
        Dim w As Single = res.Width * getWidthFactor()
        Dim h As Single = res.Height

        Return New SizeF(w, h)
    End Function

    Public Function compterLesBlancsPourLaLongueur() As Boolean Implements clImpression.compterLesBlancsPourLaLongueur
        ' Returns True here while the printer version returns False, and callers can branch on
        ' that difference.
        Return True
    End Function
End Class
