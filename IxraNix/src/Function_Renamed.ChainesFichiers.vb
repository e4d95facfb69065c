' Gathers the module's general helpers: closing the open database connections, slicing and
' substituting text, checking a mod-97 key, switching window transparency, finding or launching
' programs, printing and copying or deleting files and folders. The helpers read shared
' module-level globals such as the connection objects, g_SQL, g_PDFprint, g_textsize and
' Filenameini. A few call each other. GetShortPathName cuts its API buffers through
' StripTerminator. ActiveTransparence sets the layered style and then calls ChangeTransparence,
' which hands alpha 0 to DesactiveTransparence.
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.Runtime.InteropServices
Imports System.IO
Imports Teleservices.structures_publiques_generalesVB
Imports Teleservices.Publiques

Partial Module Function_Renamed
    Public Sub fermer_les_bases_de_données()
        Dim rep As String

        ' The wait cursor stays on while connections close and is reset at the end. Each group of
        ' closes has its own Try, so a failure in one group does not stop the later groups. Inside
        ' a group, a failure skips the rest of that group.
        Cursor.Current = Cursors.WaitCursor
        rep = ""
        Try
            If Not mydb Is Nothing Then
                mydb.Close()
                mydb = Nothing
                Dim dbOpenSnapshot As Object = False
            End If
            If Not mydbc Is Nothing Then
                mydbc.Close()
                mydbc = Nothing
            End If
            If g_lienagenda Then
                If Not mydbag Is Nothing Then
                    mydbag.Close()
                    mydbag = Nothing
                End If
            End If
        Catch ex As Exception
        End Try
        Try
            If g_ag2035 Then
                ' Whether g_banque ends in "MDB", in any letter case, decides whether db7 or db is
                ' closed.
                If Microsoft.VisualBasic.Right(UCase(g_banque), 3) = "MDB" Then
                    db7.Close()
                Else
                    db.Close()
                End If
            End If
        Catch ex As Exception
        End Try


        Try
            If Not BioBd Is Nothing Then
                ' BioBd is set to Nothing even when Close throws, so later checks see it as
                ' closed.
                Try
                    BioBd.Close()
                    BioBd = Nothing
                Catch
                    BioBd = Nothing
                End Try

            End If
        Catch
        End Try
        Try
            If g_SQL Then
                g_WS.Close()
                g_WS = Nothing
            End If
        Catch ex As Exception
        End Try

        Cursor.Current = Cursors.Default
    End Sub
    Public Function replace_chaine(ByVal l_str0 As String, ByVal l_str1 As String, ByVal l_str2 As String) As String
        Dim str As String
        Dim pos_point As String

        ' Worked example: replacing "-" with "+" in "a--b" first finds position 2. Left gives "a",
        ' Right gives "-b", so the result is "a+-b". The next pass gives "a++b".
        str = l_str0
        pos_point = ""
        ' Loops until no occurrence of l_str1 is left, so text inserted by l_str2 is searched
        ' again, unless l_str2 itself contains l_str1.
        If l_str1 = "" Then
            Return (str)
        End If
        Dim debut As Integer = 1
        While (InStr(debut, str, l_str1) <> 0)
            pos_point = InStr(debut, str, l_str1)
            str = Left(str, pos_point - 1) + l_str2 + Right(str, Len(str) - (pos_point + (Len(l_str1) - 1)))
            ' When the replacement contains the search text, the search restarts after the
            ' inserted text; replacing "a" with "aa" in "ab" gives "aab" and stops. Otherwise
            ' debut stays at 1 and every pass searches from the start.
            If InStr(l_str2, l_str1) <> 0 Then debut = CInt(pos_point) + Len(l_str2)
        End While

        Return (str)
    End Function
    Public Function replace_all(ByVal l_str0 As String, ByVal l_str1 As String) As String
        Dim l_remp As String
        Dim i As Long

        l_remp = ""
        ' The result repeats l_str1 once per character of l_str0, so ("abc", "*") gives "***".
        For i = 1 To Len(l_str0)
            l_remp = l_remp + l_str1
        Next i
        Return (l_remp)
    End Function
    Public Function replaceword(ByVal l_str1 As String, ByVal l_str2 As String, ByVal l_word As String) As String
        Dim pos_point As String

        pos_point = ""
        ' Only the first occurrence is replaced. When l_word is absent, the result is l_str2
        ' alone, not l_str1.
        pos_point = InStr(l_str1, l_word)
        If pos_point <= 0 Then
            Return (l_str2)
        Else
            Return Left(l_str1, pos_point - 1) + l_str2 + Right(l_str1, Len(l_str1) - (pos_point + (Len(l_word) - 1)))
        End If
    End Function
    Public Function findword(ByVal l_word As String, ByVal l_str1 As String) As Boolean
        Dim pos_point As String

        pos_point = ""
        ' InStr returns 1 for an empty l_word, so an empty word counts as found.
        pos_point = InStr(l_str1, l_word)
        If pos_point <= 0 Then
            Return (False)
        Else
            Return (True)
        End If

    End Function
    Public Function replaceword_Rev(ByVal l_str1 As String, ByVal l_str2 As String, ByVal l_word As String) As String
        Dim pos_point As String

        ' Same as replaceword, but InStrRev picks the last occurrence.
        pos_point = InStrRev(l_str1, l_word)
        If pos_point <= 0 Then
            Return (l_str2)
        Else
            Return Left(l_str1, pos_point - 1) + l_str2 + Right(l_str1, Len(l_str1) - (pos_point + (Len(l_word) - 1)))
        End If
    End Function

    Public Function recheche_CP(ByVal l_str1 As String) As Integer
        Dim j As Integer
        Dim k As Object
        ' Searches for a space followed by exactly five digits and then another space, and returns
        ' the position of the first digit, or 0. For "PARIS 75001 X", k = 7: digits fill positions
        ' 7 to 11, j ends at 12 = k + 5, and position 12 is a space, so the result is 7.
        For k = 2 To Len(Trim(l_str1))
            If IsNumeric(Mid(l_str1, k, 1)) And Mid(l_str1, k - 1, 1) = " " Then
                For j = k To k + 4
                    If Not IsNumeric(Mid(l_str1, j, 1)) Then
                        ' On a non-digit, k jumps forward and j is pushed past the loop end, so
                        ' the j = k + 5 test fails and the scan resumes after that point.
                        k = j
                        j = k + 6
                    Else
                    End If
                Next
                If j = k + 5 Then
                    ' A sixth digit at position k + 5 makes this test fail, so longer digit runs
                    ' are not returned.
                    If Mid(l_str1, j, 1) = " " Then
                        Return (k)
                    End If
                End If
            End If
        Next
        Return (0)
    End Function

    Public Function supp_saut(ByVal l_txt As Object, Optional ByVal l_remp As String = "") As String
        ' An empty l_remp becomes a space, "rien" becomes nothing, and any other value is used as
        ' given.
        Select Case l_remp
            Case ""
                l_remp = " "
            Case "rien"
                l_remp = ""
        End Select
        Dim ix As Short
        Dim resultat As String
        resultat = ""
        For ix = 1 To Len(l_txt)
            ' CR characters are dropped and each LF becomes l_remp, so a CRLF pair turns into a
            ' single replacement: "a" CRLF "b" gives "a b".
            If Mid(l_txt, ix, 1) <> vbCr And Mid(l_txt, ix, 1) <> vbLf Then
                resultat = resultat & Mid(l_txt, ix, 1)
            Else
                If Mid(l_txt, ix, 1) <> vbCr Then
                    resultat = resultat & l_remp
                End If
            End If
        Next
        Return (resultat)
    End Function
    Public Function findexename(ByVal filesource As String) As String
        Dim Response As Integer
        Dim file As String = ""
        Dim i As Short
        Dim i_len As Short
        Dim cha As String
        Dim temp, R As String
        Dim R_len As Short, uare As Short
        Dim long_path As String
        findexename = ""
        long_path = Space(255)
        uare = 2
        R_len = 2
        temp = Trim(filesource)
        R = ""
        ' FindExecutable fills long_path with a null-terminated path. Return values of 32 or less
        ' mean failure and leave the result empty.
        Response = FindExecutable(temp, R, long_path)
        Select Case Response
            Case Is <= 32
            Case Else
                file = Trim(long_path)
                i_len = Len(file)
                For i = 1 To i_len
                    cha = Mid(file, i, 1)
                    ' Only the text before the first null character is kept.
                    If Asc(cha) = 0 Or cha = "" Then
                        findexename = Left(file, i - 1)
                        i = i_len
                    End If
                Next i
        End Select
        Return (findexename)
    End Function
    Public Function is_form_load(ByVal vname As String, Optional ByVal v_Or_Hide As Boolean = False) As Boolean
        Dim retour As Object = False
        Try
            ' Matches on the form's Name property. Any exception during the scan leaves the result
            ' False.
            For Each fonctul As Form In System.Windows.Forms.Application.OpenForms()
                If vname = fonctul.Name Then
                    retour = True
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        Return (retour)
    End Function
    Public Function is_form_child_load() As Boolean
        Dim i As Object, bool_ch As Boolean

        bool_ch = False
        ' True only if a form with one of these seven names is open and its IsAccessible property
        ' is set.
        For i = 0 To System.Windows.Forms.Application.OpenForms.Count - 1
            Select Case System.Windows.Forms.Application.OpenForms.Item(i).Name
                Case "Form3", "Form4ord", "Bio_Form", "Form5cer", "Form6cor", "Form7cou", "Form8cro"
                    If System.Windows.Forms.Application.OpenForms.Item(i).IsAccessible Then
                        bool_ch = True : Exit For
                    End If
            End Select
        Next
        Return (bool_ch)
    End Function
    Public Sub ActiveTransparence(ByRef Fenêtre As Form, ByVal AlphaInit As Byte)

        On Error GoTo erreur

        ' Adds the layered extended style (WS_EX_LAYERED) that SetLayeredWindowAttributes needs,
        ' then applies the starting alpha.
        SetWindowLong(Fenêtre.Handle.ToInt32, -20, GetWindowLong(Fenêtre.Handle.ToInt32, -20) Or &H80000)

        ChangeTransparence(Fenêtre, AlphaInit)
        Exit Sub

