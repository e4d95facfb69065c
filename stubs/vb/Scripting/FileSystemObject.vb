' Stand-in for the Windows Scripting Runtime (scrrun.dll, ProgId "Scripting.FileSystemObject"), which
' can't be had here: the members the program calls, working on real files through System.IO.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return File.Exists(FileSpec)
        End Function

        Public Function CreateTextFile(ByVal FileName As String, Optional ByVal Overwrite As Boolean = True) As TextStream
            If Not Overwrite AndAlso File.Exists(FileName) Then Throw New IOException("File already exists: " & FileName)
            Return New TextStream(New StreamWriter(FileName, False))
        End Function
    End Class

    Public Class TextStream
        Private ReadOnly writer As StreamWriter

        Friend Sub New(ByVal w As StreamWriter)
            writer = w
        End Sub

        Public Sub WriteLine(Optional ByVal Text As String = "")
            writer.WriteLine(Text)
        End Sub

        Public Sub Close()
            writer.Close()
        End Sub
    End Class

End Namespace
