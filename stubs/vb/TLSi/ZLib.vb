' Stand-in for TLSi_AssertionLibrary2.ZLib (TLSi_AssertionLibrary2.dll, which can't be had here): the zlib
' calls of the SESAM-Vitale library. Compresses for real (System.IO.Compression's deflate) into a GZIP
' member that carries the file name.
Imports System.IO
Imports System.IO.Compression
Imports System.Text

Namespace TLSi_AssertionLibrary2

    Public Class ZLib

        ''' <summary>Compresses the first longueurEntree bytes of entree as GZIP (with nom as the file name
        ''' when it isn't empty) into sortie; longueurSortie gives the room in sortie and returns the length
        ''' written. Returns 0, or -5 (zlib's buffer error) when sortie is too small.</summary>
        Public Shared Function FISISV_ZLIB_Compresser_buffer_GZIP_Name(ByRef sortie() As Byte, ByRef longueurSortie As Integer,
                                                                       ByVal entree() As Byte, ByVal longueurEntree As Integer,
                                                                       ByVal nom As String) As Integer
            Dim ms As New MemoryStream()
            Dim avecNom As Boolean = Not String.IsNullOrEmpty(nom)
            Dim mtime As Integer = CInt((DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalSeconds)
            ms.Write(New Byte() {&H1F, &H8B, 8, If(avecNom, CByte(8), CByte(0))}, 0, 4)
            ms.Write(BitConverter.GetBytes(mtime), 0, 4)
            ms.Write(New Byte() {0, 255}, 0, 2)
            If avecNom Then
                Dim b() As Byte = Encoding.GetEncoding("iso-8859-1").GetBytes(nom)
                ms.Write(b, 0, b.Length)
                ms.WriteByte(0)
            End If
            Using d As New DeflateStream(ms, CompressionMode.Compress, True)
                d.Write(entree, 0, longueurEntree)
            End Using
            ms.Write(BitConverter.GetBytes(Crc32(entree, longueurEntree)), 0, 4)
            ms.Write(BitConverter.GetBytes(longueurEntree), 0, 4)
            Dim resultat() As Byte = ms.ToArray()
            If sortie Is Nothing OrElse resultat.Length > longueurSortie OrElse resultat.Length > sortie.Length Then Return -5
            Array.Copy(resultat, sortie, resultat.Length)
            longueurSortie = resultat.Length
            Return 0
        End Function

        Private Shared Function Crc32(ByVal data() As Byte, ByVal longueur As Integer) As UInteger
            Dim crc As UInteger = &HFFFFFFFFUI
            For i As Integer = 0 To longueur - 1
                crc = crc Xor data(i)
                For k As Integer = 0 To 7
                    crc = If((crc And 1UI) <> 0UI, (crc >> 1) Xor &HEDB88320UI, crc >> 1)
                Next
            Next
            Return Not crc
        End Function
    End Class

End Namespace
