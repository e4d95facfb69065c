' Stand-in for iText 7 (a PDF library, which can't be had here): opening a PDF file and writing a copy with
' images and text stamped on its pages, through PDFsharp (NuGet package PDFsharp 6.2.4). Coordinates are
' PDF points from the bottom left of the page, as in iText; angles are in radians, counter-clockwise.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf.IO

Namespace iText.IO.Image

    ''' <summary>The bytes of an image file (PNG, JPEG...).</summary>
    Public Class ImageData
        Friend ReadOnly octets As Byte()

        Friend Sub New(ByVal b As Byte())
            octets = b
        End Sub
    End Class

    Public NotInheritable Class ImageDataFactory
        Private Sub New()
        End Sub

        Public Shared Function Create(ByVal bytes As Byte()) As ImageData
            Return New ImageData(bytes)
        End Function
    End Class

End Namespace

Namespace iText.Kernel.Geom

    Public Class Rectangle
        Private ReadOnly x, y, largeur, hauteur As Single

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            Me.x = x : Me.y = y : largeur = width : hauteur = height
        End Sub

        Public Function GetTop() As Single
            Return y + hauteur
        End Function
    End Class

End Namespace

Namespace iText.Kernel.Font

    Public Class PdfFont
        Friend ReadOnly famille As String

        Friend Sub New(ByVal f As String)
            famille = f
        End Sub
    End Class

    Public NotInheritable Class PdfFontFactory
        Private Sub New()
        End Sub

        ''' <summary>A font by its name (a standard PDF font such as "Helvetica").</summary>
        Public Shared Function CreateFont(ByVal fontProgram As String) As PdfFont
            ' Any name is accepted here and is used only when a paragraph is drawn, whereas iText
            ' fails at this call on a name that is neither a standard font nor a font file.
            Return New PdfFont(fontProgram)
        End Function
    End Class

End Namespace

Namespace iText.Kernel.Pdf

    Public Class PdfReader
        Implements IDisposable
        Friend ReadOnly chemin As String

        Public Sub New(ByVal filename As String)
            If Not File.Exists(filename) Then Throw New FileNotFoundException("PDF file not found.", filename)
            chemin = filename
        End Sub

        ''' <summary>
        ''' Nothing is released because the reader keeps only the path and PdfDocument reads the
        ''' whole file at once, whereas iText's reader holds the file open until it is closed.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class PdfWriter
        Implements IDisposable
        Friend ReadOnly chemin As String

        ''' <summary>
        ''' Only the path is kept and no file is created yet; the output is written when PdfDocument
        ''' closes, whereas iText's writer opens the output file as soon as it is built.
        ''' </summary>
        Public Sub New(ByVal filename As String)
            chemin = filename
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>A PDF read from the reader's file and written, with what was stamped on it, to the
    ''' writer's file when closed.</summary>
    Public Class PdfDocument
        Implements IDisposable
        Friend doc As PdfSharp.Pdf.PdfDocument
        Private ReadOnly sortie As String
        Private ReadOnly pages As New Dictionary(Of Integer, PdfPage)

        Public Sub New(ByVal reader As PdfReader, ByVal writer As PdfWriter)
            PdfPolices.Initialiser()
            Using ms As New MemoryStream(File.ReadAllBytes(reader.chemin))
                doc = PdfSharp.Pdf.IO.PdfReader.Open(ms, PdfDocumentOpenMode.Modify)
            End Using
            sortie = writer.chemin
        End Sub

        Public Function GetNumberOfPages() As Integer
            Return doc.PageCount
        End Function

        ''' <summary>Page pageNum, counted from 1.</summary>
        Public Function GetPage(ByVal pageNum As Integer) As PdfPage
            Dim p As PdfPage = Nothing
            If Not pages.TryGetValue(pageNum, p) Then
                p = New PdfPage(doc.Pages(pageNum - 1))
                pages(pageNum) = p
            End If
            Return p
        End Function

        Public Sub Close()
            If doc Is Nothing Then Return
            For Each p As PdfPage In pages.Values
                p.Fermer()
            Next
            doc.Save(sortie)
            doc = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class PdfPage
        Friend ReadOnly page As PdfSharp.Pdf.PdfPage
        Private gfx As XGraphics

        Friend Sub New(ByVal p As PdfSharp.Pdf.PdfPage)
            page = p
        End Sub

        Public Function GetPageSize() As iText.Kernel.Geom.Rectangle
            ' The origin here is always (0, 0), unlike iText, which returns the page's media box
            ' with whatever origin the file gives it.
            Return New iText.Kernel.Geom.Rectangle(0, 0, CSng(page.Width.Point), CSng(page.Height.Point))
        End Function

        ''' <summary>Drawing over the page's content, in PDFsharp's top-left coordinates.</summary>
        Friend ReadOnly Property Graphics As XGraphics
            Get
                If gfx Is Nothing Then gfx = XGraphics.FromPdfPage(page, XGraphicsPdfPageOptions.Append)
                Return gfx
            End Get
        End Property

        Friend ReadOnly Property Hauteur As Double
            Get
                Return page.Height.Point
            End Get
        End Property

        Friend Sub Fermer()
            If gfx IsNot Nothing Then gfx.Dispose()
            gfx = Nothing
        End Sub
    End Class

