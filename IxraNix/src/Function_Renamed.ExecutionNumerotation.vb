' Launches documents and programs, and holds small text helpers for the forms. executefichier_new
' starts a Process for a document, either directly or through a given executable, and returns it
' with an optional Exited callback. executefichier does the same through ShellExecute and turns
' the call's error code into a message. Both use the module-level vexitloop flag to stop their
' retry loop, reset it to 0 afterwards and re-enable MDIForm1. The numerotation functions replace
' marker characters or RTF escapes with running numbers and store the count in has_nbmedic1 or
' has_nbmedic2. The other functions format names, phone numbers and dates, test whether a file can
' be opened, and compute IMC and CLAIRANCE from strings.
Imports System.IO

Partial Module Function_Renamed
	''' <summary>
	''' Returns the started Process only when Start reports True. On a missing executable, a failed
	''' start or an exception it shows a message and returns Nothing. With an empty vexe, vdoc
	''' itself is the process file name; otherwise vdoc is passed as the argument of vexe.
	''' </summary>
	Function executefichier_new( _
	ByVal vexe As String, _
	ByVal vdoc As String, _
	Byref syncObj as Form,
	Optional ByVal callback As EventHandler = Nothing) As Process
		' accepte un exécutable null ou vide
        ' control du process Gere Ok
        Dim vcounterexefile As Integer
        Dim vtypeerreur As Integer
        Dim vouverte As Boolean
		Dim vpath_U As String
		Dim vexe_ As String
		Dim vdoc_ As String
		Dim vproc as process
        vpath_U = ""
		vexe_ = ""
        vdoc_ = ""

        ' Both branches use this value as the working directory, so the launched program starts in
        ' the folder that jusquainverse extracts from vdoc.
        vpath_U = jusquainverse(vdoc, "\")

		vpath_U = vpath_U+"" 
		vdoc_ = vdoc
		vexe_ = vexe
        Try
            vouverte = False
            Do
                vproc = Nothing
                ' aucun exécutable
                If vexe = "" Then
				vproc = New Process()
                With vproc  
                    .StartInfo.FileName = vdoc_
                    .StartInfo.arguments = ""
                    .StartInfo.WorkingDirectory = vpath_U
                    .EnableRaisingEvents = False
                    .SynchronizingObject = syncObj
                    ' suite
                End With
				Else
				' Only paths that exist and contain a space are wrapped in double quotes, so a
				' path such as C:\My Docs\a.txt reaches the program as one argument instead of
				' being split at the space.
				If File.Exists(vdoc_) = True And InStr(vdoc_, " ") > 0 Then
					vdoc_ = """" + vdoc_ + """"
				End If
				If File.Exists(vexe_) = True And InStr(vexe_, " ") > 0 Then
					vexe_ = """" + vexe_ + """"
				End If
                ' The existence test uses the unquoted vexe, because vexe_ may already have gained
                ' quotes above and File.Exists would then not find it.
                If File.Exists(vexe) Then
					vproc = New Process()
                    With vproc
                        .StartInfo.FileName = vexe_  
                        .StartInfo.arguments = vdoc_
                        .StartInfo.WorkingDirectory = vpath_U
                        .EnableRaisingEvents = False
                        .SynchronizingObject = syncObj
                     ' suite
                    End With
                ' avec l'exécutable pour ouvrir le document
                Else

                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Fichier exécutable non trouvé." + Chr(13) + Chr(10) + "Vérifier si ce module est bien installé.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    ' vexitloop is module-level and shared with executefichier; any non-zero value
                    ' ends the Do loop below, and it is set back to 0 after the loop.
                    vexitloop = -1 ' sort du do loop
                End If

                End If
				
				' The Exited handler is attached and EnableRaisingEvents switched on before Start,
				' so even an early exit raises the callback, which is marshalled through syncObj.
				If vproc isNot Nothing Then
					If callback isNot Nothing = True Then
						vproc.EnableRaisingEvents = True
						AddHandler vproc.Exited, callback
					End If
					vouverte = vproc.Start()
				End If
                ' suite
                If vcounterexefile < 5 And vtypeerreur = 2 Then
                    vcounterexefile = vcounterexefile + 1
                    minute2(1)
                Else
                    Exit Do
                End If
                If vexitloop <> 0 Then
                    Exit Do
                End If
            Loop
            ' Cleared so that the next launch does not stop early on a stale flag.
            vexitloop = 0
            If MDIForm1.Enabled = False Then
                MDIForm1.Enabled = True
            End If
            ' A process whose Start returned False falls through to Return Nothing at the end, as
            ' do both Catch branches.
            If vouverte = true then Return vproc
        Catch IOErr As System.IO.IOException
            MsgBox("Erreur lors de l'execution de " + vexe + " " + vdoc_ + " !" + Chr(13) + Chr(10) + IOErr.Message)
            If vexe_ <> "" Then
                vexitloop = -1
            End If
        Catch A As System.Exception
            MsgBox("Erreur lors de l'execution de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + A.Message)
            vexitloop = -1
        End Try
		Return Nothing
    End Function

    ''' <summary>
    ''' Follows the same launch rules as executefichier_new, but calls ShellExecute with vhwnd as
    ''' the owner window and creates no Process object. The return value is kept in vtypeerreur and
    ''' decides both the retry and the message shown after the loop.
    ''' </summary>
    Sub executefichier(ByVal vexe As String, ByVal vdoc As String, ByVal vhwnd As Integer)
        ' accepte un exécutable null ou vide
        ' control du process Gere Ok
        Dim vcounterexefile As Integer
        Dim vtypeerreur As Integer
        Dim vpath_U As String
        Dim vexe_ As String
        Dim vdoc_ As String
        vpath_U = ""
        vexe_ = ""
        vdoc_ = ""
        vpath_U = jusquainverse(vdoc, "\")

        vpath_U = vpath_U + ""
        vdoc_ = vdoc
        vexe_ = vexe
        Do
            ' aucun exécutable
            ' On appelle la fonction ShellExecute avec le
            ' document à imprimer
            If vexe = "" Then
                ' With no executable the verb is Nothing, so the shell picks the document's
                ' default action. With an executable the verb is Open and the document becomes its
                ' parameter.
                vtypeerreur = ShellExecute(vhwnd, Nothing, vdoc_, "", vpath_U, 1)
            Else
                If File.Exists(vdoc_) = True And InStr(vdoc_, " ") > 0 Then
                    vdoc_ = """" + vdoc_ + """"
                End If
                If File.Exists(vexe_) = True And InStr(vexe_, " ") > 0 Then
                    vexe_ = """" + vexe_ + """"
                End If
                If File.Exists(vexe) Then
                    vtypeerreur = ShellExecute(vhwnd, "Open", vexe_, vdoc_, vpath_U, 1)
                Else


                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Fichier exécutable non trouvé." + Chr(13) + Chr(10) + "Vérifier si ce module est bien installé.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1 ' sort du do loop
                End If
                ' avec l'exécutable pour ouvrir le document
            End If
            ' suite
            If vcounterexefile < 5 And vtypeerreur = 2 Then
                vcounterexefile = vcounterexefile + 1
                minute2(1)
            Else
                Exit Do
            End If
            If vexitloop <> 0 Then
                Exit Do
            End If
        Loop
        vexitloop = 0
        ' ShellExecute reports success with a value above 32, so only low error codes enter this
        ' block; a code that matches no Case shows nothing.
        If vtypeerreur <= 31 Then
            If MDIForm1.Enabled = False Then
                MDIForm1.Enabled = True
            End If
            ' Each listed case shows its text with the code in the title and sets vexitloop to -1
            ' after the reset above, so the flag is non-zero when the Sub returns. Case 31 with no
            ' executable leaves the flag unchanged.
            Select Case vtypeerreur
                ' Suite
                Case 0
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Mémoire saturée.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 2
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Fichier exécutable non trouvé." + Chr(13) + Chr(10) + "Vérifier si ce module est bien installé.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 3
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Chemin invalide", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 5
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 6
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 8
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Le fichier exécutable est inconnu.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 10
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Mauvaise version de windows ", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 11
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Le fichier exécutable est invalide.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 12
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 13
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 14
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Le fichier exécutable est inconnu.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 15
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Mauvaise version de windows (Real-mode).", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 16
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Le fichier exécutable est déjà ouvert.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 19
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Le fichier exécutable est compressé.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 20
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "DLL invalide.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 21
                    MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Cette application fonctionne sous MS.Windows 32 bit.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    vexitloop = -1
                Case 31
                    If vexe_ = "" Then
                        MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Fichier exécutable non trouvé.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                    Else
                        MsgBox("Erreur lors du shell de " + vexe_ + " " + vdoc_ + " !" + Chr(13) + Chr(10) + "Ces deux fichiers ne sont pas associés.", MsgBoxStyle.Critical, "Attention " & " Erreur n° " & vtypeerreur)
                        vexitloop = -1
                    End If
                    'End of Select statement
            End Select
            'Restore cursor to arrow

            Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Switches the current drive to the first character of the folder that jusquainverse extracts,
    ''' then changes into that folder. An empty path does nothing, and Resume Next skips any failing
    ''' step, so a bad drive or folder leaves the current directory wherever the last successful
    ''' step put it.
    ''' </summary>
    Sub ChDrivechrdir(ByVal pathexet As String)
        On Error GoTo chdriv
        Dim cpath As String
        If pathexet = "" Then
            Exit Sub
        End If
        cpath = Trim(pathexet)
        cpath = jusquainverse(pathexet, "\")
        ChDrive(Left(cpath, 1))
        ChDir(cpath)
        Exit Sub
chdriv:
        Resume Next
    End Sub
    Public Sub date_sepa_auto(ByRef sourcedate As TextBox)
        'auto-formatage de la date (jjmmaaaa -> jj/mm/aaaa)

        On Error GoTo Err_Handler
        Dim tmpdate As String
        Dim separateur As String
        Dim CDN As Integer
        ' Acts only when the trimmed text is longer than five characters and contains no
        ' separator, so text already typed with separators is left alone.
        If Len(Trim(sourcedate.Text)) > 5 Then
            ' The separator is the third character of Now turned into text in the current culture;
            ' for a format that starts with a two-digit day, this is the date separator.
            separateur = Mid$(Now, 3, 1)
            CDN = InStr(1, sourcedate.Text, separateur)
            If CDN = 0 Then
                tmpdate = Trim(sourcedate.Text)
                ' The entry is cut into its first two characters, the next two and the rest, so a
                ' six-character entry yields a two-digit year. The parts are joined with the
                ' separator, parsed and rewritten as dd/MM/yyyy; text that does not parse jumps to
                ' Err_Handler.
                sourcedate.Text = CDate(DateValue(Left(tmpdate, 2) & separateur & Mid$(tmpdate, 3, 2) & separateur & Right(tmpdate, Len(tmpdate) - 4))).ToString("dd/MM/yyyy")
                sourcedate.SelectionStart = Len(Trim(sourcedate.ToString))
                ' FromOle(&H0) is black, which undoes the red set by the handler after an earlier
                ' bad entry.
                sourcedate.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
            End If
        End If
        Exit Sub
Err_Handler:
        Beep()
        MsgBox("Entrez une date de type jour/mois/année ", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "Attention")
        ' FromOle(&HC0) gives a dark red, because OLE colours keep red in the low byte; the field
        ' stays marked until a valid date is typed.
        sourcedate.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
        sourcedate.SelectionStart = 0
        sourcedate.Focus()
    End Sub
    ''' <summary>
    ''' Opens the file for append on file number 1 and closes it at once. Any error, whether a lock,
    ''' a bad path or file number 1 already in use, makes the result True. Append mode creates a
    ''' missing file, so a nonexistent file in an existing folder returns False and leaves an empty
    ''' file behind.
    ''' </summary>
    Function isopenfile(ByVal pathfile As String) As Boolean
        isopenfile = False
        On Error GoTo erropen
        FileOpen(1, pathfile, OpenMode.Append, OpenAccess.Default, OpenShare.Default)
        FileClose(1)
        Exit Function
erropen:
        isopenfile = True
        ' Resume Next continues after the failing statement, so a failed FileOpen is followed by
        ' FileClose(1). If that also fails it comes back here before reaching Exit Function.
        Resume Next


    End Function
    ''' <summary>
    ''' First lowercases the whole trimmed text and uppercases its first letter, then uppercases
    ''' each letter that follows a space, hyphen or dot. Example: "aBC-dEF gh" becomes "Abc-def gh"
    ''' and then "Abc-Def Gh".
    ''' </summary>
    Function majfirst(ByVal vartext As String) As String
        'vartext : paramètre en entrée
        'majfirst : paramètre en sortie 
        Dim arg As String
        Dim l2, i As Integer
        vartext = Trim(vartext)
        majfirst = vartext

        If vartext = "" Then
            Exit Function
        End If
        majfirst = Trim(UCase(Left$(Trim(vartext), 1)) + LCase$(Right$(Trim(vartext), Len(Trim(vartext)) - 1)))

        l2 = Len(majfirst)
        For i = 1 To l2
            arg = Mid(vartext, i, 1)
            If arg = " " Or arg = "-" Or arg = "." Then
                ' A separator in the last position has nothing after it and is skipped.
                If i + 1 > Len(vartext) Then
                Else
                    ' The length never changes, since only the character at i+1 is replaced by its
                    ' uppercase form, so positions in vartext and majfirst stay aligned. The tail
                    ' after i+1 is taken from majfirst, which keeps the lowercasing done above.
                    majfirst = Left(majfirst, i - 1) + Mid(vartext, i, 1) + UCase(Mid(vartext, i + 1, 1)) + Right(majfirst, Len(majfirst) - (i + 1))
                End If
            End If

        Next i
    End Function
    Function majtext(ByVal vartext As String) As String
        majtext = Trim(UCase(Trim(vartext)))
    End Function
    ''' <summary>
    ''' Takes l_var when it is not empty, otherwise the control's plain text, and returns the
    ''' numbered text.
    ''' </summary>
    Public Function numerotation(ByVal l_control As System.Windows.Forms.RichTextBox, ByVal l_var As String) As String
        ' AFFECTE LE NUMERO DES MEDICAMENTS DES ORDONNANCES NON TYPEES
        Dim l_chrline As String
        Dim i, nbpos As Short
        If l_var <> "" Then
            l_chrline = l_var
        Else
            l_chrline = l_control.Text
        End If
        nbpos = 0
        ' Each pass replaces the first remaining Chr(g_asc_num) with the next number, so three
        ' markers become 1, 2 and 3 in reading order. The search starts from the beginning every
        ' time, which works because each replaced marker is gone.
        Do While InStr(l_chrline, Chr(g_asc_num)) <> 0
            i = InStr(l_chrline, Chr(g_asc_num))
            nbpos = nbpos + 1
            l_chrline = Left(l_chrline, i - 1) & CStr(nbpos) & Right(l_chrline, Len(l_chrline) - i)
        Loop
        ' The control is rewritten only when g_save_num_medic is True; otherwise the numbered text
        ' is just returned.
        If g_save_num_medic = True Then
            l_control.Text = l_chrline
        End If
        ' The count goes to has_nbmedic1 for a control named ordonnance, or to has_nbmedic2 for
        ' ordo2. When no markers were found, neither is touched.
        If nbpos <> 0 Then
            If l_control.Name = "ordonnance" Then
                has_nbmedic1 = nbpos
            Else
                If l_control.Name = "ordo2" Then
                    has_nbmedic2 = nbpos
                End If
            End If
        End If
        numerotation = l_chrline

    End Function
    ''' <summary>
    ''' Numbers the markers the same way as numerotation, on a string alone, with no control written
    ''' and no count stored; an empty input returns an empty string.
    ''' </summary>
    Public Function numerotation_(ByVal l_var As String) As String

        Dim i, nbpos As Short
        Dim l_chrline As String


        numerotation_ = ""
        If l_var = "" Then
            Exit Function
        Else
            l_chrline = l_var
        End If

        nbpos = 0
        Do While InStr(l_chrline, Chr(g_asc_num)) <> 0
            i = InStr(l_chrline, Chr(g_asc_num))
            nbpos = nbpos + 1
            l_chrline = Left(l_chrline, i - 1) & CStr(nbpos) & Right(l_chrline, Len(l_chrline) - i)
        Loop
        numerotation_ = l_chrline

    End Function
    ''' <summary>
    ''' Works on RTF rather than plain text: the source is l_var, or the control's Rtf when l_var is
    ''' empty.
    ''' </summary>
    Public Function numerotationRTF(ByVal l_control As System.Windows.Forms.RichTextBox, ByVal l_var As String, Optional ByVal l_vspace As Boolean = False) As String
        'retourne le texte formaté 
        Dim co As Object
        Dim l_chrline As String
        Dim i, nbpos As Short
        If l_var <> "" Then
            l_chrline = l_var
        Else
            l_chrline = l_control.Rtf
        End If
        nbpos = 0
        Dim substchr As String
        ' Each "\'d1" is a four-character RTF hex escape standing for one marker, so i + 3 drops
        ' the whole escape. It is replaced by a space-led placeholder and the running number, so
        ' the number is not read as the parameter of a preceding control word.
        ' The hex digits are read in either case (Mono's RichTextBox writes "\'D1").
        Do While InStr(1, l_chrline, "\'d1", CompareMethod.Text) <> 0
            i = InStr(1, l_chrline, "\'d1", CompareMethod.Text)
            nbpos = nbpos + 1
            ' The placeholder starts with a space only when the escape is not already preceded by
            ' one. Example: "\par\'d1 x" becomes "\par %space 1 x".
            If Mid(l_chrline, i - 1, 1) <> " " Then
                substchr = " %space "
            Else
                substchr = "%space "
            End If
            ' With l_vspace only a single space is inserted, so the example gives "\par 1 x" and
            ' the returned text has no placeholder.
            If l_vspace = True Then substchr = " "
            l_chrline = Left(l_chrline, i - 1) & substchr & CStr(nbpos) & Right(l_chrline, Len(l_chrline) - (i + 3))
        Loop
        ' Every "%space" is removed before writing back, so the example is saved as "\par  1 x",
        ' while the returned value keeps the placeholders. Text is cleared before the new Rtf is
        ' assigned.
        If g_save_num_medic = True Then
            Dim s2 As String = l_chrline
            For co = 1 To nbpos
                s2 = Replace(s2, "%space", "")
            Next
            l_control.Text = ""
            l_control.Rtf = s2
        End If

        If nbpos <> 0 Then
            If l_control.Name = "ordonnance" Then
                has_nbmedic1 = nbpos
            Else
                If l_control.Name = "ordo2" Then
                    has_nbmedic2 = nbpos
                End If
            End If
        End If
        numerotationRTF = l_chrline
    End Function
    ''' <summary>
    ''' Replaces escapes the same way as numerotationRTF, on a string alone. The result keeps the
    ''' "%space" placeholders unless l_vspace is True, and an empty input returns an empty string.
    ''' </summary>
    Public Function numerotation_RTF(ByVal l_var As String, Optional ByVal l_vspace As Boolean = False) As String

        Dim i, nbpos As Short
        Dim l_chrline As String, substchr As String, s1 As String, co As Object
        numerotation_RTF = ""
        If l_var = "" Then
            Exit Function
        Else
            l_chrline = l_var
        End If
        nbpos = 0
        ' The hex digits are read in either case (Mono's RichTextBox writes "\'D1").
        Do While InStr(1, l_chrline, "\'d1", CompareMethod.Text) <> 0
            i = InStr(1, l_chrline, "\'d1", CompareMethod.Text)
            nbpos = nbpos + 1
            If Mid(l_chrline, i - 1, 1) <> " " Then
                substchr = " %space "
            Else
                substchr = "%space "
            End If
            If l_vspace = True Then
                substchr = " "
            End If
            l_chrline = Left(l_chrline, i - 1) & substchr & CStr(nbpos) & Right(l_chrline, Len(l_chrline) - (i + 3))
        Loop
        If g_save_num_medic = True Then
            s1 = l_chrline
            For co = 1 To nbpos
                s1 = Replace(s1, "%space", "")
            Next
        End If

        numerotation_RTF = l_chrline
    End Function
    ''' <summary>
    ''' Returns n unchanged when cn does not occur in it; otherwise every occurrence is replaced by
    ''' cc. The InStr position is compared with False, which Visual Basic treats as 0.
    ''' </summary>
    Public Function replacecaractère(ByVal n As String, ByVal cn As String, ByVal cc As String) As String
        ' Remplace cn par cc dans n.
        ' ex : replacecaractère(n,"&","-")
        replacecaractère = ""


        If InStr(n, cn) = False Then
            replacecaractère = n
            Exit Function
        Else
            replacecaractère = Replace(n, cn, cc)

        End If

    End Function
    ''' <summary>
    ''' Text that already contains a space is returned as it is. Otherwise counter c puts a space
    ''' before the third, fifth, seventh character and so on: "0102030405" gives "01 02 03 04 05",
    ''' and an odd-length "12345" gives "12 34 5".
    ''' </summary>
    Public Function formatTEL(ByVal n As String) As String
        'Format les numero de tel par groupe de 2 10120304 en 10 12 03 04
        Dim i, c As Long
        Dim l As String
        l = ""
        formatTEL = n
        If n = "" Then Exit Function
        Try
            If InStr(n, " ") = 0 Then
                For i = 1 To Len(n)
                    If c = 2 Then
                        l = l & " " & Mid$(n, i, 1)
                        c = 1
                    Else
                        c = c + 1
                        l = l & Mid$(n, i, 1)
                    End If
                Next i
                formatTEL = l
            End If
        Catch e As Exception
            formatTEL = n
        End Try

    End Function
    ''' <summary>
    ''' Returns the trimmed text; a Nothing string also comes back empty, because Trim returns an
    ''' empty string for it.
    ''' </summary>
    Public Function isnull_retour_vide(ByVal l_in As String) As String
        isnull_retour_vide = ""
        If IsDBNull(l_in) = True Then
            isnull_retour_vide = ""
        Else
            isnull_retour_vide = Trim(l_in)
        End If
    End Function
    ''' <summary>
    ''' Returns False whatever l_in holds.
    ''' </summary>
    Public Function niNullniVide(ByRef l_in As Object) As Boolean
        niNullniVide = False
    End Function
    ''' <summary>
    ''' Both strings must be numeric and positive through formanum. The result is l_poids divided by
    ''' l_taille squared, formatted with one decimal, and a value ending in 0 becomes a whole
    ''' number. Example: 70 and 1.75 give 22.857, shown as 22.9; 80 and 2 give 20.0, returned as 20.
    ''' </summary>
    Public Function IMC(ByVal l_poids As String, ByVal l_taille As String) As String
        IMC = ""
        If IsNumeric(l_poids) = True And IsNumeric(l_taille) = True Then
            If formanum(l_poids) > 0 And formanum(l_taille) > 0 Then
                IMC = formanum(l_poids) / (formanum(l_taille) * formanum(l_taille))
                IMC = CDbl(IMC).ToString("00.0")
                If Right(IMC, 1) = "0" Then IMC = CInt(IMC)
            End If
        End If
    End Function
    ''' <summary>
    ''' Needs a non-empty l_poids and l_creat, a date in l_dnaiss, and an l_creat that rounds above
    ''' zero; otherwise it returns an empty string. l_poids and l_creat are first rounded to whole
    ''' numbers.
    ''' </summary>
    Public Function CLAIRANCE(ByVal l_creat As String, ByVal l_poids As String, ByVal l_sexe As Boolean, ByVal l_dnaiss As String) As String
        CLAIRANCE = ""
        If l_poids <> "" And l_creat <> "" And IsDate(l_dnaiss) = True Then
            If CInt(CDbl(formanum(l_creat)).ToString("F")) > 0 Then
                If l_sexe = True Then
                    ' l_poids times (140 minus the value ecartdate returns for l_dnaiss) times
                    ' 1.25, divided by l_creat. Example: 70, a value of 40 and 100 give 70 × 100 ×
                    ' 1.25 / 100 = 87.5, which CInt rounds to the even 88.
                    CLAIRANCE = CInt(CInt(CDbl(formanum(l_poids)).ToString("F")) * (140 - CInt(CStr(Val(ecartdate(Convert.ToDateTime(l_dnaiss).ToString("dd/MM/yyyy"), "", 1, 3))))) * 1.25 / CInt(CDbl(formanum(l_creat)).ToString("F")))
                Else
                    ' Same formula with the factor 1.04 when l_sexe is False, so the same inputs
                    ' give 72.8, rounded to 73.
                    CLAIRANCE = CInt(CInt(CDbl(formanum(l_poids)).ToString("F")) * (140 - CInt(CStr(Val(ecartdate(Convert.ToDateTime(l_dnaiss).ToString("dd/MM/yyyy"), "", 1, 3))))) * 1.04 / CInt(CDbl(formanum(l_creat)).ToString("F")))
                End If
            End If
        End If

    End Function

End Module
