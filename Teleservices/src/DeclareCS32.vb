Option Compare Text
Imports System.IO
Imports System.Text

Namespace Global

    ''' <summary>
    ''' Reads and writes the program's ini files under the names and signatures of the kernel32
    ''' profile functions that the code calls. Managed, so it runs where kernel32 does not. Section
    ''' and key names ignore case; the files are read and written in the Windows ANSI code page.
    ''' Declared outside the Teleservices namespace so that a module of the same member names in a
    ''' calling assembly still wins for its unqualified calls.
    ''' </summary>
    Public Module DeclareCS32

        Private ReadOnly verrou As New Object

        Private Function encodageIni() As Encoding
            Try
                Return Encoding.GetEncoding(1252)
            Catch
                Return Encoding.Default
            End Try
        End Function

        Private Function lireLignes(ByVal lpFileName As String) As List(Of String)
            ' Under Mono, File.Exists does not map the backslashes of a Windows path (reading does).
            If String.IsNullOrEmpty(lpFileName) OrElse Not File.Exists(lpFileName.Replace("\"c, Path.DirectorySeparatorChar)) Then Return New List(Of String)
            Return New List(Of String)(File.ReadAllLines(lpFileName, encodageIni()))
        End Function

        Private Function nomSection(ByVal ligne As String) As String
            Dim t As String = ligne.Trim()
            If t.StartsWith("[") AndAlso t.IndexOf("]"c) > 0 Then Return t.Substring(1, t.IndexOf("]"c) - 1).Trim()
            Return Nothing
        End Function

        ''' <summary>
        ''' Value of key in section, or Nothing when the file, the section or the key is missing.
        ''' </summary>
        Private Function lireValeur(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpFileName As String) As String
            Dim dansSection As Boolean = False
            For Each ligne As String In lireLignes(lpFileName)
                Dim s As String = nomSection(ligne)
                If s IsNot Nothing Then
                    dansSection = String.Compare(s, lpApplicationName, True) = 0
                ElseIf dansSection Then
                    Dim p As Integer = ligne.IndexOf("="c)
                    If p > 0 AndAlso String.Compare(ligne.Substring(0, p).Trim(), lpKeyName, True) = 0 Then
                        Dim v As String = ligne.Substring(p + 1).Trim()
                        If v.Length >= 2 AndAlso ((v.StartsWith("""") AndAlso v.EndsWith("""")) OrElse (v.StartsWith("'") AndAlso v.EndsWith("'"))) Then v = v.Substring(1, v.Length - 2)
                        Return v
                    End If
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Copies the value (or lpDefault) into lpReturnedString the way the Windows call fills a
        ''' caller's buffer: at most nSize - 1 characters, then a null character, the rest of the
        ''' buffer unchanged. Returns the number of characters copied.
        ''' </summary>
        Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
            Dim valeur As String
            SyncLock verrou
                If lpApplicationName Is Nothing Then
                    valeur = String.Join(vbNullChar, sections(lpFileName).ToArray())
                ElseIf lpKeyName Is Nothing Then
                    valeur = String.Join(vbNullChar, cles(lpApplicationName, lpFileName).ToArray())
                Else
                    valeur = lireValeur(lpApplicationName, lpKeyName, lpFileName)
                End If
            End SyncLock
            If valeur Is Nothing Then valeur = If(lpDefault, "")
            If nSize <= 0 Then Return 0
            If valeur.Length > nSize - 1 Then valeur = valeur.Substring(0, nSize - 1)
            Dim ancien As String = If(lpReturnedString, "")
            If ancien.Length > valeur.Length + 1 Then
                lpReturnedString = valeur & vbNullChar & ancien.Substring(valeur.Length + 1)
            ElseIf ancien.Length = valeur.Length + 1 Then
                lpReturnedString = valeur & vbNullChar
            Else
                lpReturnedString = valeur
            End If
            Return valeur.Length
        End Function

        ''' <summary>
        ''' The key's value read as a whole number (its leading digits), else nDefault.
        ''' </summary>
        Public Function GetPrivateProfileInt(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
            Dim valeur As String
            SyncLock verrou
                valeur = lireValeur(lpApplicationName, lpKeyName, lpFileName)
            End SyncLock
            If valeur Is Nothing Then Return nDefault
            Dim chiffres As String = ""
            For Each c As Char In valeur.Trim()
                If Char.IsDigit(c) OrElse (chiffres.Length = 0 AndAlso c = "-"c) Then
                    chiffres &= c
                Else
                    Exit For
                End If
            Next
            Dim n As Integer
            If Integer.TryParse(chiffres, n) Then Return n
            Return 0
        End Function

        ''' <summary>
        ''' Writes key=lpString in section, creating the file and section when missing. A Nothing
        ''' lpString removes the key; a Nothing lpKeyName removes the whole section. Returns 1, or 0
        ''' when the file can't be written.
        ''' </summary>
        Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
            Try
                SyncLock verrou
                    Dim lignes As List(Of String) = lireLignes(lpFileName)
                    Dim debut As Integer = -1
                    Dim fin As Integer = lignes.Count
                    For i As Integer = 0 To lignes.Count - 1
                        Dim s As String = nomSection(lignes(i))
                        If s IsNot Nothing Then
                            If debut >= 0 Then
                                fin = i
                                Exit For
                            End If
                            If String.Compare(s, lpApplicationName, True) = 0 Then debut = i
                        End If
                    Next
                    If lpKeyName Is Nothing Then
                        If debut >= 0 Then lignes.RemoveRange(debut, fin - debut)
                    ElseIf debut < 0 Then
                        If lpString IsNot Nothing Then
                            lignes.Add("[" & lpApplicationName & "]")
                            lignes.Add(lpKeyName & "=" & lpString)
                        End If
                    Else
                        Dim trouve As Integer = -1
                        For i As Integer = debut + 1 To fin - 1
                            Dim p As Integer = lignes(i).IndexOf("="c)
                            If p > 0 AndAlso String.Compare(lignes(i).Substring(0, p).Trim(), lpKeyName, True) = 0 Then
                                trouve = i
                                Exit For
                            End If
                        Next
                        If lpString Is Nothing Then
                            If trouve >= 0 Then lignes.RemoveAt(trouve)
                        ElseIf trouve >= 0 Then
                            lignes(trouve) = lpKeyName & "=" & lpString
                        Else
                            ' After the section's last non-empty line.
                            Dim pos As Integer = fin
                            While pos - 1 > debut AndAlso lignes(pos - 1).Trim().Length = 0
                                pos -= 1
                            End While
                            lignes.Insert(pos, lpKeyName & "=" & lpString)
                        End If
                    End If
                    Dim dossier As String = Path.GetDirectoryName(lpFileName)
                    If Not String.IsNullOrEmpty(dossier) AndAlso Not Directory.Exists(dossier) Then Directory.CreateDirectory(dossier)
                    File.WriteAllLines(lpFileName, lignes.ToArray(), encodageIni())
                End SyncLock
                Return 1
            Catch
                Return 0
            End Try
        End Function

        Private Function sections(ByVal lpFileName As String) As List(Of String)
            Dim res As New List(Of String)
            For Each ligne As String In lireLignes(lpFileName)
                Dim s As String = nomSection(ligne)
                If s IsNot Nothing Then res.Add(s)
            Next
            Return res
        End Function

        Private Function cles(ByVal lpApplicationName As String, ByVal lpFileName As String) As List(Of String)
            Dim res As New List(Of String)
            Dim dansSection As Boolean = False
            For Each ligne As String In lireLignes(lpFileName)
                Dim s As String = nomSection(ligne)
                If s IsNot Nothing Then
                    dansSection = String.Compare(s, lpApplicationName, True) = 0
                ElseIf dansSection AndAlso ligne.IndexOf("="c) > 0 Then
                    res.Add(ligne.Substring(0, ligne.IndexOf("="c)).Trim())
                End If
            Next
            Return res
        End Function

    End Module

End Namespace
