' Stand-in for Spire.Doc (a commercial word-processing library, which can't be had here): an RTF document
' turned into page pictures. The text is read from the RTF by a RichTextBox and laid out in its plain form
' on A4 pages at 96 dpi with 2 cm margins (the RTF's fonts and layout are not kept).
Imports System.IO

Namespace Spire.Doc.Documents

    Public Enum ImageType
        Bitmap
    End Enum

End Namespace

Namespace Spire.Doc

    Public Class Document
        Private texte As String = ""
        Private police As Font = SystemFonts.DefaultFont

        Public Sub LoadRtf(ByVal flux As Stream)
            Using lecteur As New StreamReader(flux, Text.Encoding.ASCII)
                Using rtb As New RichTextBox()
                    rtb.Rtf = lecteur.ReadToEnd()
                    texte = rtb.Text
                    If rtb.Font IsNot Nothing Then police = rtb.Font
                End Using
            End Using
        End Sub

        ''' <summary>One picture per A4 page of text.</summary>
        Public Function SaveToImages(ByVal type As Documents.ImageType) As Image()
            Const largeur As Integer = 794, hauteur As Integer = 1123, marge As Integer = 76
            Dim pages As New List(Of Image)
            Dim reste As String = texte
            Dim fmt As New StringFormat(StringFormat.GenericTypographic)
            fmt.Trimming = StringTrimming.Word
            Do
                Dim bmp As New Bitmap(largeur, hauteur)
                bmp.SetResolution(96, 96)
                Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    Dim zone As New RectangleF(marge, marge, largeur - 2 * marge, hauteur - 2 * marge)
                    Dim car As Integer, lignes As Integer
                    g.MeasureString(reste, police, zone.Size, fmt, car, lignes)
                    g.DrawString(reste.Substring(0, car), police, Brushes.Black, zone, fmt)
                    reste = reste.Substring(car)
                    If car = 0 Then reste = ""
                End Using
                pages.Add(bmp)
            Loop While reste.Trim() <> ""
            Return pages.ToArray()
        End Function
    End Class

End Namespace
