' Stand-in for Spire.Pdf (a commercial PDF library, which can't be had here): the documents, pages, canvas
' and settings the program calls, writing real PDF files through PDFsharp (NuGet package PDFsharp 6.2.4).
' Units are points, as in Spire.Pdf; a new document's canvas starts inside its page margins.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Drawing.Layout
Imports PdfSharp.Pdf.IO

Namespace Spire.Pdf

    ''' <summary>
    ''' Imitates the Spire.Pdf classes on top of PDFsharp. A PdfNewDocument's section pages are
    ''' PDFsharp pages sized from its PageSettings, each drawn on through a canvas built with the
    ''' margins. Save has to come last: it draws each pending background, closes every canvas, then
    ''' sets compression and PDF/A before writing. A loaded PdfDocument is saved as read, with its
    ''' compression level and version applied. Page pictures, PDF/A conversion and printing go to
    ''' Ghostscript, PDFsharp's PDF/A mode and lp.
    ''' </summary>
    Public Enum PdfConformanceLevel
        None
        Pdf_A1A
    End Enum

    ''' <summary>0 stores streams uncompressed; from 9 on, the best compression is used.</summary>
    Public Enum PdfCompressionLevel
        None = 0
        Normal = 5
        Best = 9
    End Enum

    ''' <summary>The PDF version, ten times its number (17 for 1.7).</summary>
    Public Enum PdfVersion
        Version1_7 = 17
    End Enum

    Public Enum FileFormat
        PDF
    End Enum

    Public Class PdfMargins
        Public Left, Top, Right, Bottom As Single
    End Class

    Public Class PdfPageSettings
        Friend ReadOnly Marges As New PdfMargins()
        Public Property Size As SizeF = New SizeF(595, 842)

        Public Sub SetMargins(ByVal all As Single)
            SetMargins(all, all, all, all)
        End Sub

        Public Sub SetMargins(ByVal left As Single, ByVal top As Single, ByVal right As Single, ByVal bottom As Single)
            Marges.Left = left : Marges.Top = top : Marges.Right = right : Marges.Bottom = bottom
        End Sub
    End Class

    ''' <summary>A document being written.</summary>
    Public Class PdfNewDocument
        Friend ReadOnly doc As New PdfSharp.Pdf.PdfDocument()
        Public ReadOnly Property PageSettings As New PdfPageSettings()
        Public ReadOnly Property Sections As New PdfSectionCollection(Me)
        Public Property Conformance As PdfConformanceLevel = PdfConformanceLevel.None
        Public Property CompressionLevel As PdfCompressionLevel = PdfCompressionLevel.Normal

        Public Sub New()
            PdfPolices.Initialiser()
        End Sub

        Public Sub Save(ByVal fichier As String)
            For Each s As PdfSection In Sections.liste
                For Each p As PdfPageBase In s.Pages.liste
                    p.Terminer()
                Next
            Next
            If doc.PageCount = 0 Then doc.AddPage()
            PdfDocument.Compresser(doc, CompressionLevel)
            If Conformance <> PdfConformanceLevel.None Then doc.SetPdfA()
            doc.Save(fichier)
        End Sub
    End Class

    Public Class PdfSectionCollection
        Private ReadOnly document As PdfNewDocument
        Friend ReadOnly liste As New List(Of PdfSection)

        Friend Sub New(ByVal d As PdfNewDocument)
            document = d
        End Sub

        Public Function Add() As PdfSection
            Dim s As New PdfSection(document)
            liste.Add(s)
            Return s
        End Function
    End Class

    Public Class PdfSection
        Public ReadOnly Property Pages As PdfSectionPageCollection

        Friend Sub New(ByVal d As PdfNewDocument)
            Pages = New PdfSectionPageCollection(d)
        End Sub
    End Class

    Public Class PdfSectionPageCollection
        Private ReadOnly document As PdfNewDocument
        Friend ReadOnly liste As New List(Of PdfPageBase)

        Friend Sub New(ByVal d As PdfNewDocument)
            document = d
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return liste.Count
            End Get
        End Property

        ''' <summary>A new page of the document's page size, its canvas inside the margins.</summary>
        Public Function Add() As PdfPageBase
            Dim reglages As PdfPageSettings = document.PageSettings
            Dim p As PdfSharp.Pdf.PdfPage = document.doc.AddPage()
            p.Width = XUnit.FromPoint(reglages.Size.Width)
            p.Height = XUnit.FromPoint(reglages.Size.Height)
            Dim page As New PdfPageBase(p, reglages.Marges)
            liste.Add(page)
            Return page
        End Function
    End Class

    ''' <summary>A page: its canvas, and an image drawn behind everything (BackgroundImage, in
    ''' BackgroundRegion or over the whole page).</summary>
    Public Class PdfPageBase
        Friend ReadOnly pagePdf As PdfSharp.Pdf.PdfPage
        Private ReadOnly _canvas As Graphics.PdfCanvas
        Private _fond As Image
        Private fondDessine As Boolean

        ''' <summary>
        ''' The opacity is only stored and is not passed when the background is drawn, so the
        ''' background image always comes out fully opaque, whereas Spire.Pdf draws it with this
        ''' opacity.
        ''' </summary>
        Public Property BackgroudOpacity As Single = 1
        Public Property BackgroundRegion As RectangleF = RectangleF.Empty

        Friend Sub New(ByVal p As PdfSharp.Pdf.PdfPage, ByVal marges As PdfMargins)
            pagePdf = p
            _canvas = New Graphics.PdfCanvas(p, marges)
        End Sub

        Public ReadOnly Property Canvas As Graphics.PdfCanvas
            Get
                Return _canvas
            End Get
        End Property

        Public ReadOnly Property Size As SizeF
            Get
                Return New SizeF(CSng(pagePdf.Width.Point), CSng(pagePdf.Height.Point))
            End Get
        End Property

        ''' <summary>Set before anything is drawn on the page, it lies under the drawings.</summary>
        Public Property BackgroundImage As Image
            Get
                Return _fond
            End Get
            Set(ByVal value As Image)
                _fond = value
                fondDessine = False
            End Set
        End Property

        ''' <summary>The images the page holds.</summary>
        Public ReadOnly Property ImagesInfo As PdfImageInfo()
            Get
                Dim res As New List(Of PdfImageInfo)
                Dim ressources As PdfSharp.Pdf.PdfDictionary = pagePdf.Elements.GetDictionary("/Resources")
                Dim xobjets As PdfSharp.Pdf.PdfDictionary = If(ressources Is Nothing, Nothing, ressources.Elements.GetDictionary("/XObject"))
                If xobjets IsNot Nothing Then
                    For Each cle As String In xobjets.Elements.Keys
                        Dim o As PdfSharp.Pdf.PdfDictionary = xobjets.Elements.GetDictionary(cle)
                        If o IsNot Nothing AndAlso o.Elements.GetName("/Subtype") = "/Image" Then res.Add(New PdfImageInfo(cle))
                    Next
                End If
                Return res.ToArray()
            End Get
        End Property

        ''' <summary>Recompressing an image already in a PDF isn't done here: the image stays as it was.</summary>
        Public Function TryCompressImage(ByVal index As Integer) As Boolean
            Return False
        End Function

        Friend Sub DessinerFond()
            If _fond Is Nothing OrElse fondDessine Then Return
            fondDessine = True
            Dim zone As RectangleF = If(BackgroundRegion.IsEmpty, New RectangleF(PointF.Empty, Size), BackgroundRegion)
            _canvas.DessinerImageBrute(_fond, zone)
        End Sub

        Friend Sub Terminer()
            DessinerFond()
            _canvas.Fermer()
        End Sub
    End Class

    Public Class PdfImageInfo
        Friend ReadOnly nom As String

        Friend Sub New(ByVal n As String)
            nom = n
        End Sub
    End Class

    Public Class PdfDocumentInformation
        Public Property Version As PdfVersion = PdfVersion.Version1_7
    End Class

    ''' <summary>A PDF file loaded to be read, changed and saved again.</summary>
    Public Class PdfDocument
        Private doc As PdfSharp.Pdf.PdfDocument
        Private chemin As String
        Public ReadOnly Property FileInfo As New PdfDocumentInformation()
        Public Property CompressionLevel As PdfCompressionLevel = PdfCompressionLevel.Normal

        Public Sub New()
            PdfPolices.Initialiser()
        End Sub

        Public Sub LoadFromFile(ByVal fichier As String)
            chemin = fichier
            doc = PdfReader.Open(fichier, PdfDocumentOpenMode.Modify)
            FileInfo.Version = CType(doc.Version, PdfVersion)
        End Sub

        Public ReadOnly Property Pages As List(Of PdfPageBase)
            Get
                Dim res As New List(Of PdfPageBase)
                For Each p As PdfSharp.Pdf.PdfPage In doc.Pages
                    res.Add(New PdfPageBase(p, New PdfMargins()))
                Next
                Return res
            End Get
        End Property

        Public Sub SaveToFile(ByVal fichier As String)
            SaveToFile(fichier, FileFormat.PDF)
        End Sub

        ''' <summary>
        ''' The format argument is ignored and the file is always written as PDF, whereas Spire.Pdf
        ''' writes the file in the format this argument names.
        ''' </summary>
        Public Sub SaveToFile(ByVal fichier As String, ByVal format As FileFormat)
            Compresser(doc, CompressionLevel)
            doc.Version = CInt(FileInfo.Version)
            doc.Save(fichier)
        End Sub

        Public Sub Close()
            doc = Nothing
        End Sub

        ''' <summary>Page pageIndex as a picture at dpiX × dpiY, drawn by Ghostscript where it is installed;
        ''' without it the picture is a blank page of the right size.</summary>
        Public Function SaveAsImage(ByVal pageIndex As Integer, ByVal dpiX As Integer, ByVal dpiY As Integer) As Image
            Dim pg As PdfSharp.Pdf.PdfPage = doc.Pages(pageIndex)
            Dim sortie As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
            Try
                Dim psi As New ProcessStartInfo(If(Environment.OSVersion.Platform = PlatformID.Win32NT, "gswin64c", "gs"),
                    "-q -dSAFER -dBATCH -dNOPAUSE -sDEVICE=png16m -r" & dpiX & "x" & dpiY & " -dFirstPage=" & (pageIndex + 1) & " -dLastPage=" & (pageIndex + 1) &
                    " -sOutputFile=""" & sortie & """ """ & chemin & """")
                psi.UseShellExecute = False
                psi.CreateNoWindow = True
                Using p As Process = Process.Start(psi)
                    p.WaitForExit()
                End Using
                If File.Exists(sortie) Then
                    Using fs As New FileStream(sortie, FileMode.Open, FileAccess.Read)
                        Return New Bitmap(Image.FromStream(fs))
                    End Using
                End If
            Catch ex As ComponentModel.Win32Exception
                ' No Ghostscript on this machine.
            Finally
                If File.Exists(sortie) Then File.Delete(sortie)
            End Try
            Dim blanc As New Bitmap(Math.Max(1, CInt(pg.Width.Point * dpiX / 72)), Math.Max(1, CInt(pg.Height.Point * dpiY / 72)))
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(blanc)
                g.Clear(Color.White)
            End Using
            Return blanc
        End Function

        ''' <summary>Sends the file to the printer named in the settings, through the system's lp command;
        ''' without lp (no printing system) nothing is printed.</summary>
        Public Sub Print(ByVal reglages As Print.PdfPrintSettings)
            Dim args As String = If(String.IsNullOrEmpty(reglages.PrinterName), "", "-d """ & reglages.PrinterName & """ ") & """" & chemin & """"
            Try
                Using p As Process = Process.Start(New ProcessStartInfo("lp", args) With {.UseShellExecute = False, .CreateNoWindow = True})
                    p.WaitForExit()
                End Using
            Catch ex As ComponentModel.Win32Exception
                ' No printing system on this machine.
            End Try
        End Sub

        Friend Shared Sub Compresser(ByVal d As PdfSharp.Pdf.PdfDocument, ByVal niveau As PdfCompressionLevel)
            d.Options.CompressContentStreams = niveau <> PdfCompressionLevel.None
            d.Options.FlateEncodeMode = If(niveau >= PdfCompressionLevel.Best, PdfSharp.Pdf.PdfFlateEncodeMode.BestCompression, PdfSharp.Pdf.PdfFlateEncodeMode.Default)
        End Sub
    End Class

End Namespace

Namespace Spire.Pdf.Conversion

    ''' <summary>Rewrites a PDF file as PDF/A (PDFsharp's PDF/A mode).</summary>
    Public Class PdfStandardsConverter
        Private ReadOnly source As String

        Public Sub New(ByVal fichier As String)
            source = fichier
        End Sub

        Public Sub ToPdfA1A(ByVal fichierSortie As String)
            PdfPolices.Initialiser()
            ' The pages are copied into a new PDF/A document.
            Dim d As New PdfSharp.Pdf.PdfDocument()
            Using fs As New MemoryStream(File.ReadAllBytes(source))
                Dim origine As PdfSharp.Pdf.PdfDocument = PdfReader.Open(fs, PdfDocumentOpenMode.Import)
                For Each p As PdfSharp.Pdf.PdfPage In origine.Pages
                    d.AddPage(p)
                Next
            End Using
            d.SetPdfA()
            d.Save(fichierSortie)
        End Sub
    End Class

End Namespace

Namespace Spire.Pdf.Print

    Public Class PdfPrintSettings
        Public Property PrinterName As String = ""
    End Class

End Namespace
