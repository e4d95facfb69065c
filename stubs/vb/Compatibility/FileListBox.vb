' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.FileListBox (Microsoft.VisualBasic.Compatibility.dll,
' which can't be had here): VB6's FileListBox, a list box showing the files of Path that match Pattern.
Imports System.IO

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FileListBox
        Inherits ListBox

        Private _path As String = ""
        Private _pattern As String = "*.*"

        Public Property Path() As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                _path = value
                Refresh_Files()
            End Set
        End Property

        ''' <summary>One or more patterns separated by ";" (e.g. "*.txt;*.rtf").</summary>
        Public Property Pattern() As String
            Get
                Return _pattern
            End Get
            Set(ByVal value As String)
                _pattern = value
                Refresh_Files()
            End Set
        End Property

        Private Sub Refresh_Files()
            Items.Clear()
            If String.IsNullOrEmpty(_path) OrElse Not Directory.Exists(_path) Then Return
            For Each motif As String In _pattern.Split(";"c)
                If motif.Trim() = "" Then Continue For
                For Each f As String In Directory.GetFiles(_path, motif.Trim())
                    Dim nom As String = System.IO.Path.GetFileName(f)
                    If Not Items.Contains(nom) Then Items.Add(nom)
                Next
            Next
        End Sub
    End Class

End Namespace
