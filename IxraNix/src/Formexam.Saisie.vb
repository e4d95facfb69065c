' Backs the edit form for an exam text or, when the origin is "tld", a long-term treatment with a
' second box (text6). Almost every edit handler sets varsauve and enables the save and cancel
' buttons, and FormClosing reads varsauve to ask whether to save through savetld or save. The
' formatting buttons, the context menu and the posology assistant act on whichever rich text box
' l_tld refers to; Text6_Click points it at text6. btcopie pushes the content into the calling
' form according to tableorigine and then closes. Search edits restart Timer_search, whose tick
' reloads the lists once.
Imports IxraNix.Function_Renamed
Imports IxraNix.modposo
Imports IxraNix.savedel
Imports IxraNix.structures_publiques_generales

Partial Friend Class Formexam
    Inherits System.Windows.Forms.Form

#Region ">>>>>>>>>>>>>>>>>>> Subs ou fonctions liées aux contrôles <<<<<<<<<<<<<<<<<<"

    ''' <summary>
    ''' Leaving Text4 cuts it to its first 10 characters, so a 12-character entry keeps characters 1
    ''' to 10, and gives it List1's background so it no longer looks active.
    ''' </summary>
    Private Sub Text4_LostFocus(sender As Object, e As System.EventArgs) Handles Text4.LostFocus
        If Len(Text4.Text) > 10 Then
            Text4.Text = Strings.Left(Text4.Text, 10)
        End If
        Text4.BackColor = List1.BackColor
    End Sub
    ''' <summary>
    ''' While the form is hidden, filling the box from code is not counted as an edit; once visible,
    ''' varsauve makes FormClosing ask to save.
    ''' </summary>
    Private Sub Text4_TextChanged(eventSender As Object, eventArgs As System.EventArgs) Handles Text4.TextChanged
        If Not Visible Then Exit Sub
        varsauve = True
        BTenregistrexam.Enabled = True
        BTannulexam.Enabled = True
    End Sub
    ''' <summary>
    ''' Text5 uses the same focus highlight as text6, and Text5_LostFocus restores List1's
    ''' background.
    ''' </summary>
    Private Sub Text5_GotFocus(sender As Object, e As System.EventArgs) Handles Text5.GotFocus
        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
    ''' <summary>
    ''' Unlike the other edit handlers, a Text5 change also disables btcopie.
    ''' </summary>
    Private Sub Text5_TextChanged(eventSender As Object, eventArgs As System.EventArgs) Handles Text5.TextChanged

        varsauve = True
        BTenregistrexam.Enabled = True
        BTannulexam.Enabled = True
        btcopie.Enabled = False

    End Sub
    Private Sub text6_LostFocus(sender As Object, e As System.EventArgs) Handles text6.LostFocus
        text6.BackColor = List1.BackColor
    End Sub
    Private Sub Text6_TextChanged(eventSender As Object, eventArgs As System.EventArgs) Handles text6.TextChanged

        If gl_inload Then Exit Sub
        ' Here a lone "." counts as empty, so "." in text6 with text2 empty clears Text5 and
        ' unchecks SSCheck1; the Trim test below does not treat "." as empty and so keeps the
        ' buttons enabled.
        If text2.Text = "" And (text6.Text = "" Or text6.Text = ".") Then
            Text5.Text = ""
            SSCheck1.Checked = False
        End If
        si_vide_format(text6)

        If Not gl_inload Then
            varsauve = True
            ' With both boxes blank, save, cancel and copy are disabled; otherwise save and cancel
            ' are enabled and btcopie keeps its state.
            If Trim(text2.Text) = "" And Trim(text6.Text) = "" Then
                BTenregistrexam.Enabled = False
                BTannulexam.Enabled = False
                btcopie.Enabled = False
            Else
                BTenregistrexam.Enabled = True
                BTannulexam.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pointing l_tld at text6 makes the format buttons, the context menu and btposoassis work on
    ''' text6; text2's background is reset so only one box looks active.
    ''' </summary>
    Private Sub Text6_Click(eventSender As Object, eventArgs As System.EventArgs) Handles text6.Click
        l_tld = text6
        text6.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
        text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
        If Trim(text6.Text) = "" Then text6.SelectionStart = 0
    End Sub
    ''' <summary>
    ''' Resetting vkeys on entry stops a Ctrl press made in another control from arming the shortcut
    ''' here.
    ''' </summary>
    Private Sub Text6_Enter(eventSender As Object, eventArgs As System.EventArgs) Handles text6.Enter

        text6.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
        vkeys = 0

    End Sub
    Private Sub Text6_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles text6.KeyDown
        ' KeyData \ &H10000 turns the Shift, Ctrl and Alt flags into 1, 2 and 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim KeyCode As Short = eventArgs.KeyCode
        ' A Ctrl key-down only arms the two-step shortcut: Ctrl and then 3 inserts " 3 fois par
        ' jour " at the caret.
        If KeyCode = Keys.ControlKey Then vkeys = 1 : Exit Sub

        If vkeys = 1 Then

            Select Case KeyCode
                Case Keys.D1
                    ' Each phrase goes through the clipboard and a Ctrl+V sent with SendKeys, so
                    ' whatever the user had copied before is overwritten.
                    My.Computer.Clipboard.SetText(" 1 fois par jour ")
                    SendKeys.Send("^v")
                Case Keys.D2
                    My.Computer.Clipboard.SetText(" 2 fois par jour ")
                    SendKeys.Send("^v")
                Case Keys.D3
                    My.Computer.Clipboard.SetText(" 3 fois par jour ")
                    SendKeys.Send("^v")
                Case Keys.D4
                    My.Computer.Clipboard.SetText(" 4 fois par jour ")
                    SendKeys.Send("^v")
                Case Keys.D5
                    My.Computer.Clipboard.SetText(" 5 fois par jour ")
                    SendKeys.Send("^v")
                Case Keys.D6
                    My.Computer.Clipboard.SetText(" 6 fois par jour ")
                    SendKeys.Send("^v")
                Case Keys.D9
                    My.Computer.Clipboard.SetText(" le matin ")
                    SendKeys.Send("^v")
                Case Keys.D0
                    My.Computer.Clipboard.SetText(" le midi ")
                    SendKeys.Send("^v")
                ' These raw key codes are compared with KeyCode like the Keys members above.
                Case 219
                    My.Computer.Clipboard.SetText(" le soir ")
                    SendKeys.Send("^v")
                Case 187
                    My.Computer.Clipboard.SetText(" matin et soir ")
                    SendKeys.Send("^v")
                Case 220
                    My.Computer.Clipboard.SetText(" matin, midi et soir ")
                    SendKeys.Send("^v")
                Case Keys.A
                    My.Computer.Clipboard.SetText(" avant les repas ")
                    SendKeys.Send("^v")
                Case Keys.Q
                    My.Computer.Clipboard.SetText(" pendant les repas ")
                    SendKeys.Send("^v")
                Case Keys.W
                    My.Computer.Clipboard.SetText(" aprés les repas ")
                    SendKeys.Send("^v")
            End Select

            ' vkeys goes back to 0 after any second key, matched or not, so an unlisted key
            ' disarms the shortcut.
            vkeys = 0
        End If

    End Sub
    Private Sub Text6_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles text6.MouseDown
        ' MouseButtons.Left, Right and Middle divided by &H100000 give 1, 2 and 4, so Button = 2
        ' is a right click.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000

        If g_belge Then Exit Sub
        Activate()
        ' Setting Visible to False and then True shows _sppformat_4 again even if it was already
        ' visible.
        If Button = 2 Then
            MDIForm1._sppformat_4.Visible = False
            MDIForm1._sppformat_4.Visible = True
        End If
    End Sub
    Private Sub Text6_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles text6.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000
        Activate()
    End Sub
    Private Sub Formexam_FormClosing(eventsender As Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The prompt text depends on tableorigine, but the save path below depends on
        ' vtb_tableorigine.
        If varsauve Then

            Title = "Attention"
            If tableorigine = "tld" Then
                Msg = "Attention, le traitement de longue durée a été modifié. Souhaitez-vous l'enregistrer ?"
            Else
                Msg = "Attention, l'examen ' " & Trim(Text1.Text) & " ' a été modifié. Souhaitez-vous l'enregistrer ?"
            End If
            ' vbDefaultButton2 makes No the default, so pressing Enter does not save.
            DgDef = vbExclamation + vbYesNo + vbDefaultButton2
            Response = MsgBox(Msg, DgDef, Title)
            If Response = vbYes Then
                If vtb_tableorigine = "tld" Then
                    savetld()
                    ' Form4ord.BTtalc.Tag gets Text5 only when Text5 is not empty and is_form_load
                    ' reports Form4ord.
                    If Text5.Text <> "" And is_form_load("Form4ord", False) Then
                        Form4ord.BTtalc.Tag = Text5.Text
                    End If
                Else
                    If Text1.Text = "" Then
                        MsgBox("Vous devez obligatoirement saisir le Titre de l'examen !", vbCritical, "Attention")
                        Text1.Focus()
                        ' Cancelling keeps the form open, and Exit Sub also skips the
                        ' varformulaire, initmenuobjet and savesize steps below.
                        eventArgs.Cancel = True
                        Exit Sub
                    End If
                    save()
                End If
            End If
        End If

        ' Origins not listed here leave varformulaire unchanged.
        Select Case vtb_tableorigine

            Case "comboconsultype"
                varformulaire = "Form3"

            Case "comboexamen"
                varformulaire = "Form4ord"

            Case "tld"
                varformulaire = "Form4ord"

        End Select

        initmenuobjet()

        ' The back color is turned into its OLE integer with ToOle and passed with the size,
        ' position, window state and vtb_tableorigine.
        savesize(Me.Width, Me.Height, Me.Top, Me.Left, WindowState, System.Drawing.ColorTranslator.ToOle(BackColor), vtb_tableorigine)

    End Sub

#Region ">>>>>>>>>>>>>>>>>>>>>>>>>> MENU TEXTCONT  <<<<<<<<<<<<<<<<<<<<"

    '  SOUS LE TEXT2
    Private Sub SSCommand6_Click(sender As Object, e As System.EventArgs) Handles SSCommand6.Click
        ' Each button passes a numeric action code to formatRTF for the box in l_tld; the menu
        ' items further down reuse these codes, for example 0 for Button1 and F_Gras and 6 for
        ' SSCommand8 and F_Centré.
        formatRTF(5, l_tld, False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        formatRTF(0, l_tld, False)
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        formatRTF(1, l_tld, False)
    End Sub

    Private Sub Button3_Click(sender As Object, e As System.EventArgs) Handles Button3.Click
        formatRTF(2, l_tld, False)
    End Sub

    Private Sub SSCommand8_Click(sender As Object, e As System.EventArgs) Handles SSCommand8.Click
        formatRTF(6, l_tld, False)
    End Sub

    Private Sub Button4_Click(sender As Object, e As System.EventArgs) Handles Button4.Click
        formatRTF(11, l_tld, False)
    End Sub

    Private Sub Button5_Click(sender As Object, e As System.EventArgs) Handles Button5.Click
        formatRTF(12, l_tld, False)
    End Sub
#End Region

#End Region

    Private Sub Panel3D4_Click_1(sender As Object, e As System.EventArgs) Handles Panel3D4.Click
        ' The combo takes focus before its list is dropped down.
        Comboordonnance.Focus()
        Comboordonnance.DroppedDown = True
    End Sub
    Private Sub Panel3D2_Click_1(sender As Object, e As System.EventArgs) Handles Panel3D2.Click
        comboposologie.Focus()
        comboposologie.DroppedDown = True
    End Sub

    Private Sub btposoassis_Click(sender As Object, e As System.EventArgs) Handles btposoassis.Click

        Dim ch_ini As String            'contient le nom du fichier INI
        Dim ch_resultat As Object       'contient la posologie choisie
        Dim ch_formule As String = ""   'contient la formule lue dans le fichier INI
        Dim ch_string As String = ""    'contient la formule modifiée prête à inscrire dans la richtextbox
        Dim Str_posologie As String = "" 'contient la posologie avec ou sans modification selon le ini
        Dim i As Short
        Dim longueur As Integer

        ch_resultat = ChoisirPosologie(mydb, l_ident, l_cip, g_posoFileName, vtb_posologies)
        ' The value kept is read from resultat right after the call and replaces what
        ' ChoisirPosologie returned; an empty value ends the handler.
        ch_resultat = resultat
        If ch_resultat = "" Then
            Exit Sub
        End If

        i = 0
        Str_posologie = Vsepaposo2 & ch_resultat
        ' Nothing changes when the whole text is selected or the caret is at the start, so
        ' Vsepaposo2 stays in front and i stays 0.
        If Len(l_tld.Text) = l_tld.SelectionLength Or l_tld.SelectionStart = 0 Then
            'rien
        Else

            ' With g_sautposo set, only i = 1 changes, and add_richtextbox receives it.
            If g_sautposo = True Then
                i = 1
            Else

                ' SelectionStart is 0-based and Mid is 1-based, so this reads the character just
                ' before the caret: with "abc" and the caret at 3 it reads "c", and the posology
                ' becomes " " & ch_resultat instead of carrying Vsepaposo2.
                If Asc(Mid(l_tld.Text, l_tld.SelectionStart, 1)) = Asc(" ") Or Asc(Mid(l_tld.Text, l_tld.SelectionStart, 1)) = 10 Then
                Else
                    Str_posologie = " " & ch_resultat
                End If

            End If


        End If


        ' A nonzero formatRTF1 in section ordonnance selects template formatTEXTRTF1 with the word
        ' POSOLOGIE; otherwise formatRTF2 selects formatTEXTRTF2 with ORDONNANCE; with neither
        ' set, ch_string stays "".
        If GetPrivateProfileInt("ordonnance", "formatRTF1", 0, Filenameini) Then

            ' GetPrivateProfileString writes into the 1000-space buffer and returns the number of
            ' characters copied, so Left cuts off the padding; a missing key gives the default "
            ' ".
            ch_formule = Space(1000)
            longueur = GetPrivateProfileString("ordonnance", "formatTEXTRTF1", " ", ch_formule, 1000, Filenameini)
            ch_formule = Strings.Left(ch_formule, longueur)
            ch_string = replaceword(ch_formule, Str_posologie, "POSOLOGIE")
        Else

            If GetPrivateProfileInt("ordonnance", "formatRTF2", 0, Filenameini) Then
                ch_formule = Space(1000)
                longueur = GetPrivateProfileString("ordonnance", "formatTEXTRTF2", " ", ch_formule, 1000, Filenameini)
                ch_ini = Strings.Left(ch_formule, longueur)
                ch_string = replaceword(ch_ini, Str_posologie, "ORDONNANCE")
            End If

        End If

        ' add_richtextbox receives both the templated text and the plain posology, plus the
        ' spacing flag i.
        add_richtextbox(l_tld, ch_string, Str_posologie, False, i, 0)

    End Sub

    Private Sub Text5_LostFocus(sender As Object, e As System.EventArgs) Handles Text5.LostFocus
        Text5.BackColor = List1.BackColor
    End Sub

    Private Sub BTfermexam_Click(sender As Object, e As System.EventArgs) Handles BTfermexam.Click
        ' Closing goes through FormClosing, so unsaved edits still bring up the save prompt.
        Me.Close()
    End Sub

    Private Sub btcopie_Click(sender As Object, e As System.EventArgs) Handles btcopie.Click

        Dim stxt As String
        Dim stxt_prv As String
        Dim i As Integer
        Select Case tableorigine

            ' Only this origin uses the clipboard: all of text2 is selected and copied.
            Case "frmOrdoStructAjout"
                text2.SelectAll()
                text2.Copy()
            Case "comboconsultype"
                Form3.Comboconsultype.Text = Text1.Text
                ' Calling the target's KeyDown handler with a built Enter event runs the same code
                ' as the user pressing Enter in that combo.
                Form3.Comboconsultype_KeyDown(Form3.Comboconsultype, New System.Windows.Forms.KeyEventArgs(Keys.Enter))
            Case "comboexamen"
                ' comboexamen copies only while Form4ord.Os is hidden, and comboexamenStr only
                ' while it is shown, where cbOrdoStruct is unchecked first.
                If Form4ord.Os.Visible = False Then
                    Form4ord.Comboexamen.Text = Text1.Text
                    Form4ord.Comboexamen_KeyDown(Form4ord.Comboexamen, New System.Windows.Forms.KeyEventArgs(Keys.Enter))
                End If
            Case "comboexamenStr"
                If Form4ord.Os.Visible = True Then
                    Form4ord.Os.cbOrdoStruct.Checked = False
                    Form4ord.Os.cmbOrdoType.Text = Text1.Text
                    Form4ord.Os.cmbOrdoType_KeyDown(Form4ord.Os.cmbOrdoType, New System.Windows.Forms.KeyEventArgs(Keys.Enter))
                End If
                ' transcrit le texte du rtb
            Case "tld"

                ' i is 1 when the target box already holds text and 0 when it is empty;
                ' add_richtextbox receives it.
                i = 0
                If Form4ord.ordonnance.Text <> "" Then

                    i = 1
                End If

                stxt_prv = ""

                ' Rtf is copied instead of Text, so the formatting moves with the content.
                stxt = text2.Rtf
                add_richtextbox(Form4ord.ordonnance, stxt, stxt_prv, True, i, 0)

                ' A non-empty text6 goes into ordo2 and checks Checkbz, and a checked Check1
                ' checks Crmo.
                If text6.Text <> "" Then

                    Form4ord.Checkbz.Checked = True

                    i = 0
                    If Form4ord.ordo2.Text <> "" Then
                        i = 1
                    End If
                    stxt_prv = ""
                    stxt = text6.Rtf
                    add_richtextbox(Form4ord.ordo2, stxt, stxt_prv, True, i, 0)

                End If
                If Check1.Checked Then

                    Form4ord.Crmo.Checked = True

                End If

                Form4ord.BTtalc.Tag = Trim(Text5.Text)


        End Select
        ' Every origin ends by closing, so FormClosing still runs its save prompt when varsauve is
        ' set.
        Close()
    End Sub

    Private Sub SSCheck_ald_tld_CheckedChanged(sender As Object, e As System.EventArgs) Handles SSCheck_ald_tld.CheckedChanged

        ' The guard protects the RowStyles(1) access when TLP_zone has fewer than two rows.
        If TLP_zone.RowCount < 2 Then Exit Sub

        If SSCheck_ald_tld.Checked Then
            text6.Visible = True
            ' A row height of 50 shows text6 and 0 hides it, and the change marks the record as
            ' modified.
            TLP_zone.RowStyles(1).Height = 50
        Else
            text6.Visible = False
            TLP_zone.RowStyles(1).Height = 0
        End If
        text2.Focus()

        varsauve = True
        BTenregistrexam.Enabled = True
        BTannulexam.Enabled = True
    End Sub

    Private Sub SSCheck2_Click(sender As Object, e As System.EventArgs) Handles SSCheck2.Click
        ' A Tag of "1" stops the click from calling gere_exposant.
        If SSCheck2.Tag <> "1" Then
            gere_exposant()
        End If
    End Sub

    Private Sub Button_zoomP_Click(sender As Object, e As System.EventArgs) Handles Button_zoomP.Click
        ' Zoom always acts on text2, not l_tld: code 14 zooms in and 13 zooms out.
        formatRTF(14, text2, False)
    End Sub
    Private Sub Button_zoomM_Click(sender As Object, e As System.EventArgs) Handles Button_zoomM.Click
        formatRTF(13, text2, False)
    End Sub

    ''' <summary>
    ''' Only the first row of TLP0 changes: 52 when cl is True, 0 otherwise; TLP0 is hidden during
    ''' the change only when enresize is False.
    ''' </summary>
    Public Sub Choix_row_TLP(ByVal cl As Boolean)
        Dim i As Integer
        If Not enresize Then TLP0.Visible = False
        For Each rs As RowStyle In TLP0.RowStyles
            i = i + 1
            If i = 1 Then
                If cl Then
                    rs.Height = 52
                Else
                    rs.Height = 0
                End If
            End If
        Next
        If Not enresize Then TLP0.Visible = True
    End Sub

    Private Sub TLP2_Resize(sender As Object, e As EventArgs) Handles TLP2.Resize
        ' The new-exam button is given the delete button's width whenever TLP2 is resized.
        BTnouvelexam.Width = BTsupprimexam.Width
    End Sub


    Private Sub TLP0_Resize(sender As Object, e As EventArgs) Handles TLP0.Resize
        If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub
        If Not enresize Then
            ' The "height,width" string kept in Tag makes Gere_Resize_police run only when the
            ' size really changes; a second event at the same 400,600 does nothing.
            If TLP0.Tag <> TLP0.Height & "," & TLP0.Width Then
                TLP0.Tag = TLP0.Height & "," & TLP0.Width
                ' SuspendLayout and ResumeLayout group the font resizing into one layout pass.
                TLP0.SuspendLayout()
                SIZING.Gere_Resize_police(Me, False)
                TLP0.ResumeLayout()
            End If
        End If
    End Sub

    Private Sub comboposologie_DropDownClosed(sender As Object, e As EventArgs) Handles comboposologie.DropDownClosed
        ' Once the list closes, btposoassis reappears and columns 1 and 2 go back to widths 100
        ' and 17; ImeModeChanged does the same.
        btposoassis.Visible = True
        TLP_Combo_Poso.ColumnStyles(1).Width = 100
        TLP_Combo_Poso.ColumnStyles(2).Width = 17
    End Sub

    Private Sub comboposologie_ImeModeChanged(sender As Object, e As EventArgs) Handles comboposologie.ImeModeChanged
        btposoassis.Visible = True
        TLP_Combo_Poso.ColumnStyles(1).Width = 100
        TLP_Combo_Poso.ColumnStyles(2).Width = 17
    End Sub

    Private Sub Comboordonnance_DropDownClosed(sender As Object, e As EventArgs) Handles Comboordonnance.DropDownClosed
        TLP_Combo_presc.ColumnStyles(1).Width = 100
        TLP_Combo_presc.ColumnStyles(2).Width = 17
    End Sub

    Private Sub Text_search_TextChanged(sender As Object, e As EventArgs) Handles Text_search.TextChanged

        ' One or two characters turn the text red and start no search; an empty box or three or
        ' more characters turn it black and restart the timer.
        Select Case Len(Text_search.Text)
            Case 1, 2
                Text_search.ForeColor = Color.Red

            Case Else
                Text_search.ForeColor = Color.Black
                ' Turning the timer off and on restarts its interval, so fast typing gives one
                ' reload after the pause.
                Timer_search.Enabled = False
                Timer_search.Enabled = True
                Exit Sub
        End Select



    End Sub

    Private Sub Check_text_CheckedChanged(sender As Object, e As EventArgs) Handles Check_text.CheckedChanged
        ' The list reload never runs for the "tld" origin.
        If tableorigine <> "tld" Then loadlists()
    End Sub

    Private Sub Check_titre_CheckedChanged(sender As Object, e As EventArgs) Handles Check_titre.CheckedChanged
        ' The visibility test stops changes made while loading from reloading the lists.
        If Me.Visible Then
            If tableorigine <> "tld" Then loadlists()
        End If

    End Sub

    Private Sub Timer_search_Tick(sender As Object, e As EventArgs) Handles Timer_search.Tick
        ' The timer turns itself off first, so each pause gives exactly one loadlists call.
        Timer_search.Enabled = False
        If tableorigine <> "tld" Then loadlists()
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

        ' Items are matched by their shown text, so renaming a label in the menu stops its action.
        Select Case e.ClickedItem.Text
            Case "Annuler"
                ' Code 11 is the same action as Button4.
                formatRTF(11, l_tld, False) 'annuler le format

            Case "Copier"
                ' Clearing first means copying with no selection leaves the clipboard empty, not
                ' holding older content.
                System.Windows.Forms.Clipboard.Clear()
                If l_tld.SelectedText <> "" Then System.Windows.Forms.Clipboard.SetText(l_tld.SelectedText)

            Case "Couper"
                System.Windows.Forms.Clipboard.Clear()
                If l_tld.SelectedText <> "" Then System.Windows.Forms.Clipboard.SetText(l_tld.SelectedText)
                l_tld.SelectedText = ""

            Case "Coller"
                ' Pasting puts the clipboard's plain text in place of the selection, dropping any
                ' RTF formatting.
                l_tld.SelectedText = System.Windows.Forms.Clipboard.GetText()

            Case "Supprimer"
                l_tld.SelectedText = ""

        End Select


    End Sub

    Private Sub F_Gras_Click(sender As Object, e As EventArgs) Handles F_Gras.Click
        formatRTF(0, l_tld, False)
    End Sub

    Private Sub F_Italique_Click(sender As Object, e As EventArgs) Handles F_Italique.Click
        formatRTF(2, l_tld, False)
    End Sub

    Private Sub F_Souligné_Click(sender As Object, e As EventArgs) Handles F_Souligné.Click
        formatRTF(1, l_tld, False)
    End Sub

    Private Sub F_Police_Click(sender As Object, e As EventArgs) Handles F_Police.Click
        formatRTF(8, l_tld, False)
    End Sub

    Private Sub F_Aligné_D_Click(sender As Object, e As EventArgs) Handles F_Aligné_D.Click
        formatRTF(5, l_tld, False)
    End Sub

    Private Sub F_Aligné_G_Click(sender As Object, e As EventArgs) Handles F_Aligné_G.Click
        formatRTF(4, l_tld, False)
    End Sub

    Private Sub F_Centré_Click(sender As Object, e As EventArgs) Handles F_Centré.Click
        formatRTF(6, l_tld, False)
    End Sub

    Private Sub F_Couleur_Click(sender As Object, e As EventArgs) Handles F_Couleur.Click
        formatRTF(9, l_tld, False)
    End Sub

    Private Sub F_Surlignage_Click(sender As Object, e As EventArgs) Handles F_Surlignage.Click
        formatRTF(10, l_tld, False)
    End Sub
    Private Sub Formexam_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' When List1 has items, its selection handler runs once as the form appears, with an empty
        ' string as sender.
        If List1.Items.Count > 0 Then List1_SelectedIndexChanged("", EventArgs.Empty)
    End Sub

    Private Sub ComboTypepresc_TextChanged(sender As Object, e As EventArgs) Handles ComboTypepresc.TextChanged

        ' Same modified-state rule as text6: the buttons depend on whether text2 and text6 are
        ' blank, not on the combo's text.
        If Not gl_inload Then
            varsauve = True
            If Trim(text2.Text) = "" And Trim(text6.Text) = "" Then
                BTenregistrexam.Enabled = False
                BTannulexam.Enabled = False
                btcopie.Enabled = False
            Else
                BTenregistrexam.Enabled = True
                BTannulexam.Enabled = True
            End If
        End If


    End Sub

    Private Sub ComboTypeSearch_TextChanged(sender As Object, e As EventArgs) Handles ComboTypeSearch.TextChanged
        ' Changing the search type restarts the same debounce whatever the search text's length.
        Timer_search.Enabled = False
        Timer_search.Enabled = True
    End Sub

    Private Sub Comboordonnance_MouseLeave(sender As Object, e As EventArgs) Handles Comboordonnance.MouseLeave
        ' Leaving the combo with the mouse gives columns 1 and 2 back their widths of 100 and 17.
        TLP_Combo_presc.ColumnStyles(1).Width = 100
        TLP_Combo_presc.ColumnStyles(2).Width = 17
    End Sub

    Private Sub comboposologie_KeyPress(sender As Object, e As KeyPressEventArgs) Handles comboposologie.KeyPress
        Dim KeyAscii As Int16 = CShort(Asc(e.KeyChar))
        ' A double quote typed into the combo is replaced by an apostrophe before it reaches the
        ' text.
        If KeyAscii = 34 Then KeyAscii = 39 ' prends la place des "
        e.KeyChar = Chr(KeyAscii) 'ignore ce charactère Spécial = "} pour MYSQL

        ' A null character ends as Handled, so it is never inserted.
        If KeyAscii = 0 Then e.Handled = True

    End Sub

    Private Sub comboposologie_KeyUp(sender As Object, e As KeyEventArgs) Handles comboposologie.KeyUp
        Dim Shift As Int16 = e.KeyData \ &H10000
        Dim KeyCode As Int16 = e.KeyCode

        ' vkeycombo goes back to -1 on every key release in the combo.
        vkeycombo = -1
    End Sub


    Private Sub comboposologie_MouseLeave(sender As Object, e As EventArgs) Handles comboposologie.MouseLeave

    End Sub
End Class
