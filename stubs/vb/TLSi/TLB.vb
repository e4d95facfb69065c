' Stand-in for TLB.TLB_Outils (the TLB helper library, which can't be had here; its TLB_IxraNix class is the
' project's own, in Teleservices/src/TLB_IxraNix.vb): the file tools the program calls.
Imports System.IO

Namespace TLB

    Public Class TLB_Outils

        ''' <summary>"C:\dir\file.txt" gives path "C:\dir\" (trailing backslash kept), FileName "file" and
        ''' ext "txt"; a dot before the last backslash is no extension.</summary>
        Public Sub DecomposerChemin(ByVal filepath As String, ByRef path As String, ByRef FileName As String, ByRef ext As String)
            Dim posslash As Integer = InStrRev(filepath, "\")
            path = If(posslash = 0, "", Left(filepath, posslash))
            Dim posdot As Integer = InStrRev(filepath, ".")
            If posdot < posslash Then posdot = 0
            ext = If(posdot = 0, "", Mid(filepath, posdot + 1))
            FileName = Mid(filepath, posslash + 1, If(posdot = 0, Len(filepath), posdot - 1) - posslash)
        End Sub

        ''' <summary>Deletes the folder with all it holds; a missing folder is no error.</summary>
        Public Sub SuppressionDossier(ByVal dossier As String)
            If Directory.Exists(dossier) Then Directory.Delete(dossier, True)
        End Sub

        ''' <summary>Shows the current error (Err) to the user.</summary>
        Public Sub AfficherErreur()
            If Err.Number <> 0 Then MsgBox("Erreur " & Err.Number & " : " & Err.Description, MsgBoxStyle.Exclamation)
        End Sub
    End Class

End Namespace