erreur:

    End Sub
    Public Sub DesactiveTransparence(ByRef Fenêtre As Form)

        On Error Resume Next

        SetWindowLong(Fenêtre.Handle.ToInt32, -20, GetWindowLong(Fenêtre.Handle.ToInt32, -20) And Not &H80000)

    End Sub
    Public Sub ChangeTransparence(ByRef Fenêtre As Form, ByVal Alpha As Byte)

        On Error GoTo erreur

        ' Alpha 0 removes the layered style, so the window becomes fully opaque instead of
        ' invisible. Values 1 to 255 set the opacity, and 255 is fully opaque.
        If Alpha = 0 Then
            DesactiveTransparence(Fenêtre)
            Exit Sub
        End If

        ' Flag 2 (LWA_ALPHA) makes the alpha byte apply to the whole window. The colour key
        ' argument of 0 has no effect.
        SetLayeredWindowAttributes(Fenêtre.Handle.ToInt32, 0, Alpha, 2)
        Exit Sub

erreur:

    End Sub

    Public Sub shellactivate(ByVal vpathexe As String, ByVal vnameapp As String, ByVal exetype As Short, ByVal vstate As Short)
        Try
            Dim processID, retval As Integer
            Dim path, ext, namebis As String
            Dim p() As Process
            p = Process.GetProcesses
            For Each x As Process In p
                ' A running process whose main window title starts with vnameapp is brought back
                ' instead of a new one being started. An empty vnameapp matches the first process
                ' listed.
                If Microsoft.VisualBasic.Left(x.MainWindowTitle, Len(vnameapp)) = vnameapp Then
                    If vstate = 4 Then vstate = 3
                    ' The window is hidden, shown again and then given vstate, with 4 remapped to
                    ' 3 here.
                    retval = (ShowWindow((x.MainWindowHandle), 0))
                    retval = (ShowWindow((x.MainWindowHandle), 5))
                    retval = (ShowWindow((x.MainWindowHandle), vstate))
                    Exit Sub
                End If
            Next
            ' Before Shell, 4 is remapped to 1 instead.
            If vstate = 4 Then vstate = 1
            If exetype = 1 Then
                ' For exetype 1, the working directory is moved to the program's location before
                ' launch and reset to the root afterwards.
                ChDrivechrdir(vpathexe)
            End If
            processID = Shell(vpathexe, vstate, False)
            If exetype = 1 Then
                ChDir("\")
            End If

            Cursor.Current = Cursors.WaitCursor

            ' minute2(2) runs between the launch and AppActivate. A failed activation is ignored.
            minute2(2)

            Try
                AppActivate(vnameapp)
            Catch ex As Exception
            End Try
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MsgBox("Une erreur s'est produite :  " & ex.Message & vbLf & vbCr & "Chargement de '" & vpathexe & "' annulée.", MsgBoxStyle.Exclamation, "Attention")
        End Try
    End Sub
    Public Sub direct_print(ByVal l_tt As String, ByVal l_file As String)
        Dim r As Object, finish As String = ""
        g_directprint = False
        If l_tt <> "" Then
            ' A non-empty l_tt is passed to executefichier with " /p" and the quoted file path as
            ' arguments.
            executefichier(l_tt, " /p """ & l_file & """", Val(MDIForm1.Handle.ToInt32))
        Else
            If g_PDFprint Then
                ' FileShare.ReadWrite lets the file be read even while another handle still has it
                ' open for writing.
                Dim fst As IO.FileStream = System.IO.File.Open(l_file, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Dim doc As String = StreamUtil.GetStandardStringFromStream(fst, False)
                fst.Close()

                If printRTFSimple(doc) Then

                End If
            Else
                ' Without a program or the g_PDFprint flag, the shell's "print" verb prints the
                ' file with its associated application.
                r = ShellExecute(0, "print", l_file, "", "", 0)
            End If
        End If
        Exit Sub
        Resume Next
    End Sub

    Public Sub convert_RTF_PDF(ByVal filename As String)

    End Sub
    Public Function sizetextmax(ByVal texte As String) As String

        ' Text is cut to at most g_textsize characters.
        If Len(texte) >= g_textsize Then
            sizetextmax = Left(texte, g_textsize)
        Else
            sizetextmax = texte
        End If

        Return (sizetextmax)
    End Function
    Public Function StripTerminator(ByVal strString As String) As String

        Dim intZeroPos As Short
        ' Keeps everything before the first null character. A string without one is returned
        ' unchanged.
        intZeroPos = InStr(strString, vbNullChar)

        If intZeroPos > 0 Then
            StripTerminator = Left(strString, intZeroPos - 1)
        Else
            StripTerminator = strString
        End If
    End Function

    Public Function controlecleassure(ByVal matricule As String, ByVal cle As Short) As Short

        ' The length check runs on the raw matricule before cleaning, so it needs at least 13
        ' characters there.
        If Len(matricule) < 13 Then
            Return (-1)
        End If
        Dim mtrcle As String, digit As Int64, dividende As Short
        mtrcle = matricule
        ' "2A" and "2B" become "19" and "18" before non-digits are stripped, so those letter pairs
        ' still add digits to the number.
        mtrcle = mtrcle.Replace("2A", "19")
        mtrcle = mtrcle.Replace("2B", "18")

        ' For Each walks the original string while Replace removes every copy of the current
        ' character from mtrcle.
        For Each c As Char In mtrcle
            If Not Char.IsLetterOrDigit(c) Then mtrcle = mtrcle.Replace(c, "")
        Next

        '******Suppression de tt les caractère non numérique
        For Each c As Char In mtrcle
            If Not Char.IsDigit(c) Then mtrcle = mtrcle.Replace(c, "")
        Next

        If Not IsNumeric(mtrcle) Then
            Return (-1)
        End If
        digit = Convert.ToInt64(mtrcle)
        ' The expected key is 97 minus the number mod 97, so it lies from 1 to 97. For
        ' 1234567890123, the number mod 97 is 86 and the key is 11.
        dividende = 97 - (digit Mod 97)
        ' The result is 0 when cle matches the key and -1 otherwise.
        If cle = dividende Then
            Return (0)
        Else
            controlecleassure = -1
            cle = dividende
        End If
        Return (controlecleassure)
    End Function
    Public Sub WritePPS(ByVal l_appnameini As String, ByVal l_keyname As String, ByVal l_param As Object)
        Dim result As Short

        ' Writes the trimmed value under l_keyname in section l_appnameini of the file
        ' Filenameini. The API result is not checked.
        result = WritePrivateProfileString(l_appnameini, l_keyname, Trim(l_param), Filenameini)
    End Sub
    Public Function jusqua(ByVal txt As String, ByVal lt As String) As String
        Dim j As Integer, dst_txt As String

        dst_txt = ""
        If txt = "" Then
            Return ("")
        End If
        ' Returns the trimmed text before the first lt, or the whole trimmed text when lt is
        ' absent: jusqua(" ab:cd", ":") gives "ab".
        For j = 1 To Len(txt)
            If Mid(txt, j, 1) <> lt Then
                dst_txt = dst_txt + Mid(txt, j, 1)
            Else

                Exit For

            End If
        Next
        Return (Trim(dst_txt))
    End Function
    Public Function jusquainverse(ByVal txt As String, ByVal lt As String) As String
        Dim j As Integer, dst_txt As String

        dst_txt = ""
        If txt = "" Then
            Return ("")
        End If
        dst_txt = Trim(txt)
        ' Drops characters from the end until the last one is lt, keeping that lt. "a/b/c" with
        ' "/" gives "a/b/". Without any lt, everything is dropped and "" is returned.
        For j = 1 To Len(Trim(txt))
            If Mid(txt, Len(dst_txt), 1) <> lt Then
                dst_txt = Left(dst_txt, Len(dst_txt) - 1)
            Else

                Exit For

            End If
        Next
        Return (Trim(dst_txt))
    End Function
    Public Sub repfilescopy(ByVal filessource As String, ByVal filesdest As String)
        Dim i As Short
        Dim filessource1, filesdest1 As String

        Dim nbrfiles As Short
        ' The MDIForm1 file list is pointed at the source folder and supplies the names to copy.
        ' Only files in that list are copied, not subfolders.
        MDIForm1.File1.Path = filessource
        nbrfiles = MDIForm1.File1.Items.Count
        If Microsoft.VisualBasic.Right(filessource, 1) <> "\" Then
            filessource = (filessource & "\")
        End If
        If Microsoft.VisualBasic.Right(filesdest, 1) <> "\" Then
            filesdest = (filesdest & "\")
        End If
        For i = 1 To nbrfiles
            filessource1 = filessource & MDIForm1.File1.Items(i - 1)
            filesdest1 = filesdest & MDIForm1.File1.Items(i - 1)
            copyfile(filessource1, filesdest1, 0)
        Next

    End Sub
    Public Sub CopyDir(ByVal fromDirPath As String, ByVal toDirPath As String)
        ' toDirPath must be non-empty, since its last character is read.
        If toDirPath.Chars(toDirPath.Length - 1) <> IO.Path.DirectorySeparatorChar Then _
            toDirPath &= IO.Path.DirectorySeparatorChar
        If Not IO.Directory.Exists(toDirPath) Then IO.Directory.CreateDirectory(toDirPath)
        For Each f As String In IO.Directory.GetFileSystemEntries(fromDirPath)
            ' Subfolders are copied recursively. Files overwrite existing ones, and a failed file
            ' copy is skipped without stopping the rest.
            If IO.Directory.Exists(f) Then
                CopyDir(f, toDirPath & IO.Path.GetFileName(f))
            Else
                Try
                    IO.File.Copy(f, toDirPath & IO.Path.GetFileName(f), True)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
    Public Sub killrep(ByVal rep As String)
        Dim tmp As String
        tmp = ""
        On Error Resume Next
        ' rep is joined directly to the file names, so it must end with a separator. Read-only,
        ' hidden and system files are included, and their attributes are cleared so Kill can
        ' remove them.
        tmp = Dir(rep & "*.*", FileAttribute.ReadOnly Or FileAttribute.Hidden Or FileAttribute.System)
        Do While Len(tmp) > 0
            SetAttr(rep & tmp, vbNormal)
            Kill(rep & tmp)
            tmp = Dir()
        Loop
        ' RmDir removes the folder only once it is empty. Subfolders are not deleted, and any
        ' failure is ignored through On Error Resume Next.
        RmDir(rep)
    End Sub
    Public Function TantQueMajuscule(ByVal l_text As String) As String
        Dim k As Integer
        Dim caractere As String, resultat As String

        resultat = ""
        For k = 1 To Len(l_text)
            caractere = (Mid(l_text, k, 1))
            ' Any character equal to its upper case passes, including digits, spaces and
            ' punctuation. "12 Ab" gives "12 A".
            If caractere = UCase(caractere) Then
                resultat = resultat + caractere
            Else
                Exit For
            End If
        Next
        Return (resultat)
    End Function
    Public Function isdir(ByVal chemin As String) As String

        On Error GoTo erreur

        ' Returns chemin when Dir finds a match with the Directory attribute included, and ""
        ' otherwise.
        If Dir(chemin, FileAttribute.Directory) <> "" Then
            isdir = chemin
        Else
            isdir = ""
        End If
        Exit Function
erreur:

        chemin = ""
        Resume Next

    End Function
    Public Function apres(ByVal txt As String, ByVal lt As String) As String
        Dim j As Short, dst_txt As String
        dst_txt = ""
        If txt = "" Then
            Return ("")
        End If

        ' dst_txt collects the text up to and including the first lt. What follows it is returned:
        ' apres("ab:cd", ":") gives "cd". When lt is absent the lengths match and the whole text
        ' is returned.
        For j = 1 To Len(txt)
            If Mid(txt, j, 1) <> lt Then
                dst_txt = dst_txt + Mid(txt, j, 1)
            Else
                dst_txt = dst_txt + Mid(txt, j, 1)
                Exit For

            End If
        Next
        If Len(txt) = Len(dst_txt) Then
            Return (txt)
        Else
            Return ((Right(txt, Len(txt) - Len(dst_txt))))
        End If
    End Function
    Public Function GetShortPathName(ByVal strLongPath As String) As String

        Dim strShortPath As String
        Dim lngRtnVal As Integer

        strShortPath = Space(300)

        On Error GoTo 0

        ' The API writes into a 300-character buffer. A return of 0 signals failure, and the long
        ' path is then returned instead, cut at any null character.
        lngRtnVal = OSGetShortPathName(strLongPath, strShortPath, 300)

        If lngRtnVal = 0 Then
            GetShortPathName = StripTerminator(strLongPath)
        Else
            GetShortPathName = StripTerminator(strShortPath)
        End If
    End Function

End Module
