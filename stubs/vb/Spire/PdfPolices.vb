' Helper of the PDF stand-ins (Spire.Pdf, iText): finds the font files PDFsharp embeds. On Windows PDFsharp
' uses the Windows fonts; elsewhere fontconfig (fc-match) names the file of the nearest installed font.
Imports System.IO
Imports PdfSharp.Fonts

Friend Class PdfPolices
    Implements IFontResolver

    Private Shared ReadOnly fichiers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Makes sure PDFsharp can find fonts; call before any drawing.</summary>
    Friend Shared Sub Initialiser()
        SyncLock fichiers
            If GlobalFontSettings.FontResolver IsNot Nothing Then Return
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                GlobalFontSettings.UseWindowsFontsUnderWindows = True
            Else
                GlobalFontSettings.FontResolver = New PdfPolices()
            End If
        End SyncLock
    End Sub

    Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Dim motif As String = familyName & If(bold, ":bold", "") & If(italic, ":italic", "")
        Dim fichier As String = Nothing
        SyncLock fichiers
            If Not fichiers.TryGetValue(motif, fichier) Then
                fichier = ChercherFichier(motif)
                fichiers(motif) = fichier
            End If
        End SyncLock
        If fichier Is Nothing Then Return Nothing
        Return New FontResolverInfo(fichier)
    End Function

    Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
        Return File.ReadAllBytes(faceName)
    End Function

    ' The TrueType file fontconfig picks for the pattern, or Nothing.
    Private Shared Function ChercherFichier(ByVal motif As String) As String
        Try
            Dim psi As New ProcessStartInfo("fc-match", "-f ""%{file}"" """ & motif.Replace("""", "") & ":fontformat=TrueType""")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            psi.CreateNoWindow = True
            Using p As Process = Process.Start(psi)
                Dim chemin As String = p.StandardOutput.ReadToEnd().Trim()
                p.WaitForExit()
                If chemin <> "" AndAlso File.Exists(chemin) Then Return chemin
            End Using
        Catch ex As ComponentModel.Win32Exception
            ' No fontconfig on this machine.
        End Try
        Return Nothing
    End Function
End Class
