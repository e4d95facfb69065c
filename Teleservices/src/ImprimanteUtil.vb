' Turns RTF text into PDF files along three paths: Spire.Doc renders the RTF to images that become
' page backgrounds; RtfPrinter lays the text out page by page onto Spire.Pdf pages; or a
' PrintDocument sends it through the "Microsoft Print to PDF" driver. The driver path passes its
' text through the module-level rtfToPrint and debutImpression, which the public routines set
' before calling Print so the PrintPage handlers can read them. Generated files are saved first
' and then converted in place to PDF/A-1a. Other helpers recompress, re-version, preview or print
' an existing PDF.
Imports System.Drawing.Printing
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6


Public Module ImprimanteUtil

    Public printerX As Integer
    ''' <summary>
    ''' Copied into the RtfPrinter in ImprPdf1A before initialiserImpressionRTF runs on the first
    ''' page; each page then restarts the printer's own position at 0.
    ''' </summary>
    Public printerY As Integer
    Public printerFont As System.Drawing.Font
    Public printerClBrush As clBrush
    Public printerBrush As System.Drawing.Brush
    ''' <summary>
    ''' Defaults to black; both driver routines take printerBrush from this pen's brush before
    ''' printing.
    ''' </summary>
    Public printerPen As System.Drawing.Pen = Pens.Black

    Public iSauvePositionY As Integer

    Public FlgOrdoDuplicata1page As Boolean = False

    ''' <summary>
    ''' 1440 twips per inch divided by 25.4 mm gives about 56.7, so 10 mm becomes 567 twips.
    ''' </summary>
    Public Const coeff_mm_twips As Double = 56.7
    ''' <summary>
    ''' Reciprocal of coeff_mm_twips, 1 / 56.7, so 567 twips becomes 10 mm.
    ''' </summary>
    Public Const coeff_twips_mm As Double = 0.01763668430335097

    ''' <summary>
    ''' Carries the RTF from the public driver routines to the PrintPage handlers, whose event
    ''' signature has no room for it.
    ''' </summary>
    Private rtfToPrint As String = ""

    ''' <summary>
    ''' Mirrors VB6 Printer properties; in this module getDefaultImprimante fills only the paper
    ''' size and the four margins, all in twips.
    ''' </summary>
    Public Structure TypeImprimante
        Dim NomSection As String 'la section dans win.ini qui spécifie l'imprimante
        Dim num As Short 'l'index de l'imprimante dans collection
        Dim nom As String 'vector.device de l'objet printer de vb
        Dim FontName As String 'vector.font de l'objet printer de vb
        Dim FontSize As Short 'vector.fontsize de l'objet printer de vb

        Dim HauteurPapier As Integer 'vector.paperHeight de l'objet printer de vb
        Dim LargeurPapier As Integer 'vector.paperWidth de l'objet printer de vb
        Dim MargeHaut As Integer '~ vector.y1 de l'objet printer de vb
        Dim MargeBas As Integer '~ vector.y1 de l'objet printer de vb
        Dim MargeGauche As Integer '~ vector.x1 de l'objet printer de vb
        Dim MargeDroite As Integer '~ vector.x1 de l'objet printer de vb

        Dim color As Short 'vector.color de l'objet printer de vb
        Dim PaperBin As Short 'vector.paperBin de l'objet printer de vb
        Dim qualite As Short 'vector.printQuality de l'objet printer de vb
        Dim zoom As Single 'vector.zoom de l'objet printer de vb
        Dim orientation As Short
        Dim ScaleLeft As Single 'vector.scaleLeft  de l'objet printer de vb
        Dim ScaleTop As Single 'vector.scaleTop  de l'objet printer de vb
        Dim ScaleWidth As Single 'vector.scaleWidth  de l'objet printer de vb
        Dim ScaleHeight As Single 'vector.scaleHeight  de l'objet printer de vb
        Dim Largeur As Integer
        Dim hauteur As Integer
    End Structure

    ''' <summary>
    ''' These wrappers use the VB6 compatibility conversions, which are based on the screen
    ''' resolution; at 96 DPI one pixel is 15 twips.
    ''' </summary>
    Function _PixelsToTwipsX(ByVal x As Double) As Double

        _PixelsToTwipsX = VB6.PixelsToTwipsX(x)

    End Function

    Function _PixelsToTwipsY(ByVal y As Double) As Double

        _PixelsToTwipsY = VB6.PixelsToTwipsY(y)

    End Function

    Function _TwipsToPixelsX(ByVal x As Double) As Double

        _TwipsToPixelsX = VB6.TwipsToPixelsX(x)

    End Function

    Function _TwipsToPixelsY(ByVal y As Double) As Double

        _TwipsToPixelsY = VB6.TwipsToPixelsY(y)

    End Function

    Function _TwipsPerPixelX() As Single

        _TwipsPerPixelX = VB6.TwipsPerPixelX()

    End Function

    Function _TwipsPerPixelY() As Single

        _TwipsPerPixelY = VB6.TwipsPerPixelY()

    End Function

    ''' <summary>
    ''' The bottom and right margins are computed as the gap between the margin rectangle's edge and
    ''' the page edge. For example, a page height of 1169 with MarginBounds.Bottom at 1119 gives 50,
    ''' which becomes 750 twips at 15 twips per unit.
    ''' </summary>
    Public Function getDefaultImprimante(ev As PrintPageEventArgs) As TypeImprimante

        Dim imprimante As New TypeImprimante

        imprimante.HauteurPapier = CInt(_PixelsToTwipsY(ev.PageBounds.Height))
        imprimante.LargeurPapier = CInt(_PixelsToTwipsX(ev.PageBounds.Width))
        imprimante.MargeGauche = CInt(_PixelsToTwipsX(ev.MarginBounds.Left))
        imprimante.MargeBas = CInt(_PixelsToTwipsY(ev.PageBounds.Height - ev.MarginBounds.Bottom))
        imprimante.MargeDroite = CInt(_PixelsToTwipsX(ev.PageBounds.Width - ev.MarginBounds.Right))
        imprimante.MargeHaut = CInt(_PixelsToTwipsY(ev.MarginBounds.Top))


        Return imprimante

    End Function

    ''' <summary>
    ''' The text is encoded as ASCII bytes, so any character outside ASCII turns into '?' before
    ''' Spire.Doc reads it. The images come back as the array Spire.Doc produces.
    ''' </summary>
    Public Function RenderToBitmap(rtfText As String) As Drawing.Image()

        Dim byteArray() As Byte = Text.Encoding.ASCII.GetBytes(rtfText)
        Dim memStream As IO.MemoryStream = New IO.MemoryStream(byteArray)

        Dim document As New Spire.Doc.Document()
        ' on charge le fichier original rtf
        document.LoadRtf(memStream)


        ' on le trasforme en image et on renvoi l'image en tableau. Par défaut il transforme le document en images. 
        Dim lImg As Drawing.Image()
        lImg = document.SaveToImages(Spire.Doc.Documents.ImageType.Bitmap)
        Return lImg

    End Function

    ''' <summary>
    ''' Each image becomes the background of a new page of 595 by 842 points, which is A4, with zero
    ''' margins. The compression argument is cast directly to Spire's PdfCompressionLevel enum, so
    ''' it must be one of that enum's values.
    ''' </summary>
    Public Sub ImprPdf1A_Images(ByVal lImg As List(Of Drawing.Image), ByVal cheminPdf As String, Optional ByVal compression As Integer = 7, Optional ByVal utiliseDrawImage As Boolean = False)

        Dim originalDocument As Spire.Pdf.PdfNewDocument = New Spire.Pdf.PdfNewDocument()

        originalDocument.Conformance = Spire.Pdf.PdfConformanceLevel.Pdf_A1A
        originalDocument.PageSettings.SetMargins(0)
        originalDocument.CompressionLevel = CType(compression, Spire.Pdf.PdfCompressionLevel)
        originalDocument.PageSettings.Size = New SizeF(595, 842)
        Dim section As Spire.Pdf.PdfSection = originalDocument.Sections.Add()

        Dim uneImage As Drawing.Image
        For Each uneImage In lImg
            Dim page As Spire.Pdf.PdfPageBase = section.Pages.Add()
            page.BackgroudOpacity = 1


            ' Clamps the image to the page and centres it. A 400 by 300 image gives x = 97.5 and y
            ' = 271, while a width of 1240 is cut to 595 with x = 0. The other branch sets no
            ' region and leaves placement to the library.
            If utiliseDrawImage Then
                Dim largeur As Single = uneImage.Width
                If largeur > page.Size.Width Then largeur = page.Size.Width
                Dim hauteur As Single = uneImage.Height
                If hauteur > page.Size.Height Then hauteur = page.Size.Height

                Dim x As Single = (page.Size.Width - largeur) / 2
                Dim y As Single = (page.Size.Height - hauteur) / 2

                page.BackgroundRegion = New RectangleF(x, y, largeur, hauteur)
                page.BackgroundImage = uneImage
            Else
                page.BackgroundImage = uneImage
            End If
        Next

        ' The document must exist on disk before the standards converter can read it; the
        ' converter then overwrites the same path with the PDF/A-1a result.
        originalDocument.Save(cheminPdf)
        Dim convert As New Spire.Pdf.Conversion.PdfStandardsConverter(cheminPdf)
        convert.ToPdfA1A(cheminPdf)

    End Sub

    ''' <summary>
    ''' Renders only page index 0 of the file to an image, for use as a preview.
    ''' </summary>
    Public Function creerApercuPDF(cheminPdf As String) As Image
        Dim renderer As New Spire.Pdf.PdfDocument()
        renderer.LoadFromFile(cheminPdf)
        Dim apercu = renderer.SaveAsImage(0, 120, 160)
        renderer.Close()

        Return apercu

    End Function

    ''' <summary>
    ''' Uses the default compression of 7 and the uncentred background mode.
    ''' </summary>
    Public Sub ImprPdf1A_Image(ByVal img As Drawing.Image, cheminPdf As String)

        Dim lImg As New List(Of Drawing.Image)
        lImg.Add(img)
        ImprPdf1A_Images(lImg, cheminPdf)

    End Sub

    ''' <summary>
    ''' Only the printer name is taken from settingsInit; its other settings are not passed to
    ''' Spire, and the argument is not modified despite ByRef.
    ''' </summary>
    Public Sub printPDF(pdfPath As String, ByRef settingsInit As Printing.PrinterSettings)
        Dim pEvent As New Spire.Pdf.PdfDocument
        pEvent.LoadFromFile(pdfPath)
        Dim printSettings As New Spire.Pdf.Print.PdfPrintSettings
        printSettings.PrinterName = settingsInit.PrinterName
        pEvent.Print(printSettings)
        pEvent.Close()

    End Sub

    ''' <summary>
    ''' The margins and the colour table are read from a copy with comments stripped, while
    ''' initialiserImpressionRTF receives rtfTexte itself.
    ''' </summary>
    Public Sub ImprPdf1A(ByVal rtfTexte As String, cheminPdf As String)
        Dim printer As New RtfPrinter
        Dim infosCoul() As Drawing.Color
        Dim rtfSansCommentaires As String = rtfTexte
        RtfPrinter.supprimerCommentaires(rtfSansCommentaires, True, False, 0)
        Dim infosRtf As RtfPrinter.structureRtf = RtfPrinter.getInfosRtf(rtfSansCommentaires, infosCoul)

        Dim originalDocument As Spire.Pdf.PdfNewDocument = New Spire.Pdf.PdfNewDocument()

        originalDocument.Conformance = Spire.Pdf.PdfConformanceLevel.Pdf_A1A

        ' Custom margins apply only when the RTF margin rectangle has a positive width and height.
        ' Each twip value is divided by 1.4151261, converted to pixels, and reduced by 6. For
        ' example, 1417 twips becomes 1001.3, then 66.75 at 15 twips per pixel, then 60.75.
        ' Otherwise every side gets 70.
        If (infosRtf.marges.Width > 0) And (infosRtf.marges.Height > 0) Then
            Dim facteurTwips As Integer = CInt(_TwipsToPixelsX(infosRtf.marges.X))

            Dim coeffPdf As Single = 1.4151261F
            originalDocument.PageSettings.SetMargins(
           CSng(_TwipsToPixelsX(infosRtf.marges.X / coeffPdf) - 6), CSng(_TwipsToPixelsY(infosRtf.marges.Y / coeffPdf) - 6), CSng(_TwipsToPixelsX(infosRtf.marges.Width / coeffPdf) - 6),
           CSng(_TwipsToPixelsY(infosRtf.marges.Height / coeffPdf) - 6))

        Else
            originalDocument.PageSettings.SetMargins(70.0F)

        End If
        originalDocument.PageSettings.Size = New SizeF(595, 842)
        Dim section As Spire.Pdf.PdfSection = originalDocument.Sections.Add()


        Dim imp As New clImpressionSpirePDF
        printer.printerY = printerY

        Dim premierePage As Boolean = True

        ' Each pass adds one page, clears nextPage, and lays out text; the loop repeats only while
        ' imprRTF leaves imp.nextPage True. The check runs before a page is added, so a PDF never
        ' exceeds 10 pages.
        Do
            If section.Pages.Count = 10 Then structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Vous avez dépassé la maximum de page (10), les pages suivantes ne seront pas imprimées", PopupErreurType.Avertissement, "") : Exit Do

            imp.page = section.Pages.Add()

            imp.nextPage = False


            ' Only the first page initialises the layout. Later pages shift the stored heights in
            ' optionsImpressionRTFActuelles.h by hauteurHeader, starting from the index held in
            ' h(0).
            If premierePage Then
                printer.initialiserImpressionRTF(imp, rtfTexte, System.Drawing.SystemFonts.DefaultFont, False)
                premierePage = False
            Else
                Dim q As Integer
                For q = printer.optionsImpressionRTFActuelles.h(0) To printer.optionsImpressionRTFActuelles.h.Length - 1
                    printer.optionsImpressionRTFActuelles.h(q) += printer.hauteurHeader
                Next q
            End If

            ' Resetting printerY and max before each imprRTF call makes every page start from the
            ' top.
            printer.printerY = 0

            printer.max = 0
            printer.imprRTF(imp, System.Drawing.SystemFonts.DefaultFont, False)

        Loop While imp.nextPage

        originalDocument.Save(cheminPdf)
        Dim convert As New Spire.Pdf.Conversion.PdfStandardsConverter(cheminPdf)
        convert.ToPdfA1A(cheminPdf)


    End Sub


    ''' <summary>
    ''' Writes a copy re-tagged as PDF version 1.7 to a separate path; the source file is only read.
    ''' </summary>
    Public Sub copyToPdf17(cheminPdf As String, cheminPdfOut As String)
        Dim originalDocument As Spire.Pdf.PdfDocument = New Spire.Pdf.PdfDocument()
        originalDocument.LoadFromFile(cheminPdf)
        originalDocument.FileInfo.Version = Spire.Pdf.PdfVersion.Version1_7
        originalDocument.SaveToFile(cheminPdfOut)
        originalDocument.Close()

    End Sub

    ''' <summary>
    ''' Overwrites cheminPdf with its PDF/A-1a conversion.
    ''' </summary>
    Public Sub convertToPdfA1A(ByVal cheminPdf As String)


        Dim convert As New Spire.Pdf.Conversion.PdfStandardsConverter(cheminPdf)
        convert.ToPdfA1A(cheminPdf)

    End Sub

    ''' <summary>
    ''' Tries to compress every image on every page and ignores any that fail. The result is saved
    ''' under the path with "2" appended, because the original is still loaded. That file then
    ''' replaces the original and is converted to PDF/A-1a. If the delete or the move throws, the
    ''' "2" file is left beside the original.
    ''' </summary>
    Public Sub compresserPDF(ByVal cheminPdf As String)

        Dim originalDocument As Spire.Pdf.PdfDocument = New Spire.Pdf.PdfDocument()
        originalDocument.LoadFromFile(cheminPdf)
        For Each page As Spire.Pdf.PdfPageBase In originalDocument.Pages
            For i As Integer = 0 To page.ImagesInfo.Count - 1
                If page.TryCompressImage(i) Then
                Else
                    'the image could not be compressed
                End If

            Next
        Next
        originalDocument.CompressionLevel = Spire.Pdf.PdfCompressionLevel.Best
        originalDocument.SaveToFile(cheminPdf & "2", Spire.Pdf.FileFormat.PDF)
        originalDocument.Close()

        IO.File.Delete(cheminPdf)
        IO.File.Move(cheminPdf & "2", cheminPdf)

        convertToPdfA1A(cheminPdf)

    End Sub

    Public Sub essaisConversion()

    End Sub

    ''' <summary>
    ''' Always returns True; any failure in ImprPdf1A surfaces as an exception instead.
    ''' </summary>
    Public Function imprimerRTF_PDF_Simple(ByVal rtfTexte As String, cheminPdf As String) As Boolean

        essaisConversion()

        ImprPdf1A(rtfTexte, cheminPdf)

        Return True

    End Function

    ''' <summary>
    ''' debutImpression is set to True before Print so that PrintPageHandler builds a fresh
    ''' RtfPrinter for this job instead of reusing the one left from a previous job. The Margins
    ''' values are in hundredths of an inch. IsValid is False when no printer with this name is
    ''' installed, and in that case only a warning popup is shown.
    ''' </summary>
    Public Sub imprimePdfAvecMicrosoft(ByVal rtfTexte As String, ByVal cheminPdf As String)
        printerBrush = printerPen.Brush
        rtfToPrint = rtfTexte

        Dim document As New System.Drawing.Printing.PrintDocument

        With document
            .PrinterSettings = New Printing.PrinterSettings

            With .PrinterSettings
                .PrinterName = "Microsoft Print to PDF"
                .PrintFileName = cheminPdf
                .PrintToFile = True
            End With
        End With

        Dim defaultMargins As New System.Drawing.Printing.Margins(70, 70, 70, 70)

        'définitions des documents à utiliser pour lister les imprimantes
        'et pour préparer l'impression         
        'Paramètres par défaut...
        document.DefaultPageSettings.Margins = defaultMargins

        'indication de l'évènement d'impression        
        If document.PrinterSettings.IsValid Then

            debutImpression = True

            AddHandler document.PrintPage, AddressOf PrintPageHandler

            'on commence l'impression
            document.Print()
            'à la fin de l'impression de la page,

            'on décharge l'évènement            
            RemoveHandler document.PrintPage, AddressOf PrintPageHandler
            System.Threading.Thread.Sleep(1000)

        Else
            structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Microsoft Print to PDF pas disponible !", PopupErreurType.Avertissement, "")

        End If


    End Sub

    Private Declare Function SendMessageImpr Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Const WM_USER As Integer = &H400
    ''' <summary>
    ''' The rich edit message number 0x400 + 57 = 0x439; the FORMATRANGE, RECT and CHARRANGE
    ''' structures below follow the layout of its Win32 parameter.
    ''' </summary>
    Private Const EM_FORMATRANGE As Integer = WM_USER + 57
    Private Const anInch As Double = 14.4

    Private Structure CHARRANGE
        Dim cpMin As Integer            ' First character of range (0 for start of doc)
        Dim cpMax As Integer            ' Last character of range (-1 for end of doc)
    End Structure

    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Private Structure FORMATRANGE
        Public hdc As System.IntPtr           ' HDC that measurements should be based on
        Public hdcTarget As System.IntPtr     ' HDC that is target of the render (can be same as hdc)
        Public rc As RECT              ' Region in which to draw. (twips)
        Public rcPage As RECT          ' Region of entire target surface(twips)
        Public chrg As CHARRANGE       ' Range of text to draw (see note)
    End Structure

    ''' <summary>
    ''' Each page event creates a new RtfPrinter and makes a single imprImage call with the stored
    ''' RTF, so no layout state carries over between pages.
    ''' </summary>
    Private Sub PrintPageHandlerImage(ByVal sender As Object, ByVal ev As Printing.PrintPageEventArgs)
        Dim imprimante As TypeImprimante = getDefaultImprimante(ev)
        Dim printer As New RtfPrinter
        Dim imp As New clImpressionStandard
        imp.ev = ev
        printer.imprImage(imp, rtfToPrint, False)
    End Sub

    Public imprimanteChoisie As Boolean = False

    ''' <summary>
    ''' Works like imprimePdfAvecMicrosoft but with 50-unit margins and the image handler. It
    ''' returns True even when the driver is missing and only the popup is shown.
    ''' </summary>
    Public Function imprimerImage_PDF_Simple(ByVal rtfTexte As String, cheminPdf As String) As Boolean
        printerBrush = printerPen.Brush
        rtfToPrint = rtfTexte


        Dim document As New System.Drawing.Printing.PrintDocument

        With document
            .PrinterSettings = New Printing.PrinterSettings

            With .PrinterSettings
                .PrinterName = "Microsoft Print to PDF"
                .PrintFileName = cheminPdf
                .PrintToFile = True
            End With
        End With

        Dim defaultMargins As New System.Drawing.Printing.Margins(50, 50, 50, 50)


        'définitions des documents à utiliser pour lister les imprimantes
        'et pour préparer l'impression         
        'Paramètres par défaut...
        document.DefaultPageSettings.Margins = defaultMargins

        'indication de l'évènement d'impression        
        If document.PrinterSettings.IsValid Then

            debutImpression = True

            AddHandler document.PrintPage, AddressOf PrintPageHandlerImage

            'on commence l'impression
            document.Print()
            'à la fin de l'impression de la page,
            'on décharge l'évènement            
            RemoveHandler document.PrintPage, AddressOf PrintPageHandlerImage
            System.Threading.Thread.Sleep(1000)

        Else
            structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Microsoft Print to PDF pas disponible !", PopupErreurType.Avertissement, "")

        End If
        Return True

    End Function

    ''' <summary>
    ''' Set to True by the callers before each job and cleared by PrintPageHandler after its first
    ''' page, which is what separates initialisation from continuation.
    ''' </summary>
    Public debutImpression As Boolean = True

    ''' <summary>
    ''' The Static RtfPrinter survives between PrintPage events, so a job's later pages continue the
    ''' layout started on its first page. A second job must set debutImpression to True again, or it
    ''' would continue the previous layout.
    ''' </summary>
    Private Sub PrintPageHandler(ByVal sender As Object, ByVal ev As Printing.PrintPageEventArgs)
        Static rtfPrinterActif As RtfPrinter

        Dim g As Graphics = ev.Graphics
        Dim imprimante As TypeImprimante = getDefaultImprimante(ev)
        Dim imp As New clImpressionStandard
        imp.ev = ev

        If debutImpression Then
            rtfPrinterActif = New RtfPrinter
            rtfPrinterActif.initialiserImpressionRTF(imp, rtfToPrint, System.Drawing.SystemFonts.DefaultFont, False)
            debutImpression = False
        End If

        ' The top of the event's bounds is converted to twips and used as the starting vertical
        ' position on every page.
        rtfPrinterActif.printerY = CInt(_PixelsToTwipsY(imp.getBounds().Top))

        If Not debutImpression Then
            Dim q As Integer
            For q = rtfPrinterActif.optionsImpressionRTFActuelles.h(0) To rtfPrinterActif.optionsImpressionRTFActuelles.h.Length - 1
                rtfPrinterActif.optionsImpressionRTFActuelles.h(q) += rtfPrinterActif.hauteurHeader
            Next q

        End If


        ' Resetting max before imprRTF keeps the value reached on the previous page from affecting
        ' this one.
        rtfPrinterActif.max = 0
        rtfPrinterActif.imprRTF(imp, System.Drawing.SystemFonts.DefaultFont, False)

    End Sub

End Module
