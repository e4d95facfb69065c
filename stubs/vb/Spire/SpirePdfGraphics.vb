' Stand-in for Spire.Pdf.Graphics (a commercial PDF library, which can't be had here): the canvas of a page
' and the fonts, brushes, pens, images and string formats the program draws with, drawing through PDFsharp
' (NuGet package PDFsharp 6.2.4). Coordinates are points from the top left of the page's margins.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Drawing.Layout

Namespace Spire.Pdf.Graphics

    Public Enum PdfSubSuperScript
        None
        SuperScript
        SubScript
    End Enum

    ''' <summary>
    ''' Only the subscript/superscript setting is kept here, whereas Spire.Pdf's PdfStringFormat
    ''' also carries horizontal and vertical text alignment; this stub cannot hold an alignment, so
    ''' the canvas always lays the text out from its top left.
    ''' </summary>
    Public Class PdfStringFormat
        Public Property SubSuperScript As PdfSubSuperScript = PdfSubSuperScript.None
    End Class

    ''' <summary>A TrueType font made from a GDI+ font (same family, size in points and style).</summary>
    Public Class PdfTrueTypeFont
        Friend ReadOnly police As Font

        Public Sub New(ByVal font As Font)
            police = font
        End Sub

        Friend Function VersX(ByVal facteur As Double) As XFont
            Dim style As XFontStyleEx = XFontStyleEx.Regular
            If police.Bold Then style = style Or XFontStyleEx.Bold
            If police.Italic Then style = style Or XFontStyleEx.Italic
            If police.Underline Then style = style Or XFontStyleEx.Underline
            If police.Strikeout Then style = style Or XFontStyleEx.Strikeout
            Return New XFont(police.Name, police.SizeInPoints * facteur, style)
        End Function
    End Class

    Public MustInherit Class PdfBrush
        Friend MustOverride Function VersX() As XBrush
    End Class

    Public Class PdfSolidBrush
        Inherits PdfBrush
        Private ReadOnly couleur As Color

        Public Sub New(ByVal color As Color)
            couleur = color
        End Sub

        Friend Overrides Function VersX() As XBrush
            Return New XSolidBrush(XColor.FromArgb(couleur.ToArgb()))
        End Function
    End Class

    Public Class PdfPen
        Private ReadOnly couleur As Color
        Public Property Width As Single = 1

        Public Sub New(ByVal color As Color)
            couleur = color
        End Sub

        Friend Function VersX() As XPen
            Return New XPen(XColor.FromArgb(couleur.ToArgb()), Width)
        End Function
    End Class

    Public Class PdfImage
        Friend ReadOnly image As Image

        Private Sub New(ByVal img As Image)
            image = img
        End Sub

        Public Shared Function FromImage(ByVal image As Image) As PdfImage
            Return New PdfImage(image)
        End Function

        Friend Shared Function VersX(ByVal img As Image) As XImage
            Dim ms As New MemoryStream()
            img.Save(ms, Imaging.ImageFormat.Png)
            ms.Position = 0
            Return XImage.FromStream(ms)
        End Function
    End Class

    Public Class PdfGraphicsState
        Friend ReadOnly etat As XGraphicsState

        Friend Sub New(ByVal e As XGraphicsState)
            etat = e
        End Sub
    End Class

    Public Class PdfCanvas
        Private ReadOnly page As PdfSharp.Pdf.PdfPage
        Private ReadOnly marges As PdfMargins
        Private gfx As XGraphics

        Friend Sub New(ByVal p As PdfSharp.Pdf.PdfPage, ByVal m As PdfMargins)
            page = p
            marges = m
        End Sub

        Private ReadOnly Property G As XGraphics
            Get
                If gfx Is Nothing Then
                    gfx = XGraphics.FromPdfPage(page, XGraphicsPdfPageOptions.Append)
                    gfx.TranslateTransform(marges.Left, marges.Top)
                End If
                Return gfx
            End Get
        End Property

        ''' <summary>The whole page, in whole points.</summary>
        Public ReadOnly Property Size As Size
            Get
                Return New Size(CInt(page.Width.Point), CInt(page.Height.Point))
            End Get
        End Property

        ''' <summary>The page inside its margins.</summary>
        Public ReadOnly Property ClientSize As SizeF
            Get
                Return New SizeF(CSng(page.Width.Point) - marges.Left - marges.Right, CSng(page.Height.Point) - marges.Top - marges.Bottom)
            End Get
        End Property

        Public Sub Restore(ByVal state As PdfGraphicsState)
            G.Restore(state.etat)
        End Sub

        Public Sub TranslateTransform(ByVal dx As Single, ByVal dy As Single)
            G.TranslateTransform(dx, dy)
        End Sub

        Public Sub RotateTransform(ByVal angle As Single, ByVal point As PointF)
            G.RotateAtTransform(angle, New XPoint(point.X, point.Y))
        End Sub

        ''' <summary>The text wrapped by words inside the rectangle.</summary>
        Public Sub DrawString(ByVal s As String, ByVal font As PdfTrueTypeFont, ByVal brush As PdfBrush, ByVal layoutRectangle As RectangleF)
            Dim tf As New XTextFormatter(G)
            tf.DrawString(s, font.VersX(1), brush.VersX(), New XRect(layoutRectangle.X, layoutRectangle.Y, layoutRectangle.Width, layoutRectangle.Height), XStringFormats.TopLeft)
        End Sub

        Public Sub DrawString(ByVal s As String, ByVal font As PdfTrueTypeFont, ByVal brush As PdfBrush, ByVal x As Single, ByVal y As Single)
            DrawString(s, font, brush, x, y, Nothing)
        End Sub

        ''' <summary>The text with its top left at (x, y); a superscript is raised and a subscript lowered,
        ''' both in a smaller size.</summary>
        Public Sub DrawString(ByVal s As String, ByVal font As PdfTrueTypeFont, ByVal brush As PdfBrush, ByVal x As Single, ByVal y As Single, ByVal format As PdfStringFormat)
            Dim facteur As Double = 1
            Dim decalage As Double = 0
            If format IsNot Nothing AndAlso format.SubSuperScript <> PdfSubSuperScript.None Then
                facteur = 0.6
                decalage = If(format.SubSuperScript = PdfSubSuperScript.SubScript, font.police.SizeInPoints * 0.45, -font.police.SizeInPoints * 0.05)
            End If
            G.DrawString(s, font.VersX(facteur), brush.VersX(), x, y + decalage, XStringFormats.TopLeft)
        End Sub

        Public Sub DrawString(ByVal s As String, ByVal font As PdfTrueTypeFont, ByVal brush As PdfBrush, ByVal point As PointF)
            DrawString(s, font, brush, point.X, point.Y, Nothing)
        End Sub

        Public Sub DrawString(ByVal s As String, ByVal font As PdfTrueTypeFont, ByVal brush As PdfBrush, ByVal point As PointF, ByVal format As PdfStringFormat)
            DrawString(s, font, brush, point.X, point.Y, format)
        End Sub

        Public Sub DrawImage(ByVal image As PdfImage, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            G.DrawImage(PdfImage.VersX(image.image), x, y, width, height)
        End Sub

        Public Sub DrawLine(ByVal pen As PdfPen, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            G.DrawLine(pen.VersX(), x1, y1, x2, y2)
        End Sub

        Public Sub DrawRectangle(ByVal pen As PdfPen, ByVal rectangle As RectangleF)
            G.DrawRectangle(pen.VersX(), rectangle.X, rectangle.Y, rectangle.Width, rectangle.Height)
        End Sub

        ''' <summary>An image in page coordinates (outside the margins' shift), for the page background.</summary>
        Friend Sub DessinerImageBrute(ByVal img As Image, ByVal zone As RectangleF)
            Dim etat As XGraphicsState = G.Save()
            G.TranslateTransform(-marges.Left, -marges.Top)
            G.DrawImage(PdfImage.VersX(img), zone.X, zone.Y, zone.Width, zone.Height)
            G.Restore(etat)
        End Sub

        Friend Sub Fermer()
            If gfx IsNot Nothing Then
                gfx.Dispose()
                gfx = Nothing
            End If
        End Sub
    End Class

End Namespace
