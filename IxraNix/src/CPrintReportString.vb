Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

''' <summary>
''' Prints a list (ListView) as a text report in a fixed-pitch font: a title, a subtitle, the
''' header lines given (ColHdr1, ColHdr2), then one line per row, each column cut or padded to its width in characters
''' and aligned as the list's column. The options give the characters per line (the font size
''' follows), the orientation, the extra margins, a frame, and print or preview.
''' </summary>
Public Class CPrintReportString

    Public Enum PrintPreview
        Print = 0
        Preview = 1
    End Enum

    Public Enum CharsPerLine
        CPL80 = 80
        CPL120 = 120
    End Enum

    Public Enum PrintOrientation
        Portrait = 0
        Landscape = 1
    End Enum

    ' Extra margins, in hundredths of an inch.
    Public Enum MarginExtender
        None = 0
        OneQuarterInch = 25
        OneHalfInch = 50
    End Enum

    Public Class PrintOptions
        Public Title As String = ""
        Public SubTitle1 As String = ""
        Public ColHdr1 As String = ""
        Public ColHdr2 As String = ""
        Public CharsPerLine As CharsPerLine = CPrintReportString.CharsPerLine.CPL80
        Public Portrait As PrintOrientation = PrintOrientation.Portrait
        Public PrintOrPreview As PrintPreview = PrintPreview.Preview
        Public LeftMarginExtender As MarginExtender = MarginExtender.None
        Public RightMarginExtender As MarginExtender = MarginExtender.None
        Public TopMarginExtender As MarginExtender = MarginExtender.None
        Public BottomMarginExtender As MarginExtender = MarginExtender.None
        Public Boxed As Boolean = False
    End Class

    ''' <summary>One column of the list: its index, alignment, its width in the report and the characters of data kept.</summary>
    Public Class PrintStructureListView
        Public Column As Integer
        Public Alignment As HorizontalAlignment = HorizontalAlignment.Left
        Public PrintColumnWidth As Integer
        Public NumberDataColumnChars As Integer
    End Class

    Public Class PrintListViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of PrintStructureListView)
    End Class

    Public Class CPrintGrid

        Private lignes As List(Of String)
        Private options As PrintOptions
        Private prochaineLigne As Integer
        Private police As Font

        ''' <summary>Prints (or previews) the rows of l_list; l_entete adds the header line on each page.</summary>
        Public Sub PrintGrid(ByVal l_list As ListView, ByVal l_colonnes As PrintListViewCollection, ByVal l_options As PrintOptions, ByVal l_entete As Boolean)
            options = l_options
            lignes = New List(Of String)
            ' The rows are read by index: a list in virtual mode (the patient list) can't be enumerated.
            For i As Integer = 0 To l_list.Items.Count - 1
                Dim it As ListViewItem = l_list.Items(i)
                Dim sb As New System.Text.StringBuilder
                For Each c As PrintStructureListView In l_colonnes
                    If c.PrintColumnWidth <= 0 Then Continue For
                    Dim texte As String = If(c.Column < it.SubItems.Count, it.SubItems(c.Column).Text, "")
                    Dim n As Integer = Math.Max(0, Math.Min(c.NumberDataColumnChars, c.PrintColumnWidth))
                    If texte.Length > n Then texte = texte.Substring(0, n)
                    Select Case c.Alignment
                        Case HorizontalAlignment.Right : texte = texte.PadLeft(n)
                        Case HorizontalAlignment.Center : texte = texte.PadLeft((n + texte.Length) \ 2).PadRight(n)
                        Case Else : texte = texte.PadRight(n)
                    End Select
                    sb.Append(texte.PadRight(c.PrintColumnWidth))
                Next
                lignes.Add(sb.ToString().TrimEnd())
            Next
            If Not l_entete Then
                options.ColHdr1 = ""
                options.ColHdr2 = ""
            End If

            Dim doc As New PrintDocument
            doc.DocumentName = options.Title
            AddHandler doc.BeginPrint, Sub(s, e) prochaineLigne = 0
            AddHandler doc.PrintPage, AddressOf imprimerPage
            Try
                ' The page settings come from the printer: without one, the message below says so.
                doc.DefaultPageSettings.Landscape = (options.Portrait = PrintOrientation.Landscape)
                With doc.DefaultPageSettings.Margins
                    .Left += options.LeftMarginExtender
                    .Right += options.RightMarginExtender
                    .Top += options.TopMarginExtender
                    .Bottom += options.BottomMarginExtender
                End With
                If options.PrintOrPreview = PrintPreview.Preview Then
                    Apercu(doc, True)
                Else
                    doc.Print()
                End If
            Catch ex As Exception
                MsgBox("Impression impossible : " & ex.Message, MsgBoxStyle.Exclamation, options.Title)
            End Try
        End Sub

        ''' <summary>Shows a document in the print preview. Mono's preview only writes "do print here" for its print
        ''' button (the first of its tool bar): a click there prints the document from here.</summary>
        Friend Shared Sub Apercu(ByVal doc As PrintDocument, Optional ByVal agrandi As Boolean = False)
            Using fenetre As New PrintPreviewDialog
                fenetre.Document = doc
                If agrandi Then fenetre.WindowState = FormWindowState.Maximized
                For Each barre As ToolBar In fenetre.Controls.OfType(Of ToolBar)()
                    AddHandler barre.ButtonClick, Sub(s, e)
                                                      If barre.Buttons.IndexOf(e.Button) <> 0 Then Exit Sub
                                                      ' The preview left its own controller on the document: the printer's again.
                                                      doc.PrintController = New StandardPrintController()
                                                      doc.Print()
                                                  End Sub
                Next
                fenetre.ShowDialog()
            End Using
        End Sub

        Private Sub imprimerPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            ' A printed page laid out in points: the printer's graphics (Mono's) draw text in points whatever the page unit;
            ' the preview's picture, in the unit given.
            If Not CType(sender, PrintDocument).PrintController.IsPreview Then e.Graphics.PageUnit = GraphicsUnit.Point
            Dim k As Single = If(e.Graphics.PageUnit = GraphicsUnit.Point, 0.72F, 1.0F)
            Dim zone As New RectangleF(e.MarginBounds.X * k, e.MarginBounds.Y * k, e.MarginBounds.Width * k, e.MarginBounds.Height * k)
            ' The font size that puts CharsPerLine characters of Courier New on the printed width, made smaller where the
            ' widest line, as measured, would pass the margins.
            Dim taille As Single = CSng(zone.Width / CInt(options.CharsPerLine) / 0.6 * 0.72 / k)
            police = New Font("Courier New", Math.Max(5.0F, taille))
            Dim largeur As Single = e.Graphics.MeasureString({options.Title, options.SubTitle1, options.ColHdr1, options.ColHdr2}.Concat(lignes).OrderByDescending(Function(l) l.Length).First(), police).Width
            If largeur > zone.Width Then police = New Font("Courier New", police.Size * zone.Width / largeur)
            Dim hauteur As Single = police.GetHeight(e.Graphics)
            Dim y As Single = zone.Top
            If options.Title <> "" Then
                Using gras As New Font(police, FontStyle.Bold)
                    e.Graphics.DrawString(options.Title, gras, Brushes.Black, zone.Left, y)
                End Using
                y += hauteur * 2
            End If
            If options.SubTitle1 <> "" Then
                e.Graphics.DrawString(options.SubTitle1, police, Brushes.Black, zone.Left, y)
                y += hauteur * 1.5F
            End If
            If options.ColHdr1 <> "" Then
                e.Graphics.DrawString(options.ColHdr1, police, Brushes.Black, zone.Left, y)
                y += hauteur
            End If
            If options.ColHdr2 <> "" Then
                e.Graphics.DrawString(options.ColHdr2, police, Brushes.Black, zone.Left, y)
                y += hauteur
                e.Graphics.DrawLine(Pens.Black, zone.Left, y, zone.Right, y)
                y += hauteur / 2
            End If
            Dim haut As Single = y
            While prochaineLigne < lignes.Count AndAlso y + hauteur <= zone.Bottom
                e.Graphics.DrawString(lignes(prochaineLigne), police, Brushes.Black, zone.Left, y)
                y += hauteur
                prochaineLigne += 1
            End While
            If options.Boxed Then e.Graphics.DrawRectangle(Pens.Black, zone.Left - 2, haut - 2, zone.Width + 4, y - haut + 4)
            e.HasMorePages = prochaineLigne < lignes.Count
            police.Dispose()
        End Sub

    End Class

End Class
