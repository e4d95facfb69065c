' Runs the patient-identity part of the form: it reacts to keystrokes, focus changes and mouse
' clicks on the name, first-name, rank, search, social-security and phone fields, and on several
' check boxes, buttons and panels. A non-zero width of column 3 of TLP0 is treated throughout as
' the locked state, in which edits are refused and Check_Mode_Modif is called instead. Most edits
' end in change(). Leaving the first-name field goes through pre_cherchedoublon, which may start a
' duplicate search. The two search boxes either forward navigation keys to the virtual list or
' start the search through Timer1. The btd field carries a right-button-held state from MouseDown
' to MouseUp.
Option Strict Off
Option Explicit On
#Disable Warning BC42016

Imports VB = Microsoft.VisualBasic

Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether to run cherchedoublon and with which birth date, based on the ini key
    ''' dossier/dbln_dnaiss (default "no"). With "yes" the birth date takes part in the search. With
    ''' any other value the search uses name and first name only, and calls coming from the
    ''' birth-date field are ignored. l_nom_ctrl names the calling control; only "dnaiss" is treated
    ''' specially. The search runs only when the form is not locked.
    ''' </summary>
    Public Sub pre_cherchedoublon(ByRef l_nom_ctrl As String)
        Dim nbcar As Integer
        '--Si cette option est vérrouillé = yes alors
        varnom = VB.Space(255)
        ' The buffer is pre-filled with 255 spaces, and the API returns the number of characters
        ' it copied. The next line keeps only those characters, so "yes" compares equal without
        ' trailing spaces.
        nbcar = DeclareCS32.GetPrivateProfileString("dossier", "dbln_dnaiss", "no", varnom _
            , 250, Filenameini)
        varnom = VB.Left(varnom, nbcar)

        '--pour dnaiss
        If varnom = "yes" Then
            ' When called from the birth-date field, the date is not required to be filled. From
            ' any other field, all three values must be present before searching.
            If l_nom_ctrl = "dnaiss" Then
                ' Uses And rather than AndAlso, so every operand is evaluated. They are all plain
                ' property reads.
                If (nom.Text <> "") And (Prenom.Text <> "") And (TLP0.ColumnStyles.Item(3).Width = 0) Then
                    cherchedoublon(nom.Text, Prenom.Text, dnaiss.Text)
                End If
            Else
                If (nom.Text <> "") And (Prenom.Text <> "") And (dnaiss.Text <> "") And (TLP0.ColumnStyles.Item(3).Width = 0) Then
                    cherchedoublon(nom.Text, Prenom.Text, dnaiss.Text)
                End If
            End If
        Else
            '--L'option du fichier ini de déverrouillage n'a pas été placée
            If l_nom_ctrl = "dnaiss" Then Exit Sub
            ' The date argument is passed as an empty string, so the search is by name and first
            ' name only.
            If (nom.Text <> "") And (Prenom.Text <> "") And (TLP0.ColumnStyles.Item(3).Width = 0) Then
                cherchedoublon(nom.Text, Prenom.Text, "")
            End If
        End If
    End Sub

    Private Sub Prenom_Enter(eventSender As Object, eventArgs As EventArgs) Handles Prenom.Enter
        '---Affichage du voyant de mode modification
        Check_Mode_Modif()
    End Sub

    ''' <summary>
    ''' Filters first-name keystrokes. A double quote (34) is always replaced by an apostrophe (39).
    ''' A code of 0 swallows the key.
    ''' </summary>
    Private Sub Prenom_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles Prenom.KeyPress
        If g_SEGUR Then
            ' In g_SEGUR mode with modeHAS, an accented letter is reduced to its uppercase base
            ' letter.
            Dim KeyASCII As Short = Asc(eventArgs.KeyChar)
            '-Cette fonction renvoie les caractères accentués comportant un signe
            '-diacritique utilisé pour l'écriture des langues vivantes
            If KeyASCII = 34 Then KeyASCII = 39
            eventArgs.KeyChar = Chr(KeyASCII)

            If KeyASCII = 0 Then
                eventArgs.Handled = True
                Exit Sub
            Else
                '--Si option modeHAS
                If modeHAS Then
                    ' FormD splits an accented letter into its base letter plus a combining mark.
                    ' Keeping element 0 drops the mark, so "é" becomes "e" and then "E" after
                    ' ToUpper.
                    Dim var_Go As Object = eventArgs.KeyChar.ToString.Normalize(System.Text.NormalizationForm.FormD).ToCharArray
                    eventArgs.KeyChar = Char.ToUpper(var_Go(0))
                End If
                Exit Sub
            End If
        Else
            Dim KeyASCII As Short = Asc(eventArgs.KeyChar)
            If KeyASCII = 34 Then KeyASCII = 39
            eventArgs.KeyChar = Chr(KeyASCII)
            If KeyASCII = 0 Then eventArgs.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' On leaving the first-name field, the value is validated, normalised, truncated and then used
    ''' for the duplicate check.
    ''' </summary>
    Private Sub Prenom_Leave(eventSender As Object, eventArgs As EventArgs) Handles Prenom.Leave
        Dim lb As Boolean
        ' Validation applies only when the birth first-names box is read-only and filled.
        ' Prenom1Ok must accept the typed value as matching that list.
        If TextBox_prenoms.ReadOnly = True And TextBox_prenoms.Text.Length > 0 Then
            lb = Teleservices.INSservice.Prenom1Ok(Prenom.Text, TextBox_prenoms.Text)
            If lb = False Then
                MsgBox("1er Prénom de Naissance invalide, il doit correspondre aux Prénoms de Naissance indiqués")
                ' On a mismatch the previous value kept in Prenom.Tag is restored. Exiting here
                ' skips normalisation and the duplicate search.
                Prenom.Text = CStr(Prenom.Tag)
                Exit Sub
            End If
        End If

        If g_SEGUR Then
            ' g_SEGUR forces the whole first name to uppercase. Otherwise only the first letter is
            ' capitalised by majfirst.
            Prenom.Text = VB.Strings.UCase(Prenom.Text)
        Else
            '-procedure qui met en majuscule la première lettre
            Prenom.Text = majfirst(Prenom.Text)
        End If
        ' The first name is capped at 50 characters after case conversion, so "ABC…" of 60
        ' characters keeps its first 50.
        If VB.Len(Prenom.Text) > 50 Then Prenom.Text = VB.Left(Prenom.Text, 50)

        ' An empty control name takes the non-"dnaiss" path of pre_cherchedoublon. When the ini
        ' option is "yes", that path also requires a birth date.
        pre_cherchedoublon("")
    End Sub

    ''' <summary>
    ''' Cycles the field colour when the user clicks while holding the right button. A right press
    ''' sets btd to 1 and the matching MouseUp resets it. A further non-right press while btd is 1
    ''' calls Colorfield and records a change.
    ''' </summary>
    Private Sub Prenom_MouseDown(eventSender As Object, eventArgs As MouseEventArgs) Handles Prenom.MouseDown
        ' Integer division by &H100000 maps MouseButtons.Left (&H100000) to 1 and
        ' MouseButtons.Right (&H200000) to 2. Button = 2 therefore means the right button.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000
        ' A locked form ignores colour changes.
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then Exit Sub

        If Button = 2 Then
            btd = 1
        Else
            If btd = 1 Then
                Prenom.ForeColor = ColorTranslator.FromOle(Colorfield(ColorTranslator.ToOle(Prenom.ForeColor)))
                change()
            End If
        End If
    End Sub

    Private Sub Prenom_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles Prenom.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000

        If Button = 2 Then btd = 0
    End Sub

    ''' <summary>
    ''' Both typing and choosing from the list mark the record as modified.
    ''' </summary>
    Private Sub ranggem_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles ranggem.TextChanged
        change()
    End Sub

    Private Sub ranggem_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ranggem.SelectedIndexChanged
        change()
    End Sub

    Private Sub ranggem_Enter(eventSender As Object, eventArgs As EventArgs) Handles ranggem.Enter
        '---Affichage du voyant de mode modification
        Check_Mode_Modif()
    End Sub

    ''' <summary>
    ''' Accepts digits only. Any character that IsNumeric rejects, control characters included, is
    ''' replaced by 0, beeped and marked handled, so it never reaches the box.
    ''' </summary>
    Private Sub ranggem_KeyPress(eventSender As Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ranggem.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 34 Then KeyAscii = 39

        If VB.IsNumeric(Chr(KeyAscii)) = False Then
            KeyAscii = 0
            Beep()
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    ''' <summary>
    ''' Places the caret at the end of the text. It also records "1" in recherche.Tag as the last
    ''' search box entered; recherche2_Enter writes "2" to the same Tag.
    ''' </summary>
    Private Sub recherche_Enter(eventSender As Object, eventArgs As EventArgs) Handles recherche.Enter
        recherche.SelectionStart = VB.Len(recherche.Text)
        recherche.Tag = "1"
    End Sub

    Private Sub recherche_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles recherche.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = 34 Then KeyAscii = 39
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Navigation keys move focus to the virtual list and re-send the key there, but only if the
    ''' list has rows. Any other key may start a search, provided the text is at least vnbrmovelist
    ''' characters long.
    ''' </summary>
    Private Sub recherche_KeyUp(eventSender As Object, eventArgs As KeyEventArgs) Handles recherche.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Down '//----down = 40
                If ListViewVirtualMode.VirtualListSize > 0 Then
                    ListViewVirtualMode.Focus()
                    ' envoi_touche is passed the same key codes noted beside each Case (40, 38,
                    ' 33, 34, 36, 35), so the list receives the key the user pressed.
                    envoi_touche(40)
                End If
            Case System.Windows.Forms.Keys.Up '-- up = 38
                If ListViewVirtualMode.VirtualListSize > 0 Then
                    ListViewVirtualMode.Focus()
                    envoi_touche(38)
                End If
            Case System.Windows.Forms.Keys.PageUp '-- page up = 33
                If ListViewVirtualMode.VirtualListSize > 0 Then
                    ListViewVirtualMode.Focus()
                    envoi_touche(33)
                End If
            Case System.Windows.Forms.Keys.PageDown '-- page down = 34
                If ListViewVirtualMode.VirtualListSize > 0 Then
                    ListViewVirtualMode.Focus()
                    envoi_touche(34)
                End If
            Case System.Windows.Forms.Keys.Home '--home = 36
                If ListViewVirtualMode.VirtualListSize > 0 Then
                    ListViewVirtualMode.Focus()
                    envoi_touche(36)
                End If
            Case System.Windows.Forms.Keys.End '--end = 35
                If ListViewVirtualMode.VirtualListSize > 0 Then
                    ListViewVirtualMode.Focus()
                    envoi_touche(35)
                End If
            Case Else
                ' An empty box neither recolours nor searches.
                If Len(recherche.Text) = 0 Then Exit Sub
                ' Below the minimum length the text is shown in OLE colour &HFF (pure red). At or
                ' above it, the text takes Text0's colour. For example, with vnbrmovelist = 3,
                ' "DU" turns red and triggers nothing, while "DUP" turns normal and searches.
                If Len(recherche.Text) >= vnbrmovelist Then
                    recherche.ForeColor = Text0.ForeColor
                Else
                    recherche.ForeColor = ColorTranslator.FromOle(&HFF)
                End If
                ' While g_en_recherche is set, further keystrokes do not queue another search.
                If g_en_recherche = True Then Exit Sub '--ne pas empiler les requettes en mode recherche
                If Len(recherche.Text) >= vnbrmovelist Then
                    ' vzap and vartimer are reset before the tick runs and set again after it, so
                    ' they hold 0 and -1 when this handler returns.
                    vzap = 0
                    vartimer = -1
                    ' An interval of 1 runs Timer1_Tick synchronously on this keystroke. Any other
                    ' interval only enables the timer, which delays the search to its next tick.
                    If Timer1.Interval = 1 Then
                        Timer1_Tick(Timer1, New System.EventArgs())
                    Else
                        Timer1.Enabled = True
                    End If
                    vartimer = -1
                    vzap = 0
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Writes to recherche.Tag, not recherche2.Tag, so a single Tag tells which search box was
    ''' entered last.
    ''' </summary>
    Private Sub recherche2_Enter(eventSender As Object, eventArgs As EventArgs) Handles recherche2.Enter
        recherche2.SelectionStart = VB.Len(recherche2.Text)
        recherche.Tag = "2"
    End Sub

    Private Sub recherche2_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles recherche2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = 34 Then KeyAscii = 39
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Unlike the first search box, navigation keys are forwarded even when the list is empty, and
    ''' only the focus change depends on VirtualListSize. Any other key starts the timer with no
    ''' minimum length, no empty-text check and no synchronous tick.
    ''' </summary>
    Private Sub recherche2_KeyUp(eventSender As Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles recherche2.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Down '-- down = 40
                If ListViewVirtualMode.VirtualListSize > 0 Then ListViewVirtualMode.Focus()
                envoi_touche(40)
            Case System.Windows.Forms.Keys.Up '-- up = 38
                If ListViewVirtualMode.VirtualListSize > 0 Then ListViewVirtualMode.Focus()
                envoi_touche(38)
            Case System.Windows.Forms.Keys.PageUp '-- page up = 33
                If ListViewVirtualMode.VirtualListSize > 0 Then ListViewVirtualMode.Focus()
                envoi_touche(33)
            Case System.Windows.Forms.Keys.PageDown '-- page down = 34
                If ListViewVirtualMode.VirtualListSize > 0 Then ListViewVirtualMode.Focus()
                envoi_touche(34)
            Case System.Windows.Forms.Keys.Home '-- home = 36
                If ListViewVirtualMode.VirtualListSize > 0 Then ListViewVirtualMode.Focus()
                envoi_touche(36)
            Case System.Windows.Forms.Keys.End '-- end = 35
                If ListViewVirtualMode.VirtualListSize > 0 Then ListViewVirtualMode.Focus()
                envoi_touche(35)
            Case Else
                If g_en_recherche = True Then Exit Sub
                vzap = 0
                vartimer = -1
                Timer1.Enabled = True
                vartimer = -1
                vzap = 0
        End Select
    End Sub

    ''' <summary>
    ''' Normalises the social-security number. Every assignment to secu.Text raises this handler
    ''' again. The early exits below stop the recursion once the text is in its spaced form.
    ''' </summary>
    Private Sub secu_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles secu.TextChanged
        change()

        ' Already formatted: 13 digits with 5 separating spaces give 18 characters, and 15 digits
        ' with 6 spaces give 21, so nothing is redone.
        If VB.Len(VB.Trim(secu.Text)) = 18 And VB.Len(Teleservices.StringUtil.delspace(VB.Trim(secu.Text))) = 13 Then Exit Sub
        If VB.Len(VB.Trim(secu.Text)) = 21 And VB.Len(Teleservices.StringUtil.delspace(VB.Trim(secu.Text))) = 15 Then Exit Sub
        If secu.Text = "" Then Exit Sub

        ' Removes all spaces before regrouping, so the digit count decides the case below.
        secu.Text = Teleservices.StringUtil.delspace(VB.Trim(secu.Text))

        Select Case VB.Len(VB.Trim(secu.Text))
            Case 13 '--Securité sociale "normale"
                ' Groups as 1-2-2-2-3-3. For example, "1234567890123" becomes "1 23 45 67 890 123"
                ' (18 characters), which the first early exit then recognises.
                secu.Text = secu.Text.Substring(0, 1) + " " + secu.Text.Substring(1, 2) + " " + secu.Text.Substring(3, 2) + " " + secu.Text.Substring(5, 2) + " " + secu.Text.Substring(7, 3) + " " + secu.Text.Substring(10, 3)
                secu.Text = majtext(secu.Text)
                secu.ForeColor = ColorTranslator.FromOle(&H0)
                secu.SelectionStart = VB.Len(VB.Trim(secu.Text))
            Case 15 '--Securité sociale "normale + clé
                ' Same grouping plus the final 2 characters. For example, "123456789012345"
                ' becomes "1 23 45 67 890 123 45" (21 characters).
                secu.Text = secu.Text.Substring(0, 1) + " " + secu.Text.Substring(1, 2) + " " + secu.Text.Substring(3, 2) + " " + secu.Text.Substring(5, 2) + " " + secu.Text.Substring(7, 3) + " " + secu.Text.Substring(10, 3) + " " + secu.Text.Substring(13, 2)
                secu.Text = majtext(secu.Text)
                secu.ForeColor = ColorTranslator.FromOle(&H0)
                secu.SelectionStart = VB.Len(VB.Trim(secu.Text))
            ' Lengths 18 and 21 without spaces are left as typed, with colour and caret unchanged.
            Case 18 '--securité sociale Etrangers avec temporaire;9999999999999;01-01-0001;01-01-0001;00
            Case 21
            Case Else '--Securité sociale provisoires etc;9999999999999;01-01-0001;01-01-0001;00
                ' Any other length is shown in OLE colour &HC0 and the caret is moved to the end.
                secu.ForeColor = ColorTranslator.FromOle(&HC0)
                secu.SelectionStart = VB.Len(VB.Trim(secu.Text))
        End Select

        ' The five Option5 buttons are cleared only when the field equals the text held in Asecu.
        ' Otherwise they are left as they are.
        If Asecu.Text <> secu.Text Then
        Else
            _Option5_0.Checked = False
            _Option5_1.Checked = False
            _Option5_2.Checked = False
            _Option5_3.Checked = False
            _Option5_4.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' On a new record (varnouveau = 1) with an empty number, pre-fills the start of the number
    ''' from the sex option and the birth date.
    ''' </summary>
    Private Sub secu_Enter(eventSender As Object, eventArgs As EventArgs) Handles secu.Enter
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then
            Check_Mode_Modif()
            Exit Sub
        End If

        If varnouveau = 1 Then
            If dnaiss.Text <> "" And secu.Text = "" Then
                '-- Deux cas de figure:
                If feminin.Checked = True Then
                    secu.Text = "2"
                Else
                    secu.Text = "1"
                End If
                ' Adds the last two characters of dnaiss and the two starting at position 4. For a
                ' male born "15/03/1987" this gives "1" & "87" & "03" = "18703". That 5-character
                ' value then falls into the Else case of secu_TextChanged.
                secu.Text = secu.Text & VB.Right(dnaiss.Text, 2) & VB.Mid(dnaiss.Text, 4, 2)
            End If
            ' Sends key code 35 (End), as the search handlers do.
            envoi_touche(35)
            ' For a full 15-digit number in spaced form, Asecu receives the first 13 digits.
            ' secu_TextChanged compares against that value.
            If VB.Len(VB.Trim(secu.Text)) = 21 And VB.Len(Teleservices.StringUtil.delspace(VB.Trim(secu.Text))) = 15 Then
                Asecu.Text = VB.Left(Teleservices.StringUtil.delspace(VB.Trim(secu.Text)), 13)
                Dim oscd As Object = VB.Right(Teleservices.StringUtil.delspace(VB.Trim(secu.Text)), 2)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Characters pass through unchanged. Only a code of 0 would be swallowed.
    ''' </summary>
    Private Sub secu_KeyPress(eventSender As Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles secu.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = 8 Then '--delete
        Else
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    ''' <summary>
    ''' Same right-button colour cycling as on the first-name field, applied to the social-security
    ''' field.
    ''' </summary>
    Private Sub secu_MouseDown(eventSender As Object, eventArgs As MouseEventArgs) Handles secu.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then Exit Sub

        If Button = 2 Then
            btd = 1
        Else
            If btd = 1 Then
                secu.ForeColor = ColorTranslator.FromOle(Colorfield(ColorTranslator.ToOle(secu.ForeColor)))
                change()
            End If
        End If
    End Sub

    Private Sub secu_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles secu.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000

        If Button = 2 Then btd = 0
    End Sub

    ''' <summary>
    ''' Reloads the patient list with an empty sort order and sequence, then shows record "0". The
    ''' reload is skipped while enresize is set.
    ''' </summary>
    Private Sub situation_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles situation.SelectedIndexChanged
        '--Correction lorsque resize ventilé
        If enresize = True Then Exit Sub


        Dim vw_orderBy, vw_sequence As String
        vw_orderBy = ""
        vw_sequence = ""
        LVVM_loadList(vw_orderBy, vw_sequence)
        LVVM_Affiche_Fiche("0")
    End Sub

    ''' <summary>
    ''' Toggles the transfer list. Showing it first hides the phone and links panels so they do not
    ''' overlap.
    ''' </summary>
    Private Sub SSCheck_trans_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCheck_trans.Click
        If CheckedListBox_trans.Visible = True Then
            CheckedListBox_trans.Enabled = True
            CheckedListBox_trans.Visible = False
        Else
            If Panel_phone.Visible = True Then Panel_phone.Visible = False
            If Panel_liens.Visible = True Then Panel_liens.Visible = False
            ' Placed just under the check box, offset by TLP0_2_0's height, with the width of
            ' divers and a height of three name-field rows.
            CheckedListBox_trans.Top = SSCheck_trans.Top + SSCheck_trans.Height + TLP0_2_0.Height
            CheckedListBox_trans.Left = SSCheck_trans.Left
            CheckedListBox_trans.Width = divers.Width
            CheckedListBox_trans.Height = (3 * nom.Height)
            CheckedListBox_trans.Visible = True
            CheckedListBox_trans.BringToFront()
        End If


    End Sub

    ''' <summary>
    ''' Turning AutoCheck off while locked means a click cannot flip the box.
    ''' </summary>
    Private Sub SSCheck_trans_Enter(eventSender As Object, eventArgs As EventArgs) Handles SSCheck_trans.Enter
        '-- contrôle vérrouillage ou modifs autorisées
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then
            SSCheck_trans.AutoCheck = False
        Else
            SSCheck_trans.AutoCheck = True
        End If

        Check_Mode_Modif()
    End Sub

    ''' <summary>
    ''' Changes are recorded only when unlocked. The trailing Exit Sub has no effect.
    ''' </summary>
    Private Sub SSCheck1_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCheck1.Click
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then Exit Sub
        change()
        Exit Sub
    End Sub

    Private Sub SSCheck2_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCheck2.Click
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then Exit Sub
        change()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Tag holds an OLE colour used as the background when checked. An empty Tag leaves the
    ''' background unchanged. Unchecking makes it transparent.
    ''' </summary>
    Private Sub SSCheck4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles SSCheck4.CheckedChanged
        If SSCheck4.Checked = True Then
            If SSCheck4.Tag <> "" Then SSCheck4.BackColor = ColorTranslator.FromOle(SSCheck4.Tag)
        Else
            SSCheck4.BackColor = System.Drawing.Color.Transparent
        End If
    End Sub

    Private Sub SSCheck4_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCheck4.Click
        change()
    End Sub

    Private Sub SSCheck4_Enter(eventSender As Object, eventArgs As EventArgs) Handles SSCheck4.Enter
        '-- contrôle vérrouillage ou modifs autorisées
        Check_Mode_Modif()
    End Sub

    ''' <summary>
    ''' Checking the box clears _textinf2_6. updateCompAuteurPhysio is then called with
    ''' "allaitement" whether the box was checked or unchecked.
    ''' </summary>
    Private Sub SSCheckAllait_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCheckAllait.Click
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then Exit Sub

        If SSCheckAllait.Checked = True Then _textinf2_6.Text = ""
        change()
        updateCompAuteurPhysio("allaitement")
    End Sub

    ''' <summary>
    ''' The "confrere" tag is set on the button before the modal dialog opens.
    ''' </summary>
    Private Sub SSCommand1_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCommand1.Click
        SSCommand1.Tag = "confrere"
        Formconf.ShowDialog()
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until FormLiens closes, so loadliens reloads the links after any edits
    ''' made in the dialog. The wait cursor covers both steps.
    ''' </summary>
    Private Sub SSCommand10_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCommand10.Click
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        FormLiens.ShowDialog()

        '------------recupération de la liste à jour-----------------
        LISTPATIENT.loadliens()
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Both origin variables are set to "tld" before the modal exam dialog opens.
    ''' </summary>
    Private Sub SSCommand2_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCommand2.Click
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        tableorigine = "tld"
        vtb_tableorigine = "tld"
        FormExam.ShowDialog()
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Edits the value shown in Label_deces through an input prompt that uses resource strings 291
    ''' and 290. The current Tag is offered as the starting value, and the answer is read back from
    ''' v_type_MSG_C.MSG_C_name.
    ''' </summary>
    Private Sub SSCommand5_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCommand5.Click
        '-- contrôle vérrouillage ou modifs autorisées
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then
            Check_Mode_Modif()
            Exit Sub
        End If

        g_MSG1 = FlashScreen.ChargerRessource(291, "", "", "", "", "")
        g_MSG2 = FlashScreen.ChargerRessource(290, "", "", "", "", "")

        inputMSG_D(g_MSG1, CStr(Label_deces.Tag), g_MSG2, 0)

        ' An unchanged answer leaves the label and layout as they are.
        If Label_deces.Tag = v_type_MSG_C.MSG_C_name Then Exit Sub

        If v_type_MSG_C.MSG_C_name <> "" Then
            Label_deces.Tag = v_type_MSG_C.MSG_C_name
            Label_deces.Text = g_MSG2 & ": " & v_type_MSG_C.MSG_C_name
            Label_deces.Visible = True
            ' A non-empty value swaps the two TLP_dnaiss columns, giving column 3 a width of 50
            ' and collapsing column 2 to 0. The Else branch restores the opposite widths.
            TLP_dnaiss.ColumnStyles.Item(2).Width = 0
            TLP_dnaiss.ColumnStyles.Item(3).Width = 50
        Else
            Label_deces.Text = ""
            Label_deces.Tag = ""
            Label_deces.Visible = False
            TLP_dnaiss.ColumnStyles.Item(2).Width = 50
            TLP_dnaiss.ColumnStyles.Item(3).Width = 0
        End If
    End Sub

    ''' <summary>
    ''' Toggles the phone panel. Opening it hides the other three panels, so at most one of them is
    ''' shown from here.
    ''' </summary>
    Private Sub SSCommand6_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCommand6.Click

        If Panel_phone.Visible = True Then
            Panel_phone.Visible = False
            Exit Sub
        End If

        If Panel_Free.Visible = True Then Panel_Free.Visible = False
        If Panel_liens.Visible = True Then Panel_liens.Visible = False
        If Panel_identite.Visible = True Then Panel_identite.Visible = False

        ' loadtelsup runs before the panel is shown, and the first phone box then gets focus.
        loadtelsup()
        Panel_phone.Top = SSCommand6.Top + SSCommand6.Height + TLP0_2_0.Height
        Panel_phone.Left = divers.Left
        Panel_phone.Width = divers.Width
        ' The height is five button heights plus 5 pixels. Panel_Free uses the same height.
        Panel_phone.Height = (SSCommandplus.Height * 5) + 5
        Panel_phone.Visible = True
        Panel_phone.BringToFront()

        _Text_phone_0.Focus()
    End Sub

    Private Sub SSCommand7_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCommand7.Click
        Panel_phone.Visible = False
    End Sub

    Private Sub SSCommand8_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCommand8.Click
        Panel_Free.Visible = False
    End Sub

    Private Sub SSCommand9_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCommand9.Click
        Panel_liens.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles the free panel in the same way as the phone panel, but without loading data or
    ''' moving focus.
    ''' </summary>
    Private Sub SSCommandplus_Click(eventSender As Object, eventArgs As EventArgs) Handles SSCommandplus.Click
        If Panel_Free.Visible = True Then
            Panel_Free.Visible = False
            Exit Sub
        End If

        If Panel_identite.Visible = True Then Panel_identite.Visible = False
        If Panel_phone.Visible = True Then Panel_phone.Visible = False
        If Panel_liens.Visible = True Then Panel_liens.Visible = False

        Panel_Free.Top = SSCommandplus.Top + SSCommandplus.Height + TLP0_2_0.Height
        Panel_Free.Left = divers.Left
        Panel_Free.Width = divers.Width
        Panel_Free.Height = (SSCommandplus.Height * 5) + 5
        Panel_Free.Visible = True
        Panel_Free.BringToFront()
    End Sub

    ''' <summary>
    ''' AnteStruct1 is hidden on every tab change. It is shown again only on tab 0 when the ini key
    ''' option/AnteStruct is non-zero.
    ''' </summary>
    Private Sub sstab1_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles SSTab1.SelectedIndexChanged
        ' A Static variable is initialised only on the first call. It is then overwritten with the
        ' selected index each time.
        Static val_prec As Short = SSTab1.SelectedIndex
        Dim AnteStruct As Integer

        AnteStruct1.Visible = False

        Select Case SSTab1.SelectedIndex

            Case 0 '--onglet ANTEC
                AnteStruct = DeclareCS32.GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
                If AnteStruct = 0 Then
                Else '-- on affiche la frame des ATCD structurés
                    AnteStruct1.Visible = True
                End If

            Case 1 '--onglet Obstétrique

            Case 2 '--onglet Synthése
                ' On tab 2, g_belge disables SSCommand2. Nothing in this handler re-enables it.
                If g_belge Then SSCommand2.Enabled = False '---forcer la recopie d'un examen

            Case 3 '--onglet Synthése
        End Select

        val_prec = SSTab1.SelectedIndex
    End Sub

    ''' <summary>
    ''' Calls loadassu every time the tab control receives focus.
    ''' </summary>
    Private Sub SSTab1_Enter(eventSender As Object, eventArgs As EventArgs) Handles SSTab1.[Enter]
        loadassu()
    End Sub

    ''' <summary>
    ''' Sets varchangelist to -1 before marking the change. telp_TextChanged does not do this.
    ''' </summary>
    Private Sub tel_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles tel.TextChanged
        varchangelist = -1
        change()
    End Sub

    Private Sub tel_Enter(eventSender As Object, eventArgs As EventArgs) Handles tel.Enter
        '---Affichage du voyant de mode modification
        Check_Mode_Modif()
    End Sub

    Private Sub tel_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles tel.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 34 Then KeyAscii = 39
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Formats the number with formatel on leaving the field. An empty field is left untouched.
    ''' </summary>
    Private Sub tel_Leave(eventSender As Object, eventArgs As EventArgs) Handles tel.Leave
        If tel.Text = "" Then Exit Sub
        tel.Text = Teleservices.StringUtil.formatel(tel.Text)
    End Sub

    Private Sub tel_MouseDown(eventSender As Object, eventArgs As MouseEventArgs) Handles tel.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000

        If TLP0.ColumnStyles.Item(3).Width <> 0 Then Exit Sub

        If Button = 2 Then
            btd = 1
        Else
            If btd = 1 Then
                tel.ForeColor = ColorTranslator.FromOle(Colorfield(ColorTranslator.ToOle(tel.ForeColor)))
                change()
            End If
        End If
    End Sub

    Private Sub tel_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles tel.MouseUp
        ' Compares against MouseButtons.Right directly, which is the same test as Button = 2 in
        ' the other MouseUp handlers.
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then btd = 0
    End Sub


    Private Sub telp_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles telp.TextChanged
        change()
    End Sub

    Private Sub telp_Enter(eventSender As Object, eventArgs As EventArgs) Handles telp.Enter
        '---Affichage du voyant de mode modification
        Check_Mode_Modif()
    End Sub

    Private Sub telp_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles telp.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 34 Then KeyAscii = 39
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub telp_Leave(eventSender As Object, eventArgs As EventArgs) Handles telp.Leave
        If telp.Text = "" Then Exit Sub
        telp.Text = Teleservices.StringUtil.formatel(telp.Text)
    End Sub

    Private Sub telp_MouseDown(eventSender As Object, eventArgs As MouseEventArgs) Handles telp.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then Exit Sub

        If Button = 2 Then
            btd = 1
        Else
            If btd = 1 Then
                telp.ForeColor = ColorTranslator.FromOle(Colorfield(ColorTranslator.ToOle(telp.ForeColor)))
                change()
            End If
        End If
    End Sub

    Private Sub telp_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles telp.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000

        If Button = 2 Then btd = 0
    End Sub

    ''' <summary>
    ''' Tag acts as a one-shot command. A text change while Tag is "envoiBTlancer" runs the search
    ''' button, and one while Tag is "envoiBTsupprimer" runs the delete button. Tag is cleared
    ''' afterwards, so later edits trigger nothing.
    ''' </summary>
    Private Sub text_renommer_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles text_renommer.TextChanged

        Select Case text_renommer.Tag
            Case "envoiBTlancer"
                Me.Btepirechercher_Click(Btepirechercher, New EventArgs())
                text_renommer.Tag = ""
            Case "envoiBTsupprimer"
                btsup_Click(btsup, New EventArgs())
                text_renommer.Tag = ""
        End Select

    End Sub
    ''' <summary>
    ''' Return saves the new name and Escape does not. Both move focus to Listrecherchetype, which
    ''' raises Leave and closes the editor.
    ''' </summary>
    Private Sub text_renommer_KeyUp(eventSender As Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles text_renommer.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Return
                save_text_renommer()
                Listrecherchetype.Focus()
            Case System.Windows.Forms.Keys.Escape 'esc
                Listrecherchetype.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Hides, disables and clears Tag, so the rename box ends every editing session with no pending
    ''' command.
    ''' </summary>
    Private Sub text_renommer_Leave(eventSender As Object, eventArgs As EventArgs) Handles text_renommer.Leave

        text_renommer.Visible = False
        text_renommer.Enabled = False
        text_renommer.Tag = ""

    End Sub

End Class
