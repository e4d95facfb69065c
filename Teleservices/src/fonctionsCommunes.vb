' Shared helpers for a Windows Forms application: time conversion, progress bar setup, logging of
' the active form, window placement, path splitting, launching external programs, string
' normalization, defaults for null DAO field values, and key computations for a 13-character
' identifier and a hash-derived number. Most routines stand alone. chgconvc must run before convc
' is read, and FrequenceClock must be set before CalculTempsEnMs is called. ouvrirCheminDansListe
' relies on DecomposerChemin and execution_synchrone, and calculer_insc chains controlecleassure,
' normalizepourinsc (built on normalizeSansAccent) and hextoint. Option Compare Text makes every
' string equality test in this module case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Public Module fonctionsCommunes

    ''' <summary>
    ''' Lookup table indexed by a character code from 0 to 255, filled only by chgconvc; until that
    ''' runs, every entry is 0.
    ''' </summary>
    Public convc(255) As Short

    Public FlgDev As Boolean
    ''' <summary>
    ''' Counter frequency divided into the tick counts in CalculTempsEnMs; it must be set before
    ''' that call, otherwise the division fails and the result is 0.
    ''' </summary>
    Public FrequenceClock As Decimal

    Public Declare Function QueryPerformanceCounter Lib "kernel32" (ByRef lpPerformanceCount As Long) As Integer
    Public Declare Function QueryPerformanceFrequency Lib "kernel32" (ByRef lpFrequency As Long) As Integer

    ''' <summary>
    ''' One FileSystemObject instance, created when the module is first used and shared by all
    ''' callers.
    ''' </summary>
    Public Fso As Scripting.FileSystemObject = New Scripting.FileSystemObject
    'Retourne une info sur la fenêtre mère, adjacente ou précédente
    Private Const GW_HWNDPREV As Short = 3
    'Retourne la fenêtre enfant
    Private Const GW_CHILD As Short = 5

    Public Declare Function GetWindowRect Lib "USER32" (ByVal hWnd As IntPtr, ByRef rect As Rectangle) As Boolean

    Public Declare Function GetWindow Lib "USER32" (ByVal hWnd As IntPtr, ByVal uCmd As Integer) As IntPtr
    Public Declare Function IsWindowVisible Lib "USER32" (ByVal hWnd As IntPtr) As Boolean
    Public Declare Function IntersectRect Lib "USER32" (ByRef lprcDst As Rectangle, ByRef lprcSrc1 As Rectangle, ByRef lprcSrc2 As Rectangle) As Boolean
    Public Declare Function GetWindowText Lib "user32.dll" Alias "GetWindowTextA" (ByVal hWnd As IntPtr, ByVal lpString As String, ByVal cch As Integer) As Integer
    Public Declare Function GetWindowTextLength Lib "user32.dll" Alias "GetWindowTextLengthA" (ByVal hWnd As IntPtr) As Integer
    Public Declare Function GetForegroundWindow Lib "user32" () As IntPtr

    Public Const id_arret As Short = 1
    Public Const id_arreTMessage As Short = 2
    Public Const id_arret_continue As Short = 3


    ''' <summary>
    ''' ByRef is not needed, since the argument is only read.
    ''' </summary>
    Public Function CalculTempsEnMs(ByRef TempsPerformanceCount As Decimal) As Integer
        '  TempsPerformanceCount est obtenu avec QueryPerformance Counter 
        '  si accuracy est inf à 5 dans les comptages, 
        '    utiliser le clock du processeur (bypass l'overhead de l'API) avec QueryPerformanceCounter_Low5
        ' TempsPerformanceCount est en cycles, Frequence est le reciproque d'un cycle
        ' On calcule le temps en millisecondes : TempsPerformanceCount/frequence 
        ' la valeur est en secondes, on multiplie par 1000 pour le tps en msc 
        ' prevent for Divisions by zero
        On Error Resume Next
        ' Example: 3,000,000 ticks at a frequency of 10,000,000 gives 0.3 s, so 300 ms. On a zero
        ' frequency or an Integer overflow, the error is skipped and the function keeps its
        ' default of 0.
        CalculTempsEnMs = CInt((TempsPerformanceCount / FrequenceClock) * 1000)

    End Function

    ''' <summary>
    ''' Resets the bar's range to NumMin..NumMax, puts it at its minimum and repaints it and its
    ''' form so the change shows before a long loop starts.
    ''' </summary>
    Public Sub InitProgressBar(ByVal NumMax As Integer, ByRef ProgressBar As ProgressBar, Optional ByVal NumMin As Integer = 0)
        Dim wProgressBar As ProgressBar = ProgressBar
        If Not ProgressBar Is Nothing Then
            ' Any exception in the setters, for instance an out-of-range bound, is skipped and the
            ' remaining lines still run.
            On Error Resume Next
            ' On ne peut pas avoir min > max à un instant t, là où la version VB6 n'avait pas ce comportement
            wProgressBar.Minimum = 0
            wProgressBar.Minimum = NumMin
            wProgressBar.Maximum = 1
            wProgressBar.Maximum = NumMax
            wProgressBar.Visible = True
            wProgressBar.Value = wProgressBar.Minimum
            wProgressBar.Refresh()
            ' FindForm returns Nothing when the bar is not on a form; the error that follows is
            ' skipped by the On Error above.
            wProgressBar.FindForm.Refresh()
        End If
        wProgressBar = Nothing
    End Sub



    ''' <summary>
    ''' Writes one log line naming the active form, its active control and the given text, using
    ''' "???" when the text is empty. It writes only when a form is active and the logging object
    ''' exists.
    ''' </summary>
    Sub StopDev(Optional ByRef TexteJournal As String = "")

        Dim Titre As String
        Dim Controle As String
        Dim Libelle As String
        Dim EtatSortie As String

        EtatSortie = "stopdev - "
        Try
            Titre = "???"
            If Form.ActiveForm IsNot Nothing Then
                Titre = Form.ActiveForm.Name
                Controle = ""
                If Form.ActiveForm.ActiveControl IsNot Nothing Then Controle = Form.ActiveForm.ActiveControl.Name

                EtatSortie &= "Form active: " & Titre & " - "
                Titre = "???"
                ' Titre now holds the control name, or "" when the form has no active control.
                Titre = Controle

                EtatSortie &= "Control actif: " & Titre & " - "
                If TexteJournal = "" Then
                    Libelle = "???"
                Else
                    Libelle = TexteJournal
                End If
                EtatSortie &= "Libelle: " & Libelle
                EtatSortie &= vbCrLf

                If Not structures_publiques_generalesVB.teleservices_librairie Is Nothing Then structures_publiques_generalesVB.teleservices_librairie.ajouteLogApplication(EtatSortie)
            End If
            If FlgDev Then
            End If
            ' Normal exit; the second Try below is reached only when the first block threw, and it
            ' logs whatever EtatSortie held at that point.
            Exit Sub
        Catch ex As Exception
            ' il y a un problème durant l'accès au formulaire appAppMovAVb* charger après .. il y a qqs fois cela
        End Try

        ' ajout syslog aussi 
        Try
            If Not structures_publiques_generalesVB.teleservices_librairie Is Nothing Then structures_publiques_generalesVB.teleservices_librairie.ajouteLogApplication(EtatSortie)
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Builds a parenthesised WHERE fragment over successive calls. Example: "" with "a=1" gives "
    ''' (a=1"; then operator "AND" with "b=2" gives " (a=1 AND b=2"; then a DBNull piece closes it
    ''' as " (a=1 AND b=2)". DBNull on an empty clause returns "".
    ''' </summary>
    Function AddWhereClause(ByRef pWhereClause As String, ByRef pOperator As Object, ByRef pWhereClauseToAdd As Object) As String


        If IsDBNull(pWhereClauseToAdd) Then
            If Len(pWhereClause) = 0 Or IsDBNull(pWhereClause) Then
                AddWhereClause = ""
            Else
                AddWhereClause = pWhereClause & ")"
            End If

        Else
            If Len(pWhereClause) = 0 Or IsDBNull(pWhereClause) Then
                AddWhereClause = " ("
            Else
                AddWhereClause = pWhereClause & " " & pOperator & " "
            End If
            AddWhereClause = AddWhereClause & pWhereClauseToAdd
        End If

    End Function

    ''' <summary>
    ''' idModif packs flags: +40 cuts the string at the first null char, +20 keeps trailing spaces
    ''' (otherwise RTrim), +10 turns underscores into spaces. The remainder 0 to 4 picks unchanged,
    ''' upper, lower, capitalised or accent-free. Example: 31 keeps spaces, replaces underscores,
    ''' then uppercases. The caller's variable is decremented, because the argument is ByRef.
    ''' </summary>
    Public Function Reduc(ByVal t As Object, Optional ByRef idModif As Short = 0) As String
        Dim pos As Short
        Dim chaine As String

        If t Is Nothing Then
            Reduc = ""
        Else
            ' Types not listed, such as Long, return "", as does Nothing.
            Select Case VarType(t)
                Case VariantType.Short, VariantType.Integer, VariantType.Single, VariantType.Double, VariantType.Boolean, VariantType.Decimal, VariantType.Byte
                    Reduc = CStr(t)
                Case VariantType.Date
                    Reduc = CStr(t)
                Case VariantType.String
                    chaine = CStr(t)
                    If idModif >= 40 Then
                        pos = InStr(chaine, vbNullChar)
                        If pos > 0 Then chaine = Left(chaine, pos - 1)
                        idModif = idModif - 40
                    End If
                    If idModif >= 20 Then
                        idModif = idModif - 20
                    Else
                        chaine = RTrim(chaine)
                    End If
                    If idModif >= 10 Then
                        idModif = idModif - 10
                        ' Each underscore becomes one space, so the length and the loop bound stay
                        ' the same.
                        For pos = 1 To Len(chaine)
                            If Mid(chaine, pos, 1) = "_" Then chaine = Mid(chaine, 1, pos - 1) & " " & Mid(chaine, pos + 1)
                        Next
                    End If
                    Select Case idModif
                        Case 0
                            Reduc = chaine
                        Case 1
                            Reduc = UCase(chaine)
                        Case 2
                            Reduc = LCase(chaine)
                        Case 3
                            Reduc = UCase(Mid(chaine, 1, 1)) & LCase(Mid(chaine, 2))
                        Case 4
                            Reduc = StringUtil.EffaceAccent(chaine)
                        Case Else
                            Reduc = ""
                    End Select
                Case Else
                    Reduc = ""
            End Select
        End If
    End Function

    ''' <summary>
    ''' Fills convc so that digits and A to Z map to themselves, a to z map to uppercase (code minus
    ''' 32), accented Latin-1 letters map to their base capital, and every other code maps to a
    ''' space.
    ''' </summary>
    Public Sub chgconvc()
        Dim idx As Short

        For idx = 0 To 47
            convc(idx) = Asc(" ")
        Next
        For idx = 48 To 57 'nombres
            convc(idx) = idx
        Next

        For idx = 58 To 64
            convc(idx) = Asc(" ")
        Next

        For idx = 65 To 90 Step 1 'majuscule
            convc(idx) = idx
        Next
        For idx = 91 To 96
            convc(idx) = Asc(" ")
        Next
        For idx = 97 To 122 Step 1 'remplace minuscules par majuscules
            ' Example: 97 ("a") maps to 65 ("A").
            convc(idx) = idx - 32
        Next
        For idx = 123 To 191 Step 1
            convc(idx) = Asc(" ")
        Next

        ' Codes 192 to 255 are handled one range at a time; codes in these ranges that are not
        ' letters (215, 222, 247, 254) map to a space.
        For idx = 192 To 197 Step 1
            convc(idx) = Asc("A")
        Next
        convc(198) = Asc("A")
        convc(199) = Asc("C")

        convc(200) = Asc("E")
        convc(201) = Asc("E")
        convc(202) = Asc("E")
        convc(203) = Asc("E")
        For idx = 204 To 207 Step 1
            convc(idx) = Asc("I")
        Next
        convc(208) = Asc("D")
        convc(209) = Asc("N")
        For idx = 210 To 214 Step 1
            convc(idx) = Asc("O")
        Next
        convc(215) = Asc(" ")
        convc(216) = Asc("O")

        For idx = 217 To 220 Step 1
            convc(idx) = Asc("U")
        Next
        convc(221) = Asc("Y")
        convc(222) = Asc(" ")
        convc(223) = Asc("B")

        For idx = 224 To 230 Step 1
            convc(idx) = Asc("A") ' simplifié, on oublie les α liaisons  scandinaves
        Next

        convc(231) = Asc("C")

        For idx = 232 To 235 Step 1
            convc(idx) = Asc("E")
        Next
        For idx = 236 To 239 Step 1
            convc(idx) = Asc("I")

        Next
        convc(240) = Asc("D")
        convc(241) = Asc("N")
        For idx = 242 To 246 Step 1
            convc(idx) = Asc("O")
        Next
        convc(247) = Asc(" ")
        convc(248) = Asc("O")
        For idx = 249 To 252 Step 1
            convc(idx) = Asc("U")
        Next
        convc(253) = Asc("Y")
        convc(254) = Asc(" ")
        convc(255) = Asc("Y")

    End Sub

    ''' <summary>
    ''' Sizes a buffer from the window's text length and reads the ANSI caption into it.
    ''' </summary>
    Public Function GetCaption(ByVal hWnd As Long) As String


        Dim Length As Long
        Dim Caption As String

        ' on garde une marge de (+ 1) pour eviter le bug de vb
        Length = GetWindowTextLength(hWnd)
        Caption = Space(Length)
        GetWindowText(hWnd, Caption, Length + 1)
        GetCaption = Caption

    End Function


    ''' <summary>
    ''' Treats the form as obscured whenever the foreground window's caption differs from its MDI
    ''' parent's Text. A form without a handle, or not visible, is reported as not obscured.
    ''' </summary>
    Public Function IsWindowObscured(ByRef frm As Form) As Boolean

        Dim obscured As Rectangle
        Dim hw As IntPtr
        Dim titreF As String


        If Not frm.IsHandleCreated Or Not frm.Visible Then
            Return False
        End If

        obscured = New Rectangle(0, 0, 0, 0)
        hw = GetForegroundWindow

        titreF = GetCaption(hw)
        ' Because of Option Compare Text, this comparison ignores case; only the caption is
        ' trimmed.
        If Trim(titreF) = frm.MdiParent.Text Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Centres the form on the working area of the screen under the mouse, not on the mouse itself.
    ''' </summary>
    Public Sub CenterFormScreenSouris(ByRef frm As Form)

        Dim mousePos As Point
        Dim workingArea As Rectangle
        'Récupération des coordonnées de la sourie
        mousePos = Cursor.Position

        workingArea = Screen.FromPoint(mousePos).WorkingArea

        ' Example: working area left 1920, width 1920, form width 800 gives Left = 1920 + 960 -
        ' 400 = 2480; the Double result is rounded into the Integer property.
        frm.Top = workingArea.Top + workingArea.Height / 2 - frm.Height / 2
        frm.Left = workingArea.Left + workingArea.Width / 2 - frm.Width / 2


    End Sub

    ''' <summary>
    ''' Centres the form on the mouse pointer, then pushes it back inside the working area of that
    ''' pointer's screen.
    ''' </summary>
    Public Sub CenterFormSouris(ByRef frm As Form)

        Dim mousePos As Point
        Dim workingArea As Rectangle

        Dim fiWidth As Integer
        Dim fiHeight As Integer

        Dim fiLeft As Integer
        Dim fiTop As Integer

        'Récupération des coordonnées de la sourie
        mousePos = Cursor.Position

        workingArea = Screen.FromPoint(mousePos).WorkingArea
        fiWidth = frm.Width
        fiHeight = frm.Height

        fiLeft = mousePos.X - (fiWidth \ 2)
        fiTop = mousePos.Y - (fiHeight \ 2)
        'Vérification que l'on reste bien dans l'écran sur lequel se situe la sourie
        If fiLeft < workingArea.Left Then
            fiLeft = workingArea.Left
        End If
        If fiTop < workingArea.Top Then
            fiTop = workingArea.Top
        End If
        ' The right and bottom clamps run after the left and top ones, so a form larger than the
        ' area ends up aligned to the right or bottom edge. Example: mouse X 100 and width 600
        ' gives Left -200, which is raised to the area's Left.
        If fiLeft + fiWidth > workingArea.Right Then
            fiLeft = workingArea.Right - fiWidth
        End If
        If fiTop + fiHeight > workingArea.Bottom Then
            fiTop = workingArea.Bottom - fiHeight
        End If

        ' Manual start position keeps the Location set here when the form is shown.
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(fiLeft, fiTop)


    End Sub

    ''' <summary>
    ''' Splits a path at the last backslash and the last dot. Example: "C:\dir\file.tar.gz" gives
    ''' path "C:\dir\" (trailing backslash kept), FileName "file.tar" and ext "gz".
    ''' </summary>
    Sub DecomposerChemin(ByVal filepath As String, ByRef path As String, ByRef FileName As String, ByRef ext As String)


        Dim posslash As Short
        Dim posdot As Short


        On Error GoTo erreur
        posslash = InStrRev(filepath, "\")

        If posslash = 0 Then
            path = ""
        Else
            path = Left(filepath, posslash)
        End If

        posdot = InStrRev(filepath, ".")
        If posdot = 0 Then
            ext = ""
        Else
            ' A dot before the last backslash belongs to a folder name. "C:\a.b\file" therefore
            ' has no extension and gives FileName "file".
            If posdot < posslash Then
                posdot = 0
                ext = ""
            Else
                ext = Right(filepath, Len(filepath) - posdot)
            End If
        End If
        If posslash = 0 And posdot = 0 Then
            FileName = filepath
        Else
            If posslash = 0 Then
                FileName = Left(filepath, posdot - 1)
            Else
                If posdot = 0 Then
                    FileName = Mid(filepath, posslash + 1)
                Else
                    FileName = Mid(filepath, posslash + 1, posdot - posslash - 1)
                End If
            End If
        End If
        Exit Sub
' Any runtime error, such as a position too large for a Short, returns all three parts empty.
erreur:
        path = ""
        FileName = ""
        ext = ""

    End Sub

    ''' <summary>
    ''' Starts a program through the shell, waits until it exits, and on a non-zero exit code offers
    ''' Abort, Retry or Ignore. It returns False on Abort or when a named .exe is missing, and True
    ''' otherwise.
    ''' </summary>
    Function execution_synchrone(ByVal l_exe As String, ByVal l_param As String, Optional ByVal parentControl As Control = Nothing) As Boolean


        Dim Result As MsgBoxResult

        Dim counter As Long

        Dim monProcess As System.Diagnostics.Process = Nothing

        If l_exe = "" Then
            l_exe = findexename(l_param)
        End If
        ' The existence check applies only to names ending in EXE; other names, such as documents
        ' opened through their association, are started without it.
        If UCase(Right(l_exe, 3)) = "EXE" Then
            If Not My.Computer.FileSystem.FileExists(l_exe) Then
                execution_synchrone = False
                Log("Erreur execution : " & Trim(l_exe))
                Result = MsgBox("Erreur,  Fichier '" & l_exe & "' non trouvé.", vbCritical)
                Exit Function
            End If
        End If
        Log("Execution de : " & l_exe & " en mode synchrone")

        monProcess = Nothing

        ' counter drives the repeat: 1 (Retry) runs the program again, while 0 (success or Ignore)
        ' and -1 (Abort) end the loop.
        Do
            Dim rect As Rectangle

            monProcess = New System.Diagnostics.Process
            monProcess.StartInfo.FileName = l_exe
            monProcess.StartInfo.UseShellExecute = True
            monProcess.StartInfo.Arguments = l_param
            monProcess.Start()
            monProcess.WaitForInputIdle()

            If monProcess.MainWindowHandle <> IntPtr.Zero And Not parentControl Is Nothing Then ' :-/ fenetre toute petite pour debutder, et juste après le WaitForInputIdle, elle va d'un seul coup grandir, en faisant un coup à droite ...
                Call GetWindowRect(monProcess.MainWindowHandle, rect)
                ' GetWindowRect writes left, top, right and bottom into the Rectangle's X, Y,
                ' Width and Height fields; FromLTRB turns these into a real width and height.
                rect = Rectangle.FromLTRB(rect.X, rect.Y, rect.Width, rect.Height)
                Dim ecranFenetre As Screen = System.Windows.Forms.Screen.FromControl(parentControl)
                ' Example: screen 1920x1080 with working area at 0,0 and window 400x300 gives x =
                ' 960 - 200 = 760 and y = 1080*0.85/2 - 150 = 309, which is horizontally centred
                ' and slightly above the middle.
                Dim xfenetre As Double = ecranFenetre.WorkingArea.Left + ecranFenetre.Bounds.Width / 2 - rect.Width / 2
                Dim yfenetre As Double = ecranFenetre.WorkingArea.Top + ecranFenetre.Bounds.Height * 0.85 / 2 - rect.Height / 2
                ' on recalcule donc le meêm centre,et on positionne la fenêtre en sorte que son centre soit strictement le meme que la fenetre sur laquelle on focusse, donc la form.ownerof(appli)
                ' on a donc 3 fenêtres sur le même axe strictement : appli, msgbox, et fenêtre de l'exe appellé qui est modale sur appli avec le message 
                SetWindowPos(monProcess.MainWindowHandle, IntPtr.Zero, xfenetre, yfenetre, 0, 0, 5)

            End If


            ' Polls once a second, refreshing the process object until WaitForExit reports the
            ' exit.
            Do
                If monProcess.HasExited = False Then monProcess.Refresh()
            Loop While Not monProcess.WaitForExit(1000)

            counter = 0
            If monProcess.ExitCode <> 0 Then
                Log("Erreur installation : " & Trim(Str(monProcess.ExitCode)))
                Result = MsgBox("Erreur " & Trim(Str(monProcess.ExitCode)) & " pendant l'exécution de " & l_exe, MsgBoxStyle.AbortRetryIgnore)
                If Result = MsgBoxResult.Retry Then
                    counter = 1
                    Log("Erreur installation : retry")
                End If
                If Result = MsgBoxResult.Abort Then
                    counter = -1
                    Log("Erreur installation : abort")
                End If
                If Result = MsgBoxResult.Ignore Then
                    counter = 0
                    Log("Erreur installation : ignore")
                End If
            End If
            If monProcess IsNot Nothing Then monProcess.Close()
        Loop While Not (counter = 0 Or counter = -1)

        ' Only Abort leaves -1, so both success and Ignore return True.
        If counter <> -1 Then
            execution_synchrone = True
            Exit Function
        End If
        execution_synchrone = False


    End Function

    ''' <summary>
    ''' Takes the path embedded in the selected list text and opens it: a folder in the Explorer, an
    ''' .ini file in an editor. Other extensions do nothing, and any exception is shown in a message
    ''' box.
    ''' </summary>
    Public Sub ouvrirCheminDansListe(ByRef List1 As ListBox, Optional ByVal parentControl As Control = Nothing)

        Dim positiondeb As Short
        Dim Text As String
        Dim path As String
        Dim FileName As String
        Dim ext As String
        Dim winroot As String
        Dim appli As String


        Try
            Text = ""
            path = ""
            FileName = ""
            ext = ""
            ' The path start is searched as a drive (":\"), then a network path ("\\"), then a " :
            ' " separator; for the separator, +4 points just past it.
            positiondeb = InStr(List1.Text, ":\", CompareMethod.Text)
            If positiondeb = 0 Then
                positiondeb = InStr(List1.Text, "\\", CompareMethod.Text)
            End If
            If positiondeb = 0 Then
                positiondeb = InStr(List1.Text, " : ", CompareMethod.Text)
                If positiondeb > 0 Then positiondeb = positiondeb + 4
            End If

            appli = Space(255)
            If positiondeb > 0 Then
                winroot = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
                ' Keeping Len - positiondeb + 2 characters starts one char before the match, which
                ' includes the drive letter. Example: "Log : C:\dir\a.ini" has ":\" at 8, and 18 -
                ' 8 + 2 = 12 characters gives "C:\dir\a.ini".
                Text = Trim(Right(List1.Text, Len(List1.Text) - positiondeb + 2))
                DecomposerChemin(Text, path, FileName, ext)
                ' With no extension, the text is treated as a folder and opened only if Dir finds
                ' it as a directory.
                If ext = "" Then
                    If Dir(Text, FileAttribute.Directory) <> "" Then
                        execution_synchrone(winroot & "\" & "explorer.exe", Text, parentControl)
                    End If
                Else
                    If LCase(ext) = "ini" Then
                        If path = "" Then ' c'est juste un fichier 
                            If Dir(winroot & "\" & Text, FileAttribute.Normal) <> "" Then
                                ' A bare .ini name is looked up in the Windows folder. When that
                                ' folder's path is exactly 10 characters, the first executable is
                                ' used; otherwise notepad opens the file.
                                If Len(winroot) = 10 Then 'appel du shell software de windows implemétant fisifisiniadmin pour les ini, faire un appel direct à fisiniadmin : plus rapide, et pas de souci avec le nom de répertoire windows ou pas (non nommé en dur pour vista ...)
                                    execution_synchrone(winroot & "\" & "fisiniadmin.exe", winroot & "\" & Text, parentControl)
                                Else
                                    execution_synchrone(winroot & "\" & "notepad.exe", winroot & "\" & Text, parentControl)
                                End If
                            Else
                                MsgBox("fichier : " & winroot & "\" & Text & " non existant.", MsgBoxStyle.Exclamation, "Attention")
                                Exit Sub
                            End If
                        Else
                            If Dir(Text, FileAttribute.Normal) <> "" Then
                                ' A path of 11 characters containing "windows", such as
                                ' "C:\Windows\", gets the same executable as the bare-name case.
                                If Len(path) = 11 And InStr(path.ToLower, "windows".ToLower, CompareMethod.Text) > 0 Then
                                    execution_synchrone(winroot & "\" & "fisiniadmin.exe", Text, parentControl)
                                Else
                                    execution_synchrone(winroot & "\" & "notepad.exe", Text, parentControl)
                                End If
                            Else
                                MsgBox("fichier : " & Text & " non existant.", MsgBoxStyle.Exclamation, "Attention")
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            Else
                If Dir(path, FileAttribute.Directory) <> "" Then
                    Shell("explorer.exe " & path, vbNormalFocus)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Converts the character code of "0" to "9" or "a" to "f" into its digit value (99, "c", gives
    ''' 12). Codes outside these cases, including uppercase letters, leave the default 0.
    ''' </summary>
    Function hextoint(ByRef entree As Short) As Short
        Select Case entree
            Case 48 To 59 ' 0 a 9
                hextoint = entree - 48
            Case 97 To 102 'a f
                hextoint = entree - 87
        End Select
    End Function

    ''' <summary>
    ''' Returns the two-digit mod-97 key of the number, or "" when it is not numeric after the
    ''' replacements.
    ''' </summary>
    Public Function getCleNir(ByVal nir As String) As String
        Dim valeur As String = nir
        valeur = valeur.Replace(" ", "")
        ' The letter pairs are replaced by digits so that the whole value can be converted to an
        ' Int64.
        valeur = valeur.Replace("2A", "19")
        valeur = valeur.Replace("2B", "18")
        If IsNumeric(valeur) Then
            Dim nombre As Long = Convert.ToInt64(valeur)
            ' Example: a value whose remainder mod 97 is 5 gives 92, formatted "92"; a remainder
            ' of 0 gives "97".
            Return CInt(97 - nombre Mod 97).ToString("00")
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' The key must be exactly two numeric characters, for example "07" and not "7"; it is then
    ''' compared to the computed key as an integer.
    ''' </summary>
    Public Function isNirEtCleValide(ByVal nir As String, ByVal cle As String) As Boolean
        If Not (cle.Length = 2) Then
            Return False
        Else
            If Not IsNumeric(cle) Then
                Return False
            Else
                Dim cleCalculee As String = getCleNir(nir)
                If cleCalculee.Length = 0 Then
                    Return False
                Else
                    If Convert.ToInt32(cle) = Convert.ToInt32(cleCalculee) Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns 0 when cle matches the mod-97 key of the number and -1 otherwise. On a mismatch it
    ''' writes the computed key back into cle. Input shorter than 13 characters fails at once.
    ''' </summary>
    Function controlecleassure(ByVal matricule As String, ByRef cle As Short) As Short
        Dim matriculeNum As String
        Dim quotient As Double
        Dim reste As Double
        Dim partieEntiere As String
        Dim cleCalculee As Short

        If Len(matricule) < 13 Then
            controlecleassure = -1
        Else
            If Not IsNumeric(matricule) Then
                ' A non-numeric value is accepted only with 2A or 2B at position 6; it is rebuilt
                ' from the first 5 and last 6 characters around "19" or "18".
                If InStr(1, matricule, "2A") = 6 Then
                    matriculeNum = Left(matricule, 5) & "19" & Right(matricule, 6)
                Else
                    If InStr(1, matricule, "2B") = 6 Then
                        matriculeNum = Left(matricule, 5) & "18" & Right(matricule, 6)
                    Else
                        controlecleassure = -1
                        Exit Function
                    End If
                End If
            Else
                matriculeNum = matricule
            End If
            ' Subtracting 0.5 before Convert.ToInt64, which rounds to nearest, approximates the
            ' floor of the quotient, so reste is the remainder mod 97.
            quotient = CDbl(matriculeNum) / 97 - 0.5
            partieEntiere = CStr(Convert.ToInt64(quotient))
            reste = CDbl(matriculeNum) - CDbl(partieEntiere) * 97
            ' On an exact multiple, the half-way rounding can land one below, leaving 97 as the
            ' remainder, so 97 - reste would be 0. Here the key is set to 97 instead.
            If reste = 97 Then
                cleCalculee = 97
            Else
                cleCalculee = CShort(97 - reste)
            End If
            If cle = cleCalculee Then
                controlecleassure = 0
            Else
                controlecleassure = -1
                cle = cleCalculee
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds a 20-digit number and its two-digit key from a hash of first name, birth date and
    ''' identifier. It returns False without touching insc when the lengths or numeric checks fail,
    ''' and clears insc when the identifier's key does not match.
    ''' </summary>
    Function calculer_insc(ByRef prenom As String, ByRef NIR As String, ByRef clenir As String, ByRef Datenaissance As String, ByRef insc As String, ByRef cle As String) As Boolean
        Dim prenomInsc As String = Space(10)
        Dim dateInsc As String = Space(6)
        Dim nirInsc As String = Space(13)
        Dim chaine As String = Space(29)
        Dim empreinte As String
        Dim chiffres(16) As Short
        Dim total As Object = 0D
        Dim multiple As Object = 0D
        Dim reste As Integer
        Dim puissance As Object
        Dim idx As Short
        Dim position As Integer
        Dim exposant As Short

        calculer_insc = False
        If Len(NIR) <> 13 Then Exit Function
        If Len(clenir) <> 2 Then Exit Function
        If Len(Datenaissance) <> 6 Then Exit Function
        If Not IsNumeric(Datenaissance) Then Exit Function
        If Not IsNumeric(clenir) Then Exit Function

        ' clenir is passed as a converted expression, so the key written back by controlecleassure
        ' on a mismatch does not reach the caller.
        If controlecleassure(NIR, CShort(Val(clenir))) = -1 Then
            insc = ""
            calculer_insc = False
        Else
            ' The first name is cut to 10 characters after normalization and padded with spaces to
            ' its 10-character field.
            prenomInsc = Left(normalizepourinsc(prenom), 10).PadRight(10)
            dateInsc = Datenaissance
            nirInsc = NIR
            ' A fixed 29-character input: 10 for the name, 6 for the date, 13 for the identifier.
            chaine = prenomInsc & dateInsc & nirInsc
            empreinte = Modsha256.SHA256(chaine)
            insc = 0
            ' The first 16 characters of the digest are read as lowercase hex digits, most
            ' significant first, each weighted by 16^(16 - position).
            For position = 1 To 16
                exposant = 16 - position
                puissance = CDec(1)
                For idx = 1 To exposant
                    puissance = puissance * 16
                Next
                chiffres(position) = hextoint(Asc(Mid(empreinte, position, 1)))
                total = total + puissance * CDec(chiffres(position))
            Next
            ' Left-padded to 20 digits. Example: a digest starting "000000000000001f" gives a
            ' total of 31, so insc is "00000000000000000031".
            insc = Right("00000000000000000000" & total, 20)
            ' Remainder of total mod 97 computed in Decimal; continuing the example, 31 mod 97 =
            ' 31, so the key is 97 - 31 = "66".
            multiple = 97D * CDec(Int(total / 97))
            reste = Convert.ToInt32(CDec(total - multiple))
            cle = CDec(97 - reste).ToString("00")
            calculer_insc = True
        End If
    End Function

    ''' <summary>
    ''' Only Null yields ValeurSiNull; any other value, text included, is returned as stored.
    ''' </summary>
    Function remplaceChaineSiNull(ByVal champbdd As DAO.Field, ByVal ValeurSiNull As String) As String
        If IsDBNull(champbdd.Value) Then
            remplaceChaineSiNull = ValeurSiNull
        Else
            remplaceChaineSiNull = champbdd.Value
        End If
    End Function

    ''' <summary>
    ''' Null or non-numeric values return the default; numeric ones are converted implicitly under
    ''' Option Strict Off.
    ''' </summary>
    Function remplaceEntierSiNull(ByVal champbdd As DAO.Field, ByVal ValeurSiNull As Integer) As Integer
        If IsDBNull(champbdd.Value) Or Not IsNumeric(champbdd.Value) Then
            remplaceEntierSiNull = ValeurSiNull
        Else
            remplaceEntierSiNull = champbdd.Value
        End If
    End Function

    Function zerosinullSng(ByVal champbdd As DAO.Field) As Single
        If IsDBNull(champbdd.Value) Or Not IsNumeric(champbdd.Value) Then
            zerosinullSng = 0
        Else
            zerosinullSng = champbdd.Value
        End If
    End Function

    Function zerosinull(ByVal champbdd As DAO.Field) As Integer
        If IsDBNull(champbdd.Value) Or Not IsNumeric(champbdd.Value) Then
            zerosinull = 0
        Else
            zerosinull = champbdd.Value
        End If
    End Function

    ''' <summary>
    ''' A Boolean field counts as numeric and is returned as stored. A text value such as "True" is
    ''' not numeric and gives the default, as it does in truesinull.
    ''' </summary>
    Function falsesinull(ByVal champbdd As DAO.Field) As Boolean
        If IsDBNull(champbdd.Value) Or Not IsNumeric(champbdd.Value) Then
            falsesinull = False
        Else
            falsesinull = champbdd.Value
        End If
    End Function
    Function truesinull(ByVal champbdd As DAO.Field) As Boolean
        If IsDBNull(champbdd.Value) Or Not IsNumeric(champbdd.Value) Then
            truesinull = True
        Else
            truesinull = champbdd.Value
        End If
    End Function

    ''' <summary>
    ''' Nothing also compares equal to "" and gives 0. Any other text must be a valid integer for
    ''' Convert.ToInt32.
    ''' </summary>
    Function zerosivideInt(ByVal mt As String) As Integer
        If mt = "" Then
            zerosivideInt = 0
        Else
            zerosivideInt = Convert.ToInt32(mt)
        End If
    End Function


    Function zerosivide(ByVal mt As String) As String
        If mt = "" Then
            zerosivide = "0"
        Else
            zerosivide = mt
        End If
    End Function

    ''' <summary>
    ''' When the text is not a date, Nothing is returned, which for a Date is its default value,
    ''' DateTime.MinValue.
    ''' </summary>
    Function videsinulldate(ByVal entree As DAO.Field) As Date
        Dim t As String

        t = videsinull(entree)
        If IsDate(t) Then
            videsinulldate = t
        Else
            videsinulldate = Nothing
        End If
    End Function

    Function videsinull(ByVal entree As DAO.Field) As String
        If IsDBNull(entree.Value) Then
            videsinull = ""
        Else
            videsinull = entree.Value
        End If
    End Function

    ''' <summary>
    ''' Numeric text is converted implicitly with rounding, so "12.6" gives 13; Nothing and
    ''' non-numeric text give 0.
    ''' </summary>
    Function zerosinothing(ByVal entree As String) As Integer
        If IsNothing(entree) Then
            zerosinothing = 0
        Else
            If IsNumeric(entree) Then
                zerosinothing = entree
            Else
                zerosinothing = 0
            End If
        End If
    End Function

    Function videsinothing(ByVal entree As String) As String
        If IsDBNull(entree) Then
            videsinothing = ""
        Else

            If IsNothing(entree) Then
                videsinothing = ""
            Else
                videsinothing = entree
            End If
        End If
    End Function

    ''' <summary>
    ''' Values closer to zero than 0.01 print as "". Example: 0.004 gives "", while 0.01 is
    ''' formatted.
    ''' </summary>
    Function formatvidesizero(ByVal entree As Double, ByVal formats As String) As String
        If Math.Abs(entree) < 0.01 Then
            formatvidesizero = ""
        Else
            formatvidesizero = entree.ToString(formats)
        End If
    End Function

    ''' <summary>
    ''' Both "" and Nothing return Nothing.
    ''' </summary>
    Public Function NullSiVide(ByVal entree As String) As String

        If IsDBNull(entree) Or Len(entree) = 0 Then
            Return Nothing
        Else
            Return entree
        End If
    End Function

    ''' <summary>
    ''' Turns a value into a LIKE pattern that also matches accented variants. Example: "rene"
    ''' becomes "r[eéèêë]n[eéèêë]".
    ''' </summary>
    Public Function PrepaSQLaccents(ByVal l_str As String) As String
        Dim ret As String
        ret = l_str
        ' String.Replace is case-sensitive, so only lowercase e, c and o get classes. None of the
        ' inserted classes contains a later target letter or a hyphen, so the order does not
        ' rewrite them.
        ret = ret.Replace("e", "[eéèêë]")
        ret = ret.Replace("c", "[cç]")
        ret = ret.Replace("o", "[oôö]")
        ret = ret.Replace("-", "[ -]")
        ' Doubling comes last, so quotes are never placed inside the bracket classes.
        ret = Replace(ret, "'", "''") ' doublage pour les apostrophes : compatibilité acces/sql
        PrepaSQLaccents = ret
    End Function

    ''' <summary>
    ''' Uppercases, maps accented capitals to base letters, turns hyphens into spaces, then drops
    ''' any character outside A to Z, 0 to 9 and space. Example: "Jean-Éloïse" gives "JEAN ELOISE".
    ''' </summary>
    Function normalizeSansAccent(ByRef entree As String) As String

        Dim valeur1 As String
        Dim valeur2 As String
        Dim idx As Integer
        Dim long1 As Integer
        Dim carc As String


        ' Uppercasing first means only the uppercase accented forms need replacing below.
        valeur1 = entree.ToUpper
        valeur1 = valeur1.Replace("È", "E")
        valeur1 = valeur1.Replace("É", "E")
        valeur1 = valeur1.Replace("Ê", "E")
        valeur1 = valeur1.Replace("Ë", "E")

        valeur1 = valeur1.Replace("À", "A")
        valeur1 = valeur1.Replace("Á", "A")
        valeur1 = valeur1.Replace("Â", "A")
        valeur1 = valeur1.Replace("Ã", "A")
        valeur1 = valeur1.Replace("Ä", "A")
        valeur1 = valeur1.Replace("Å", "A")
        valeur1 = valeur1.Replace("Æ", "A")

        valeur1 = valeur1.Replace("Ð", "D")
        valeur1 = valeur1.Replace("ð", "D")

        valeur1 = valeur1.Replace("Ò", "O")
        valeur1 = valeur1.Replace("Ó", "O")
        valeur1 = valeur1.Replace("Ô", "O")
        valeur1 = valeur1.Replace("Õ", "O")
        valeur1 = valeur1.Replace("Ö", "O")
        valeur1 = valeur1.Replace("Ø", "O")

        valeur1 = valeur1.Replace("Ý", "Y")

        valeur1 = valeur1.Replace("Ç", "C")

        valeur1 = valeur1.Replace("Ì", "I")
        valeur1 = valeur1.Replace("Í", "I")
        valeur1 = valeur1.Replace("Î", "I")
        valeur1 = valeur1.Replace("Ï", "I")

        valeur1 = valeur1.Replace("Ñ", "N")

        valeur1 = valeur1.Replace("Ù", "U")
        valeur1 = valeur1.Replace("Ú", "U")
        valeur1 = valeur1.Replace("Û", "U")
        valeur1 = valeur1.Replace("Ü", "U")

        valeur1 = valeur1.Replace("ß", "B")

        valeur1 = valeur1.Replace("Š", "S")

        valeur1 = valeur1.Replace("Ÿ", "Y")
        valeur1 = valeur1.Replace("-", " ") ' 28/12/2017 le tiret cadratin ou les autres tirets (y auraient pas des tirets spéciaux ...

        valeur2 = ""
        long1 = Len(valeur1)
        For idx = 1 To long1
            carc = Mid(valeur1, idx, 1)
            Select Case carc
                Case "A" To "Z", "0" To "9", " "
                    valeur2 &= carc
                Case Else
                    valeur2 = valeur2
            End Select
        Next idx

        normalizeSansAccent = valeur2

    End Function

    ''' <summary>
    ''' Same as normalizeSansAccent, with spaces removed both before and after. The second removal
    ''' also drops the spaces that hyphens became, so "Jean-Éloïse" gives "JEANELOISE".
    ''' </summary>
    Function normalizepourinsc(ByRef entree As String) As String

        Dim valeur1 As String
        Dim valeur2 As String = ""
        valeur1 = Replace(entree, " ", "")
        normalizepourinsc = normalizeSansAccent(valeur1)
        valeur2 = normalizepourinsc
        valeur2 = valeur2.Replace(" ", "")
        normalizepourinsc = valeur2
    End Function

End Module
