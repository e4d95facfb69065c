' Reads program and toolbar settings from the INI file named by Filenameini into module-wide
' state, and merges RTF letter templates with data for each recipient. inittoolbar fills the
' v...name and v...pathexe globals. It also enables or disables MDIForm1 toolbar buttons and menu
' items according to whether each external program path is set. rereplace_rtf_old copies a
' template RTF into an output RTF one character at a time and hands each %field to
' replace_new_rtf. For multi-recipient mail it repeats the template once per recipient inside a
' single RTF document. After the merge it can pass the output to RTF_Fusionner with the
' g_mc_RTFmixer and g_remp_RTFmixer arrays, and any failure path sets g_echec.
Imports System.Text.Json
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic

Partial Module Divers
    ''' <summary>
    ''' Needs Filenameini set and MDIForm1's toolbar built, since every setting is read from that
    ''' file and applied straight to the form. Each setting follows one pattern: a 255-space buffer,
    ''' GetPrivateProfileString returning the number of characters copied, then Left$(Trim$(sdata),
    ''' ldata) to keep only those characters.
    ''' </summary>
    Public Sub inittoolbar()

        'ecran de travail
        '----------------
        appnameini = "option"
        ' The Vitale button and file-menu entries 7 and 9 follow g_lecteur_vital in both
        ' directions, so each call resets them.
        If g_lecteur_vital Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale", True)
            MDIForm1._menufichier_7.Enabled = True
            MDIForm1._menufichier_9.Enabled = True
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale", False)
            MDIForm1._menufichier_7.Enabled = False
            MDIForm1._menufichier_9.Enabled = False
        End If

        Dim sdata As String
        Dim ldata As Integer
        'lecture de l'indicateur de maj des données Vitale
        sdata = Space$(255)
        ' The default "yes" applies when the key is missing, so g_maj_adresse becomes True unless
        ' the file holds another value. Any other value leaves the flag as it was rather than
        ' setting it False. The same rule holds for MAJ_VIT_Pr and g_maj_prenom.
        ldata = GetPrivateProfileString(appnameini, "MAJ_VIT_Ad", "yes", sdata, 255, Filenameini)
        If Left$(Trim$(sdata), ldata) = "yes" Then
            g_maj_adresse = True
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "MAJ_VIT_Pr", "yes", sdata, 255, Filenameini)
        If Left$(Trim$(sdata), ldata) = "yes" Then
            g_maj_prenom = True
        End If
        'pour accès programmes extérieurs
        appnameini = "toolbar"
        sdata = Space$(255)
        ' For each external program below, only the pathexe key decides the button state. The name
        ' key is just stored in its global, except comptaname, which can also become a menu
        ' caption.
        ldata = GetPrivateProfileString(appnameini, "accessname", "", sdata, 255, Filenameini)
        vaccessname = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "accesspathexe", "", sdata, 255, Filenameini)
        vaccesspathexe = Left$(Trim$(sdata), ldata) '"DBSW.EXE c:\DAO\FISI.mdb"
        ' The default is "", so an empty path means the key is absent or blank, and the button is
        ' disabled.
        If Not vaccesspathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "access", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "access", False)
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "agendaname", "", sdata, 255, Filenameini)
        vagendaname = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "agendapathexe", "", sdata, 255, Filenameini)
        vagendapathexe = Left$(Trim$(sdata), ldata) '"3296.exe"
        ' A set agenda path also shows and enables screen-menu entry 10. An empty path only
        ' disables the button, and the menu entry keeps its current state.
        If Not vagendapathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "agenda", True)
            MDIForm1._menuecran_10.Enabled = True
            MDIForm1._menuecran_10.Visible = True
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "agenda", False)
        End If
        'agenda 2035
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "ag2035name", "", sdata, 255, Filenameini)
        vag2035name = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "ag2035pathexe", "", sdata, 255, Filenameini)
        vag2035pathexe = Left$(Trim$(sdata), ldata) '"3296.exe"
        If Not vag2035pathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "ag2035", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "ag2035", False)
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "bnotename", "", sdata, 255, Filenameini)
        vbnotename = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "bnotepathexe", "", sdata, 255, Filenameini)
        vbnotepathexe = Left$(Trim$(sdata), ldata) '"NOTEPAD.EXE"
        If Not vbnotepathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "blocnote", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "blocnote", False)
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "calcuname", "", sdata, 255, Filenameini)
        vcalcuname = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "calcupathexe", "", sdata, 255, Filenameini)
        vcalcupathexe = Left$(Trim$(sdata), ldata) '"calc.exe"
        If Not vcalcupathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "calcul", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "calcul", False)
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "comptaname", "", sdata, 255, Filenameini)
        vcomptaname = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "comptapathexe", "", sdata, 255, Filenameini)
        vcomptapathexe = Left$(Trim$(sdata), ldata) '"calc.exe"
        ' With an empty comptabilite path, nothing here touches the button or screen-menu entry 7.
        ' With a path set, the menu caption becomes comptaname only when that name is non-empty;
        ' otherwise the existing caption stays.
        If Not vcomptapathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "comptabilite", True)
            MDIForm1._menuecran_7.Enabled = True
            If vcomptaname <> "" Then
                MDIForm1._menuecran_7.Text = vcomptaname
            End If
            MDIForm1._menuecran_7.Visible = True
        End If
        'fin param menu
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "excelname", "", sdata, 255, Filenameini)
        vexcelname = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "excelpathexe", "", sdata, 255, Filenameini)
        vexcelpathexe = Left$(Trim$(sdata), ldata) '"EXST7.EXE"
        If Not vexcelpathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "excel", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "excel", False)
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "fisipadname", "", sdata, 255, Filenameini)
        vfisipadname = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "fisipadpathexe", "", sdata, 255, Filenameini)
        vfisipadpathexe = Left$(Trim$(sdata), ldata) ' "isi_pad.exe /vf=5"
        If Not vfisipadpathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "fisipad", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "fisipad", False)
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "wordname", "", sdata, 255, Filenameini)
        vwordname = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "wordpathexe", "", sdata, 255, Filenameini)
        vwordpathexe = Left$(Trim$(sdata), ldata) '"winword.exe"
        If Not vwordpathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "word", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "word", False)
        End If
        'vidal
        If g_vidal And Not g_listeag Then
            ' The vidal button depends on flags set elsewhere, not on the INI file. It is enabled
            ' only when g_vidal is True and g_listeag is False.
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "vidal", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "vidal", False)
        End If
        'herisson
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "b1name", "", sdata, 255, Filenameini)
        vb1name = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "b1pathexe", "", sdata, 255, Filenameini)
        vb1pathexe = Left$(Trim$(sdata), ldata) '"herisson.exe */config /conf=1"
        If Not vb1pathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "option1", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "option1", False)
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "b1tooltip", "", sdata, 255, Filenameini)
        sdata = Left$(Trim$(sdata), ldata) '"Herisson"
        'toolbar.b2
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "b2name", "", sdata, 255, Filenameini)
        vb2name = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "b2pathexe", "", sdata, 255, Filenameini)
        vb2pathexe = Left$(Trim$(sdata), ldata) '""
        ' Button option2 needs both b2pathexe and b1pathexe. If b2pathexe is empty, the button is
        ' left untouched; if only b1pathexe is empty, it is disabled.
        If Not vb2pathexe = "" Then
            If Not vb1pathexe = "" Then
                Call TSB_Button_enabled(MDIForm1.ToolStrip1, "option2", True)
            Else
                Call TSB_Button_enabled(MDIForm1.ToolStrip1, "option2", False)
            End If
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "b2tooltip", "", sdata, 255, Filenameini)
        sdata = Left$(Trim$(sdata), ldata) '"tooltip2"
        'toolbar.b3
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "b3name", "", sdata, 255, Filenameini)
        vb3name = Left$(Trim$(sdata), ldata)
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "b3pathexe", "", sdata, 255, Filenameini)
        vb3pathexe = Left$(Trim$(sdata), ldata) '"Hrs3*.exe born_lacte.har"
        If Not vb3pathexe = "" Then
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "option3", True)
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "option3", False)
        End If
        sdata = Space$(255)
        ldata = GetPrivateProfileString(appnameini, "b3tooltip", "", sdata, 255, Filenameini)
        sdata = Left$(Trim$(sdata), ldata) '"tooltip3"

    End Sub
    ''' <summary>
    ''' Merges template namefichier into output namefichierd. With l_type_mail = 2 it writes
    ''' l_nbr_dest copies for recipient ids 1 to l_nbr_dest, separated by page breaks; any other
    ''' type writes one copy for l_id_dest. l_ecran picks which default-text setting decides the
    ''' separator form. Success leaves through Exit Sub without touching g_echec, while every
    ''' failure path ends at bcl_zero.
    ''' </summary>
    Public Sub rereplace_rtf_old(ByVal namefichier As String, ByVal namefichierd As String, ByVal l_id_dest As Integer,
                                 ByVal l_nbr_dest As Integer, ByVal l_type_mail As Integer, ByVal l_ident As Integer,
                                 ByVal l_ecran As String)

        Dim iloop As String
        Dim iallumes As String
        Dim cfloop As String
        Dim ifnum As Short
        Dim ifdn, j As Integer
        Dim linedata As String = ""
        ' lastligne marks the start of a new copy, so that copy's opening "{" gets dropped.
        Dim lastligne As Boolean

        'pour place rpps sur l'entete ordonnance
        'pour place entetes sur l'entete ordonnance
        Dim keypos As Short
        Dim aa As Short
        Dim eesv As Short
        Dim sdata As String
        Dim lenreturn As Integer
        Dim l_txtdef As String

        ' .page -> açcès au numero de page (page +/-page)
        Dim kk, l As Integer
        'ajout plugin rtf
        Dim mv_cheminrtf As String

        ' Until the output file is opened, any error jumps to fin, which ends the merge as a
        ' failure.
        On Error GoTo fin

        ' Screens with no matching case get "no", so their copies are separated by the literal
        ' text " %page" instead of the RTF \page control word.
        Select Case l_ecran

            Case "Form7cou", "courrier"
                l_txtdef = vcouttxdef
            Case "Form8cro", "cro"
                l_txtdef = vcrottxdef
            Case "Formflash", "Fiche Flash"
                l_txtdef = vflashttxdef
            Case Else
                l_txtdef = "no"

        End Select

        '26/10/2009  passage en act rpps
        sdata = Space(255)
        ' The RPPS value comes from the licence section with a 250-character limit and is turned
        ' into a Code 128 string. It is formatted only when encoding gave a non-empty result. An
        ' empty sdata later makes the RPPS marker disappear from the output.
        lenreturn = GetPrivateProfileString("licence", "RPPS", "", sdata, 250, Filenameini)
        sdata = Left(sdata, lenreturn)
        sdata = Code128(sdata)
        If Not sdata = "" Then
            sdata = forma_code128(sdata)
        End If

        ''''''''''''''''''
        'contrôle entête
        keypos = GetPrivateProfileInt("Entête", "formatIMP", 0, Filenameini)
        ' Each formatIMP value is reduced to 0 or 1, so any nonzero number, negative included,
        ' becomes 1.
        If keypos <> 0 Then
            keypos = 1
        End If
        'positionnement de l'entête
        eesv = GetPrivateProfileInt("consultation", "formatIMP", 0, Filenameini)
        If eesv <> 0 Then
            eesv = 1
        End If
        aa = GetPrivateProfileInt("ordonnance", "formatIMPordo", 0, Filenameini)
        If aa <> 0 Then
            aa = 1
        End If

        'initialisation des tableaux RTFmixer
        ReDim g_mc_RTFmixer(0)
        ReDim g_remp_RTFmixer(0)
        g_index_RTFmixer = 0

        ' From here on, a failure opening or writing the output shows the ferm prompt. Yes retries
        ' the failing statement; No falls through to bcl_zero.
        On Error GoTo ferm
        ' OpenMode.Output starts the output file empty, replacing any earlier content.
        FileOpen(2, namefichierd, OpenMode.Output)
        'positionnement a la fin du fichier
        kk = CInt(FileLen(namefichierd))
        myform = MDIForm1.ActiveMdiChild

        'init traitement de texte  conservé  démarrage 03/12/06
        ifnum = 0
        ' g_word stays True for the whole merge when a non-A4 prescription is printed from
        ' Form4ord. It is reset both on success and at bcl_zero.
        If g_ordo_A4 = False And MDIForm1.ActiveMdiChild.Name = "Form4ord" Then
            g_word = True
        End If

        ' Example: l_type_mail = 2 with l_nbr_dest = 3 runs three passes with l_id_dest 1, 2 and
        ' 3, while any other type runs one pass with the caller's l_id_dest. If l_nbr_dest is 0,
        ' the loop body never runs and the output stays empty.
        If l_type_mail = 2 Then
            ifdn = l_nbr_dest
        Else
            ifdn = 1
        End If
        For j = 1 To ifdn

            If l_type_mail = 2 Then
                l_id_dest = j
            End If

            ' Opening the template uses the bcl_dem prompt, so the user can close the file in the
            ' word processor and retry. Once it is open, read errors go straight to bcl_zero.
            On Error GoTo bcl_dem
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'ouverture fichier rtf pour remplacement variables mailmerge
            FileOpen(1, namefichier, OpenMode.Input)
            On Error GoTo bcl_zero
            While Not EOF(1)

                ' Checked before each new character is read: a line counts as complete once the
                ' buffer ends with CR LF. Only then is the marker replaced and the line written.
                If Len(linedata) > 2 Then
                    If Right(linedata, 2) = vbNewLine Then
                        'rpps sur l'entete ordonnance a revoir
                        If InStr(linedata, "\'25\'52\'50\'50\'53\'43\'42") <> 0 Then
                            'LFICH - gestion e-presta ACT (rpps)
                            If sdata <> "" Then
                                ' replaceword puts the Code 128 string in place of the
                                ' escaped-byte marker searched above, or removes the marker when
                                ' sdata is empty.
                                linedata = replaceword(linedata, sdata, "\'25\'52\'50\'50\'53\'43\'42")
                            Else
                                linedata = replaceword(linedata, "", "\'25\'52\'50\'50\'53\'43\'42")
                            End If
                        End If
                        ' When a new copy begins, its leading "{" is removed, so the copy
                        ' continues inside the group still open from the previous one.
                        If lastligne Then
                            If Left(linedata, 1) = "{" Then
                                linedata = Right(linedata, Len(linedata) - 1)
                            End If
                            lastligne = False
                        End If
                        ' For every copy but the last, a line whose last 20 characters contain
                        ' "\par }}" or "\par}}" is held in linedata instead of written. It goes
                        ' out together with a later line whose tail no longer matches, or meets
                        ' the end-of-pass trimming. The last copy writes every line.
                        If Not j = ifdn Then
                            If Not findword("\par }}", Right(linedata, 20)) And Not findword("\par}}", Right(linedata, 20)) Then
                                ' Drops the buffered CR LF because PrintLine adds its own line
                                ' ending.
                                linedata = Left(linedata, Len(linedata) - 2)
                                PrintLine(2, linedata)
                                linedata = ""
                            End If
                        Else
                            linedata = Left(linedata, Len(linedata) - 2)
                            PrintLine(2, linedata)
                            linedata = ""
                        End If
                    End If
                End If
                '  ecriture du contenu de la ligne dans le fichier temp.de sortie
                'la boucle ci dessous identifie les données mailmerge
                'd'ou fichier source rtf et fichier de sortie rtf doivent avoir une longueur identique
                'si ils ont une longueur différente il faut ajuster avec des espace avant la fin du l'entete
                iloop = FileSystem.InputString(1, 1)
                ' A "%" starts a merge field. Characters up to the next delimiter (\, space, *,
                ' comma, -, ., /, CR, LF, ), { or }) form the field name. The delimiter is kept in
                ' iallumes and written back after the value.
                If iloop = "%" Then
                    'mailmerge on analyse la variable pour intégrer la données du salarié correspondant
                    cfloop = ""
                    iloop = FileSystem.InputString(1, 1)
                    While iloop <> "\" And iloop <> " " And iloop <> "*" And iloop <> "," And iloop <> "-" And iloop <> "." And iloop <> "/" And iloop <> vbLf And iloop <> vbCr And iloop <> ")" And iloop <> "{" And iloop <> "}"
                        cfloop = cfloop + iloop
                        iloop = FileSystem.InputString(1, 1)
                    End While
                    iallumes = iloop
                    ' Fields e, es and le also remove the character buffered just before the "%".
                    ' Example: buffer "ab" followed by "%le " gives "a", then the value, then " ".
                    If cfloop = "e" Or cfloop = "es" Or cfloop = "le" Then
                        linedata = Left(linedata, Len(linedata) - 1)
                    End If
                    ' replace_new_rtf returns the text for the field, given the current recipient
                    ' id and the caller's mail settings.
                    iloop = replace_new_rtf(cfloop, l_id_dest, l_nbr_dest, l_type_mail, l_ident, l_ecran)
                    '  gestion de la fin du traitement mail merge
                    iloop = iloop & iallumes
                End If
                linedata = linedata & iloop
                ' Repeats the leading-brace removal for the first character of a copy, which
                ' arrives before any complete line has been checked. Example: a new pass reads "{"
                ' into an empty buffer, and it is discarded at once.
                If lastligne Then
                    If Left(linedata, 1) = "{" Then
                        linedata = Right(linedata, Len(linedata) - 1)
                    End If
                    lastligne = False
                End If
            End While

            ' Flags the next pass as a new copy.
            lastligne = True
            If Not j = ifdn Then
                ' Scans backward from the last character to the first "}" and cuts it and anything
                ' after it. Example: "...\par }}" loses only its final "}", so the document group
                ' stays open for the next copy, whose "{" is dropped at its start.
                For l = 0 To Len(linedata)
                    If Mid(linedata, Len(linedata) - l, 1) = "}" Then
                        linedata = Left(linedata, Len(linedata) - (l + 1))
                        Exit For
                    End If
                Next
                ' With the screen's default-text setting at "yes", the RTF \page control word is
                ' appended; any other value appends " %page" as text.
                If l_txtdef = "yes" Then
                    linedata = linedata & "\page"
                Else
                    linedata = linedata & " " & "%page"
                End If
            End If
            ' Writes what remains at end of file, including held-back closing lines, so the last
            ' copy keeps its final closing braces.
            PrintLine(2, linedata)

            linedata = ""

            FileClose(1)

        Next j

        FileClose(1)
        FileClose(2)

        'Telecommande RTFmixer
        '-----------------------
        If g_index_RTFmixer <> 0 Then
            ' Builds the temporary path by concatenation. For example, varpathmod "X\", varposte
            ' "P" and g_NumPC "2" give "X\RTFP2.rtf".
            mv_cheminrtf = varpathmod & "RTF" & varposte & g_NumPC & ".rtf"
            ' The output is replaced by the RTF_Fusionner result only when that call returns True;
            ' otherwise the merged file stays as written.
            If RTF_Fusionner(namefichierd, g_index_RTFmixer, g_mc_RTFmixer, g_remp_RTFmixer, mv_cheminrtf, Filenameini) Then
                FileCopy(mv_cheminrtf, namefichierd)
            End If
        End If


        g_word = False

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Resets the mixer state so the next merge starts empty.
        ReDim g_mc_RTFmixer(0)
        ReDim g_remp_RTFmixer(0)
        g_index_RTFmixer = 0
        Exit Sub

' Errors raised before the output file opens skip both prompts and go straight to the failure
' cleanup.
fin:
        Resume bcl_zero

        'contournement d'erreur lié au fichier temporaire sortie courrier
bcl_dem:
        ' Reached when the template cannot be opened. Yes retries opening it; No abandons the
        ' merge through bcl_zero.
        Title = "Attention, modèle type d'ordonnance ouvert."
        Msg = "Une session du fichier '" & namefichier & "' est en cours !" & vbCrLf & vbCrLf _
        & "Basculez sur le traitement de texte, " _
        & vbCrLf & "Fermez ce fichier et cliquez sur " _
        & "Oui pour l'ouvrir," & vbCrLf & "cliquez sur non pour annuler."
        DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Information
        Response = MsgBox(Msg, DgDef, Title)
        If Response = MsgBoxResult.Yes Then
            Resume
        End If
        Resume bcl_zero

ferm:
        ' Reached when the output cannot be opened or written. Yes retries; No falls through into
        ' bcl_zero below.
        Title = "Attention, modèle d'ordonnance ouvert."
        Msg = "Une session du fichier '" & namefichierd & "' est en cours !" & vbCrLf & vbCrLf _
        & "Basculez sur le traitement de texte, " _
        & vbCrLf & "Fermez ce fichier et cliquez sur " _
        & "Oui pour l'ouvrir," & vbCrLf & "cliquez sur non pour annuler l'impression."
        DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Information
        Response = MsgBox(Msg, DgDef, Title)
        If Response = MsgBoxResult.Yes Then
            Resume
        End If

bcl_zero:
        ' Shared failure exit. It re-enables the main window, clears g_word, closes file numbers 1
        ' and 2, restores the cursor and sets g_echec for the caller. Nothing here clears g_echec,
        ' and the success path skips this block through Exit Sub.
        MDIForm1.Enabled = True
        g_word = False
        FileClose(1)
        FileClose(2)
        g_echec = True
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
End Module