End Namespace

Namespace iText.Kernel.Pdf.Canvas

    ''' <summary>Drawing on a page; the stamping itself goes through Layout.Document.</summary>
    Public Class PdfCanvas
        Private ReadOnly page As iText.Kernel.Pdf.PdfPage

        ''' <summary>
        ''' Only the page is kept and no drawing operations are offered, unlike iText's canvas.
        ''' </summary>
        Public Sub New(ByVal page As iText.Kernel.Pdf.PdfPage)
            Me.page = page
        End Sub
    End Class

End Namespace

Namespace iText.Layout.Properties

    Public Enum TextAlignment
        ''' <summary>
        ''' iText also has CENTER, RIGHT and JUSTIFIED.
        ''' </summary>
        LEFT
    End Enum

    Public Enum VerticalAlignment
        ''' <summary>
        ''' iText also has MIDDLE and BOTTOM.
        ''' </summary>
        TOP
    End Enum

End Namespace

Namespace iText.Layout.Element

    Public Class Image
        Friend ReadOnly donnees As iText.IO.Image.ImageData
        Friend gauche, bas As Single
        Friend largeur, hauteur As Single

        Public Sub New(ByVal img As iText.IO.Image.ImageData)
            donnees = img
        End Sub

        ''' <summary>The image's bottom left corner on the page.</summary>
        Public Function SetFixedPosition(ByVal left As Single, ByVal bottom As Single) As Image
            gauche = left : bas = bottom
            Return Me
        End Function

        Public Function SetWidth(ByVal width As Single) As Image
            largeur = width
            Return Me
        End Function

        Public Function SetHeight(ByVal height As Single) As Image
            hauteur = height
            Return Me
        End Function
    End Class

    Public Class Paragraph
        Friend ReadOnly texte As String
        Friend police As iText.Kernel.Font.PdfFont = iText.Kernel.Font.PdfFontFactory.CreateFont("Helvetica")
        Friend taille As Single = 12
        Friend angle As Double = 0

        Public Sub New(ByVal text As String)
            texte = If(text, "")
        End Sub

        Public Function SetFont(ByVal font As iText.Kernel.Font.PdfFont) As Paragraph
            police = font
            Return Me
        End Function

        Public Function SetFontSize(ByVal fontSize As Single) As Paragraph
            taille = fontSize
            Return Me
        End Function

        Public Function SetRotationAngle(ByVal radAngle As Double) As Paragraph
            angle = radAngle
            Return Me
        End Function
    End Class

End Namespace

Namespace iText.Layout

    ''' <summary>Lays elements on a PDF document's pages; a fixed-position image goes on the first page.</summary>
    Public Class Document
        Private ReadOnly pdf As iText.Kernel.Pdf.PdfDocument

        Public Sub New(ByVal pdfDoc As iText.Kernel.Pdf.PdfDocument)
            pdf = pdfDoc
        End Sub

        Public Function Add(ByVal image As iText.Layout.Element.Image) As Document
            Dim page As iText.Kernel.Pdf.PdfPage = pdf.GetPage(1)
            Dim ximg As XImage
            Using ms As New MemoryStream(image.donnees.octets)
                ximg = XImage.FromStream(ms)
            End Using
            Dim l As Double = If(image.largeur > 0, image.largeur, ximg.PointWidth)
            Dim h As Double = If(image.hauteur > 0, image.hauteur, ximg.PointHeight)
            ' iText's bottom-left corner, in PDFsharp's top-left coordinates.
            page.Graphics.DrawImage(ximg, image.gauche, page.Hauteur - image.bas - h, l, h)
            Return Me
        End Function

        ''' <summary>The paragraph's lines anchored at (x, y) on page pageNumber, turned by radAngle around it.</summary>
        Public Function ShowTextAligned(ByVal p As iText.Layout.Element.Paragraph, ByVal x As Single, ByVal y As Single, ByVal pageNumber As Integer,
                                        ByVal textAlign As iText.Layout.Properties.TextAlignment,
                                        ByVal vertAlign As iText.Layout.Properties.VerticalAlignment, ByVal radAngle As Single) As Document
            p.SetRotationAngle(radAngle)
            Dim page As iText.Kernel.Pdf.PdfPage = pdf.GetPage(pageNumber)
            Dim g As XGraphics = page.Graphics
            Dim police As New XFont(p.police.famille, p.taille, XFontStyleEx.Regular)
            Dim lignes As String() = p.texte.Replace(vbCrLf, vbLf).Split(ChrW(10))
            Dim interligne As Double = p.taille * 1.2
            Dim ax As Double = x
            Dim ay As Double = page.Hauteur - y
            Dim etat As XGraphicsState = g.Save()
            g.RotateAtTransform(-p.angle * 180 / Math.PI, New XPoint(ax, ay))
            ' LEFT and TOP (the only alignments offered): the lines start at the anchor and hang below it.
            For i As Integer = 0 To lignes.Length - 1
                g.DrawString(lignes(i), police, XBrushes.Black, ax, ay + i * interligne, XStringFormats.TopLeft)
            Next
            g.Restore(etat)
            Return Me
        End Function

        Public Sub Close()
            pdf.Close()
        End Sub
    End Class

End Namespace
