Option Strict Off
Option Explicit On

Imports DAO

' The routines of Function_Renamed that its other parts call and no file holds.
Partial Module Function_Renamed

    ''' <summary>Creates the table of the typical prescriptions (ordotype) of a base that lacks it.</summary>
    Public Sub CreerTableOrdoType()
        Try
            mydb.Execute("CREATE TABLE ordotype (id COUNTER PRIMARY KEY, libelle TEXT(100), typeordo TEXT(50), texte MEMO, identuser LONG)")
        Catch ex As Exception
            Divers.Log("CreerTableOrdoType : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Prints a rich text (RTF) on the default printer, or with g_PDFprint into the PDF file
    ''' cheminImpressionPdfTemporaire (the PDF printer's file that its callers then read); False when it could not be printed.</summary>
    Public Function printRTFSimple(ByVal l_rtf As String) As Boolean
        Try
            If g_PDFprint Then Return ImprimanteUtil.imprimerRTF_PDF_Simple(l_rtf, cheminImpressionPdfTemporaire)
            Dim pages As Image() = ImprimanteUtil.RenderToBitmap(l_rtf)
            If pages Is Nothing OrElse pages.Length = 0 Then Return False
            Dim n As Integer = 0
            Using doc As New System.Drawing.Printing.PrintDocument
                AddHandler doc.PrintPage, Sub(s, e)
                                              e.Graphics.DrawImage(pages(n), e.MarginBounds)
                                              n += 1
                                              e.HasMorePages = n < pages.Length
                                          End Sub
                doc.Print()
            End Using
            Return True
        Catch ex As Exception
            Divers.Log("printRTFSimple : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Opens a file with its program (or starts a program) with its arguments and folder.</summary>
    Public Sub LancerProcessSimple(ByVal l_fichier As String, ByVal l_arguments As String, ByVal l_dossier As String)
        ShellExecute(0, "open", l_fichier, l_arguments, l_dossier, 1)
    End Sub

End Module
