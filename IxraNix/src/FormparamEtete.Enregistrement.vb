' Persists the parameters form to the INI file named by Filenameini through
' WritePrivateProfileString. It also converts the fifteen header lines between their RichTextBox
' controls and compact RTF fragments. savini is the entry point: it writes keys section by section
' from check boxes, option buttons, combos and text boxes, copies some values into shared
' variables, and calls save_entête partway through. save_entête builds each fragment with
' stringrtf, which maps the box's Tag colour through qbrtc, then stores a second copy under the Ft
' keys. maj_ligne_ET and maj_ligne_ET_rtf load a line back from stored values, and dragging
' Label31 sets the left indent that stringrtf later reads.
#Region "Imports"

Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports IxraNix.DeclareCS32
Imports Microsoft.VisualBasic.FileIO


#End Region

Partial Friend Class FormparamEtete
    Inherits System.Windows.Forms.Form

#Region "Sauvegarde Param Général dans le fichier ini file"
    ''' <summary>
    ''' Writes each setting of the form to the INI file. Each WritePrivateProfileString result lands
    ''' in reslt and is overwritten by the next call without being tested, so the method attempts
    ''' every key in turn whatever each call returns.
    ''' </summary>
    Sub savini()

        Dim tempo, ChaineCR As String
        Dim reslt As Integer

        ' ImageIndex is an Integer assigned to a String, so the key receives its decimal text; an
        ' index of 2 is written as "2". Each of the six buttons feeds the lw1View or lw2View key
        ' of its section.
        ChaineCR = Button1.ImageIndex
        reslt = WritePrivateProfileString("certificat", "lw1View", ChaineCR, Filenameini)
        ChaineCR = Button2.ImageIndex
        reslt = WritePrivateProfileString("courrier", "lw1View", ChaineCR, Filenameini)
        ChaineCR = Button3.ImageIndex
        reslt = WritePrivateProfileString("courrier", "lw2View", ChaineCR, Filenameini)
        ChaineCR = Button4.ImageIndex
        reslt = WritePrivateProfileString("cro", "lw1View", ChaineCR, Filenameini)
        ChaineCR = Button5.ImageIndex
        reslt = WritePrivateProfileString("cro", "lw2View", ChaineCR, Filenameini)
        ChaineCR = Button6.ImageIndex
        reslt = WritePrivateProfileString("correspondance", "lw1View", ChaineCR, Filenameini)

        ' The wait cursor covers the remaining writes and is set back to the default only at the
        ' end of the method.
        Cursor.Current = Cursors.WaitCursor

        tempo = TextBoxLexique.Text
        reslt = WritePrivateProfileString("lexique", "liste", tempo, Filenameini)

        ' A check box read through CheckState is written as "1" only when fully checked; an
        ' indeterminate state also gives "0".
        If CheckimpO.CheckState = CheckState.Checked Then ChaineCR = "1" Else ChaineCR = "0"
        reslt = WritePrivateProfileString("ordonnance", "formatIMP", ChaineCR, Filenameini)

        If CheckimpC.CheckState = CheckState.Checked Then ChaineCR = "1" Else ChaineCR = "0"
        reslt = WritePrivateProfileString("consultation", "formatIMP", ChaineCR, Filenameini)

        ' When is_form_load reports Formparam as loaded, its cmdOK.Tag is set to True before the
        ' headers are saved; otherwise nothing is flagged.
        If is_form_load("Formparam", False) Then Formparam.cmdOK.Tag = True

        ' The fifteen header lines are saved here, before the Entête formatIMP key below, and
        ' save_entête ends by setting btOK.Tag to False.
        save_entête()

        If Check_impRTF.Checked = True Then ChaineCR = "1" Else ChaineCR = "0"
        reslt = WritePrivateProfileString("Entête", "formatIMP", ChaineCR, Filenameini)

        'VDEFAUT
        If Option9.Checked = True Then
            ' vcorttxdef is both written to the file and kept in the shared variable, so code
            ' reading the variable sees the new choice without rereading the INI; the other ttxdef
            ' values follow the same pattern.
            vcorttxdef = "yes"
        Else
            vcorttxdef = "no"
        End If
        reslt = WritePrivateProfileString("correspondance", "ttxdef", vcorttxdef, Filenameini)

        ' Trim forces the CheckState enum into its numeric text: "0" unchecked, "1" checked, "2"
        ' indeterminate. The lines without Trim perform the same implicit conversion.
        tempo = Trim(Checkcorresdef.CheckState)
        reslt = WritePrivateProfileString("correspondance", "chkindiq", tempo, Filenameini)
        If OptionScorres.Checked = True Then
            ChaineCR = "1"
        Else
            ChaineCR = "0"
        End If
        reslt = WritePrivateProfileString("correspondance", "Triparident", ChaineCR, Filenameini)

        If RadioButton1.Checked = True Then
            ChaineCR = "1"
        Else
            ChaineCR = "0"
        End If
        reslt = WritePrivateProfileString("correspondance", "Triparident_T", ChaineCR, Filenameini)

        tempo = Checkcreersipas4.CheckState
        reslt = WritePrivateProfileString("correspondance", "creerconsult", tempo, Filenameini)
        tempo = Checkcreersyste4.CheckState
        reslt = WritePrivateProfileString("correspondance", "creersyste", tempo, Filenameini)
        tempo = CheckNomFichier.CheckState
        reslt = WritePrivateProfileString("correspondance", "nomdocnomfichier", tempo, Filenameini)

        tempo = TextMotif4.Text
        reslt = WritePrivateProfileString("correspondance", "motif", tempo, Filenameini)
        tempo = Text43.Text
        reslt = WritePrivateProfileString("exe", "scanexe", tempo, Filenameini)
        ' varscanexe is updated alongside the file so the shared variable matches what was just
        ' written.
        varscanexe = tempo

        ' reslt is reused here to hold the combo's SelectedIndex. -1 means nothing is selected,
        ' and the literal "vide" is then written instead of the combo's text.
        reslt = Combo_type.SelectedIndex
        If reslt <> -1 Then
            tempo = Combo_type.Text
        Else
            tempo = "vide"
        End If
        reslt = WritePrivateProfileString("correspondance", "typedef", tempo, Filenameini)

        tempo = cbWIA.CheckState
        reslt = WritePrivateProfileString("correspondance", "utiliserWIA", tempo, Filenameini)
        ' utiliseWIA takes the Boolean Checked value, while the INI gets the numeric CheckState
        ' text.
        utiliseWIA = cbWIA.Checked


        'VDEFAUT
        If Option7.Checked = True Then
            vcerttxdef = "yes"
        Else
            vcerttxdef = "no"
        End If
        reslt = WritePrivateProfileString("certificat", "ttxdef", vcerttxdef, Filenameini)
        tempo = Trim(Checkcertifdef.CheckState)
        reslt = WritePrivateProfileString("certificat", "chkindiq", tempo, Filenameini)
        tempo = Checkcreersipas3.CheckState
        reslt = WritePrivateProfileString("certificat", "creerconsult", tempo, Filenameini)
        tempo = Checkcreersyste3.CheckState
        reslt = WritePrivateProfileString("certificat", "creersyste", tempo, Filenameini)

        tempo = TextMotif3.Text
        reslt = WritePrivateProfileString("certificat", "motif", tempo, Filenameini)

        ' When SSCheck1 is checked, the flag "1" and the four title texts are written. Otherwise
        ' only the flag "0" is written, and the titrecro, titrecro_n, titrecro_a and titrecro_t
        ' keys keep whatever the file already held.
        If SSCheck1.Checked = True Then
            tempo = "1"
            reslt = WritePrivateProfileString("cro", "titrecrodif", tempo, Filenameini)
            tempo = _Text3_0.Text : reslt = WritePrivateProfileString("cro", "titrecro", tempo, Filenameini)
            tempo = _Text3_1.Text : reslt = WritePrivateProfileString("cro", "titrecro_n", tempo, Filenameini)
            tempo = _Text3_2.Text : reslt = WritePrivateProfileString("cro", "titrecro_a", tempo, Filenameini)
            tempo = _Text3_3.Text : reslt = WritePrivateProfileString("cro", "titrecro_t", tempo, Filenameini)

        Else
            reslt = WritePrivateProfileString("cro", "titrecrodif", "0", Filenameini)

        End If
        tempo = Trim(CheckCourrierdef.CheckState)
        reslt = WritePrivateProfileString("courrier", "chkindiq", tempo, Filenameini)
        tempo = Trim(Checkcrodef.CheckState)
        reslt = WritePrivateProfileString("cro", "chkindiq", tempo, Filenameini)
        ChaineCR = Trim(Checkcroassis.CheckState)
        reslt = WritePrivateProfileString("cro", "chkassis", ChaineCR, Filenameini)
        ChaineCR = Trim(Checkcourrierassis.CheckState)
        reslt = WritePrivateProfileString("courrier", "chkassis", ChaineCR, Filenameini)
        ChaineCR = Trim(Checkcrosaisie.CheckState)
        reslt = WritePrivateProfileString("cro", "chksaisie", ChaineCR, Filenameini)
        ChaineCR = Trim(Checkcourriersaisie.CheckState)
        reslt = WritePrivateProfileString("courrier", "chksaisie", ChaineCR, Filenameini)
        ChaineCR = Trim(cbINSAutoCourrier.CheckState)
        reslt = WritePrivateProfileString("courrier", "insAutoCourrier", ChaineCR, Filenameini)
        If OptionScourrier.Checked = True Then
            ChaineCR = "1"
        Else
            ChaineCR = "0"
        End If
        reslt = WritePrivateProfileString("courrier", "Triparident", ChaineCR, Filenameini)

        If OptionScro.Checked = True Then
            ChaineCR = "1"
        Else
            ChaineCR = "0"
        End If
        reslt = WritePrivateProfileString("cro", "Triparident", ChaineCR, Filenameini)

        'type TTX
        If Option11.Checked = True Then
            vcouttxdef = "yes"
        Else
            vcouttxdef = "no"
        End If
        reslt = WritePrivateProfileString("courrier", "ttxdef", vcouttxdef, Filenameini)
        'titre du courrier
        If Checktitrecourrier.CheckState = CheckState.Checked Then
            ' Unlike most check boxes here, the title options are stored as "yes" or "no", not as
            ' CheckState numbers.
            tempo = "yes"
        Else
            tempo = "no"
        End If
        reslt = WritePrivateProfileString("courrier", "nomdutype", tempo, Filenameini)

        If Option13.Checked = True Then
            vcrottxdef = "yes"
        Else
            vcrottxdef = "no"
        End If
        reslt = WritePrivateProfileString("cro", "ttxdef", vcrottxdef, Filenameini)
        'titre du cro si True le nom du type TTX
        If Checktitrecro.CheckState = CheckState.Checked Then
            tempo = "yes"
        Else
            tempo = "no"
        End If
        reslt = WritePrivateProfileString("cro", "nomdutype", tempo, Filenameini)

        If Option16.Checked Then
            vconfttxdef = "yes"
        Else
            vconfttxdef = "no"
        End If
        reslt = WritePrivateProfileString("dossier", "ttxdef", vconfttxdef, Filenameini)
        'destinataire
        tempo = Combo21.SelectedIndex
        ' SelectedIndex is stored as its number, so an empty selection is written as "-1".
        reslt = WritePrivateProfileString("courrier", "destidef", tempo, Filenameini)
        tempo = Combo22.SelectedIndex
        reslt = WritePrivateProfileString("cro", "destidef", tempo, Filenameini)

        'DOCUMENTS QUI PEUVENT AUTHENTIFIER UN RDV CRO
        If text_R_CRO.Text = "" Then tempo = "*" Else tempo = text_R_CRO.Text
        ' An empty list is stored as "*", so this method never writes the key blank.
        reslt = WritePrivateProfileString("cro", "liste", tempo, Filenameini)

        If text_R_Courrier.Text = "" Then tempo = "*" Else tempo = text_R_Courrier.Text
        reslt = WritePrivateProfileString("courrier", "liste", tempo, Filenameini)

        tempo = TextTitre.Text
        reslt = WritePrivateProfileString("courrier", "titre", tempo, Filenameini)
        tempo = TextTitre2.Text
        reslt = WritePrivateProfileString("cro", "titre", tempo, Filenameini)

        tempo = Checkgenerer.CheckState
        reslt = WritePrivateProfileString("courrier", "question", tempo, Filenameini)
        tempo = Checkgenerer2.CheckState
        reslt = WritePrivateProfileString("cro", "question", tempo, Filenameini)

        tempo = Checkcreersipas.CheckState
        reslt = WritePrivateProfileString("courrier", "creerconsult", tempo, Filenameini)
        tempo = Checkcreersipas2.CheckState
        reslt = WritePrivateProfileString("cro", "creerconsult", tempo, Filenameini)
        tempo = Checkcreersyste.CheckState
        reslt = WritePrivateProfileString("courrier", "creersyste", tempo, Filenameini)
        tempo = Checkcreersyste2.CheckState
        reslt = WritePrivateProfileString("cro", "creersyste", tempo, Filenameini)

        tempo = TextMotif.Text
        reslt = WritePrivateProfileString("courrier", "motif", tempo, Filenameini)
        tempo = TextMotif2.Text
        reslt = WritePrivateProfileString("cro", "motif", tempo, Filenameini)

        ' Option20 takes precedence over Option18: when it is checked, "aucun" is stored whatever
        ' Option18 says; otherwise Option18 gives "yes" or "no".
        If Option20.Checked Then
            vflashttxdef = "aucun"
        Else
            If Option18.Checked Then
                vflashttxdef = "yes"
            Else
                vflashttxdef = "no"
            End If
        End If
        reslt = WritePrivateProfileString("ficheflash", "ttxdef", vflashttxdef, Filenameini)

        Cursor.Current = Cursors.Default

    End Sub


    'Sauvegarde des Entetes
    Public Sub save_entête()
        ' sauvegarde des 15 ENTETES dans le fichier ini
        Dim i As Short, tt As String
        Dim S1, S2 As String
        ' stringrtf reads SelectionIndent before selecting all text, so the margins come from the
        ' current caret or selection of each box. Each fragment is kept in vT0 to vT14 and written
        ' under keys t0 to t14.
        vT0 = stringrtf(RTB0)

        Dim res As Short
        res = WritePrivateProfileString("Entête", "t0", vT0, Filenameini)
        vT1 = stringrtf(RTB1)

        res = WritePrivateProfileString("Entête", "t1", vT1, Filenameini)
        vT2 = stringrtf(RTB2)

        res = WritePrivateProfileString("Entête", "t2", vT2, Filenameini)
        vT3 = stringrtf(RTB3)

        res = WritePrivateProfileString("Entête", "t3", vT3, Filenameini)
        vT4 = stringrtf(RTB4)

        res = WritePrivateProfileString("Entête", "t4", vT4, Filenameini)
        vT5 = stringrtf(RTB5)

        res = WritePrivateProfileString("Entête", "t5", vT5, Filenameini)
        vT6 = stringrtf(RTB6)

        res = WritePrivateProfileString("Entête", "t6", vT6, Filenameini)
        vT7 = stringrtf(RTB7)

        res = WritePrivateProfileString("Entête", "t7", vT7, Filenameini)
        vT8 = stringrtf(RTB8)

        res = WritePrivateProfileString("Entête", "t8", vT8, Filenameini)
        vT9 = stringrtf(RTB9)

        res = WritePrivateProfileString("Entête", "t9", vT9, Filenameini)
        vT10 = stringrtf(RTB10)

        res = WritePrivateProfileString("Entête", "t10", vT10, Filenameini)
        vT11 = stringrtf(RTB11)

        res = WritePrivateProfileString("Entête", "t11", vT11, Filenameini)
        vT12 = stringrtf(RTB12)

        res = WritePrivateProfileString("Entête", "t12", vT12, Filenameini)
        vT13 = stringrtf(RTB13)

        res = WritePrivateProfileString("Entête", "t13", vT13, Filenameini)
        vT14 = stringrtf(RTB14)

        res = WritePrivateProfileString("Entête", "t14", vT14, Filenameini)

        vT8 = stringrtf(RTB8)
        ' In a second pass, each box's full Rtf goes through forma_sans_sautpage and is stored
        ' under Ft0 to Ft14. Every line is therefore saved twice, once as the stringrtf fragment
        ' and once derived from the box's whole Rtf.
        For i = 0 To 14
            Select Case i
                Case 0
                    tt = forma_sans_sautpage(RTB0.Rtf)
                Case 1
                    tt = forma_sans_sautpage(RTB1.Rtf)
                Case 2
                    tt = forma_sans_sautpage(RTB2.Rtf)
                Case 3
                    tt = forma_sans_sautpage(RTB3.Rtf)
                Case 4
                    tt = forma_sans_sautpage(RTB4.Rtf)
                Case 5
                    tt = forma_sans_sautpage(RTB5.Rtf)
                Case 6
                    tt = forma_sans_sautpage(RTB6.Rtf)
                Case 7
                    tt = forma_sans_sautpage(RTB7.Rtf)
                Case 8
                    tt = forma_sans_sautpage(RTB8.Rtf)
                Case 9
                    tt = forma_sans_sautpage(RTB9.Rtf)
                Case 10
                    tt = forma_sans_sautpage(RTB10.Rtf)
                Case 11
                    tt = forma_sans_sautpage(RTB11.Rtf)
                Case 12
                    tt = forma_sans_sautpage(RTB12.Rtf)
                Case 13
                    tt = forma_sans_sautpage(RTB13.Rtf)
                Case 14
                    tt = forma_sans_sautpage(RTB14.Rtf)
            End Select
            ' Drops the last five characters and closes with "}", so a 10-character "ABCDE12345"
            ' becomes "ABCDE}". The string must have at least five characters, because
            ' Strings.Left throws on a negative length.
            ' Mono's RichTextBox leaves the closing \par out once the end of the text was edited: put back,
            ' else the cut below took the line's last five characters.
            If Not tt.EndsWith("\par}") Then tt = Strings.Left(tt, Len(tt) - 1) & "\par}"
            tt = Strings.Left(tt, Len(tt) - 5) & "}"
            ' Key names are built from the loop index; for example, i = 3 gives "Ft3".
            S1 = "Ft" & i : S2 = tt
            res = WritePrivateProfileString("Entête", S1, S2, Filenameini)

        Next i
        btOK.Tag = False
    End Sub

    ''' <summary>
    ''' Builds a one-paragraph RTF fragment for a header line: \pard, indents, alignment, font,
    ''' size, colour, bold and italic, then the escaped text and \plain. The result has no enclosing
    ''' braces or colour table; maj_ligne_ET adds those when loading.
    ''' </summary>
    Function stringrtf(ByVal l_RTF As RichTextBox) As String

        ' Renvoie une Chaine Rtf avec les données
        stringrtf = "\pard"

        'MARGES
        stringrtf &= "\li" & Val(15 * l_RTF.SelectionIndent) 'marge gauche
        ' Indents are in pixels and RTF wants twips. The factor 15 matches 96 dpi, so an indent of
        ' 40 becomes \li600.
        stringrtf &= "\ri" & Val(15 * l_RTF.SelectionRightIndent) 'marge droite
        'ALIGNEMENT
        l_RTF.SelectAll()
        ' SelectAll makes the alignment, font and style checks below describe the whole box.
        ' HorizontalAlignment is Left 0, Right 1, Center 2, hence 1 maps to \qr and 2 to \qc.
        Select Case l_RTF.SelectionAlignment
            Case 0
                stringrtf &= "\ql"   'left
            Case 2
                stringrtf &= "\qc"   'center
            Case 1
                stringrtf &= "\qr"   'right
        End Select

        'POLICE  gestion de l'erreur car bug sur certains ordi
        Try
            ' SelectionFont is Nothing when the selection mixes fonts, and the resulting exception
            ' switches to the fallback text. Each Try block falls back independently of the
            ' others.
            stringrtf &= "\" & l_RTF.SelectionFont.Name
        Catch ex As Exception
            stringrtf &= "\fArial"
        End Try
        Try
            ' RTF font sizes are in half-points, so a 10-point font gives \fs20, and the fallback
            ' \fs16 stands for 8 points.
            stringrtf &= "\fs" & l_RTF.SelectionFont.SizeInPoints * 2
        Catch ex As Exception
            stringrtf &= "\fs16"
        End Try
        ' Tag holds a QuickBasic colour number that qbrtc turns into a colour table index. An
        ' empty Tag converts to 0, giving black index 1; a non-numeric Tag throws, since this line
        ' has no Try.
        stringrtf &= "\cf" & qbrtc(CShort(l_RTF.Tag))

        'GRAS ITALIQUE
        Try
            ' Bold and italic are added only when the whole selection has them; a failure here
            ' omits the flag instead of aborting the method.
            If l_RTF.SelectionFont.Bold = True Then
                stringrtf &= "\b"
            End If
        Catch ex As Exception
        End Try
        Try
            If l_RTF.SelectionFont.Italic = True Then
                stringrtf &= "\i"
            End If
        Catch ex1 As Exception
        End Try

        ' LE TEXTE
        Dim tmp As String
        ' Backslashes are escaped first. Doing it after the braces would double the backslashes
        ' just added, turning "{" into "\\{".
        tmp = l_RTF.Text.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
        ' A space ends the last control word before the text. When the text already starts with
        ' one, that space serves as the delimiter; otherwise one is added. Empty text yields "
        ' \plain".
        If Strings.Left(tmp, 1) = " " Then
            stringrtf &= tmp & "\plain"
        Else
            stringrtf &= " " & tmp & "\plain"
        End If
    End Function

    ''' <summary>
    ''' Loads a stored fragment into a header box. It wraps the fragment with "{\rtf ", the colour
    ''' table l_tbcolor and a closing brace, assigns the result as Rtf, then restores Tag and
    ''' alignment from the fragment itself. Nothing happens when s_valeur is empty.
    ''' </summary>
    Sub maj_ligne_ET(ByVal c_rtf As RichTextBox, ByVal s_valeur As String, ByVal l_tbcolor As String, ByVal l_text As String)

        'Mettre à jour une ligne d'entete

        If s_valeur <> "" Then
            Dim stringrtf As String
            stringrtf = "{\rtf " & l_tbcolor & Trim(s_valeur) & "}"
            c_rtf.Rtf = stringrtf
            ' Reads the two characters after "\cf" and converts them back with rtcqb. "\cf13\b"
            ' gives 13, and "\cf9\b" gives "9\", which Val reads as 9. Without "\cf", InStr
            ' returns 0 and Mid starts at position 3, which for a fragment beginning "\pard" reads
            ' "ar", so Val gives 0.
            c_rtf.Tag = rtcqb(Val(Mid(s_valeur, InStr(s_valeur, "\cf", CompareMethod.Binary) + 3, 2)))
            ' The RTF assignment supplies the formatting; when l_text is not empty, it replaces
            ' the text taken from the fragment.
            If l_text <> "" Then
                c_rtf.Text = l_text
            End If
            ' Each pattern ends in a backslash because stringrtf always writes another control
            ' word right after the alignment. The three tests run in order, so if several matched,
            ' the last applied would win.
            If InStr(s_valeur, "\ql\", CompareMethod.Binary) Then c_rtf.SelectionAlignment = HorizontalAlignment.Left
            If InStr(s_valeur, "\qr\", CompareMethod.Binary) Then c_rtf.SelectionAlignment = HorizontalAlignment.Right
            If InStr(s_valeur, "\qc\", CompareMethod.Binary) Then c_rtf.SelectionAlignment = HorizontalAlignment.Center
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Handles a line stored as a whole RTF document: l_text is assigned directly as Rtf. s_valeur
    ''' is only searched for the colour and alignment, as in maj_ligne_ET. Nothing happens when
    ''' l_text is empty.
    ''' </summary>
    Sub maj_ligne_ET_rtf(ByVal c_rtf As RichTextBox, ByVal s_valeur As String, ByVal l_tbcolor As String, ByVal l_text As String)

        'Mettre à jour une ligne d'entete
        If l_text <> "" Then
            c_rtf.Rtf = l_text
            c_rtf.Tag = rtcqb(Val(Mid(s_valeur, InStr(s_valeur, "\cf", CompareMethod.Binary) + 3, 2)))
            If InStr(s_valeur, "\ql\", CompareMethod.Binary) Then c_rtf.SelectionAlignment = HorizontalAlignment.Left
            If InStr(s_valeur, "\qr\", CompareMethod.Binary) Then c_rtf.SelectionAlignment = HorizontalAlignment.Right
            If InStr(s_valeur, "\qc\", CompareMethod.Binary) Then c_rtf.SelectionAlignment = HorizontalAlignment.Center
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Maps the sixteen QuickBasic colour numbers 0 to 15 onto RTF colour table indices 1 to 16;
    ''' for example, 4 (red) gives 13 and 15 (white) gives 16. Any other value leaves l_i at 0. The
    ''' indices only make sense against the colour table passed to maj_ligne_ET.
    ''' </summary>
    Public Function qbrtc(ByRef vqb As Short) As Short
        'cette fonction conversion les couleurs
        'de quick basic en couleur rtf

        Dim l_i As Short
        Select Case vqb
            Case 0
                l_i = 1    'noir
            Case 1
                l_i = 9    'bleu
            Case 2
                l_i = 11    'vert
            Case 3
                l_i = 10    'turquoise
            Case 4
                l_i = 13    'rouge
            Case 5
                l_i = 12    'mauve
            Case 6
                l_i = 7    'jaune
            Case 7
                l_i = 8    'gris
            Case 8
                l_i = 15    'gris clair
            Case 9
                l_i = 2    'bleu clair
            Case 10
                l_i = 4    'vert clair
            Case 11
                l_i = 3    'turqoise clair
            Case 12
                l_i = 6    'rouge clair
            Case 13
                l_i = 5    'mauve clair
            Case 14
                l_i = 14    'jaune clair
            Case 15
                l_i = 16    'blanc
        End Select
        qbrtc = l_i
    End Function
#End Region

    ''' <summary>
    ''' Starts a drag of the indent marker: Tag = True tells Label31_MouseMove to follow the mouse.
    ''' FromOle reads &amp;HFF0000 in BGR order, so the marker turns blue.
    ''' </summary>
    Private Sub Label31_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label31.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Label31.Tag = True
        Label31.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
    End Sub

    Private Sub Label31_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label31.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

        ' X is relative to the label, so Label31.Left + X is the pointer's position in the parent.
        ' The marker's left edge follows the pointer while it stays strictly between 27 and
        ' Label32.Left.
        If Label31.Tag Then
            If Label31.Left + X > 27 And Label31.Left + X < Label32.Left Then
                Label31.Left = Label31.Left + X

                ' The new position is applied as SelectionIndent to all fifteen header boxes, in
                ' pixels; stringrtf later converts it to twips.
                RTB0.SelectionIndent = Label31.Left
                RTB1.SelectionIndent = Label31.Left
                RTB2.SelectionIndent = Label31.Left
                RTB3.SelectionIndent = Label31.Left
                RTB4.SelectionIndent = Label31.Left
                RTB5.SelectionIndent = Label31.Left
                RTB6.SelectionIndent = Label31.Left
                RTB7.SelectionIndent = Label31.Left
                RTB8.SelectionIndent = Label31.Left
                RTB9.SelectionIndent = Label31.Left
                RTB10.SelectionIndent = Label31.Left
                RTB11.SelectionIndent = Label31.Left
                RTB12.SelectionIndent = Label31.Left
                RTB13.SelectionIndent = Label31.Left
                RTB14.SelectionIndent = Label31.Left

            Else
                ' Out of range, the marker is clamped: below 27 it sits at 27; otherwise it stops
                ' just left of Label32. For example, Label32.Left 300 and width 10 give 290. The
                ' clamped position is not copied to the header boxes.
                If Label31.Left + X < 27 Then Label31.Left = 27 Else Label31.Left = Label32.Left - Label31.Width
            End If
        End If

    End Sub

End Class
