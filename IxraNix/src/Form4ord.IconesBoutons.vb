' Event handlers for one form: two panels of icons, a splitter inside a table layout, and the
' physiological entry boxes. In both icon panels, each icon's Tag is an index into liste_ico_new
' (the unclassified, green list) or liste_ico_old, and its name "IconeN" gives its position for
' arrow-key navigation. Hover handlers store the hovered icon's name in ContextMenuStrip_objet.Tag
' and its object id in l_ident. The splitter drag needs MouseDown first, which arms TLP3_ordo.Tag
' and l_ini_pos; MouseMove then reads both. Every edit to a measurement box stamps its date box,
' enables the save and cancel buttons and sets l_savephysio.
Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    '************************************************************************************************
    ' Fonctions associées aux actions sur les icones de la liste des objets non classés (liste verte)
    '************************************************************************************************
    Private Sub _panel_new_icone_0_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _panel_new_icone_0.MouseEnter
        Dim item As Control

        For Each item In panel_new_liste.Controls
            ' Icons are matched by name, not by reference, so sender must be one of this panel's
            ' children for anything to happen.
            If item.Name = sender.name Then
                ' Remembers which icon is under the pointer, so the shared object context menu
                ' acts on the icon last hovered.
                ContextMenuStrip_objet.Tag = item.Name
                If item.BackColor <> System.Drawing.Color.DeepSkyBlue Then
                    item.BackColor = System.Drawing.Color.DeepSkyBlue
                End If
                ' The icon stays highlighted, but an icon without a Tag has no list entry, so no
                ' tooltip is loaded.
                If IsNothing(item.Tag) Then Exit Sub
                ' The Tag indexes liste_ico_new; the object id read there is also kept in the
                ' shared l_ident.
                l_ident = liste_ico_new(item.Tag).ident_objet
                ToolTip1.SetToolTip(item, load_tooltip_objet(l_ident))
                ToolTip1.Active = True
                Exit For
            End If
        Next item

    End Sub

    Private Sub _panel_new_icone_0_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _panel_new_icone_0.MouseLeave
        Dim item As Control

        For Each item In panel_new_liste.Controls
            If item.Name = sender.name Then
                ' Resets to the panel's own colour instead of a fixed one, so the hover highlight
                ' disappears whatever the panel colour is.
                item.BackColor = panel_new_liste.BackColor
                Exit For
            End If
        Next item

    End Sub

    Private Sub _panel_new_icone_0_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles _panel_new_icone_0.PreviewKeyDown
        Dim Longof As String = ""
        Dim vact As Integer
        Dim item As Control

        ' The position comes from the digits after "Icone" in the active control's name, so
        ' Icone12 gives 12.
        vact = Val(Replace(Me.ActiveControl.Name, "Icone", ""))

        'LONGEUR DU NOM DE L'OBJET
        Select Case e.KeyCode
            ' Left wraps around: from Icone1 it goes to the icon numbered Controls.Count - 2, so
            ' with 7 controls in the panel it goes to Icone5.
            Case System.Windows.Forms.Keys.Left
                If vact = 1 Then
                    Longof = "Icone" & panel_new_liste.Controls.Count - 2
                Else
                    Longof = "Icone" & vact - 1
                End If
                For Each item In panel_new_liste.Controls
                    If item.Name = Longof Then
                        item.focus()
                        ' Marking the key as an input key keeps the arrow for this handler instead
                        ' of letting the form use it to move focus.
                        e.IsInputKey = True
                        Exit For
                    End If
                Next item
            Case System.Windows.Forms.Keys.Right
                ' Right has no wrap-around: at the last position no name is built, and focus stays
                ' where it is.
                If vact <> panel_new_liste.Controls.Count - 2 Then
                    Longof = "Icone" & vact + 1
                End If
                For Each item In panel_new_liste.Controls
                    If item.Name = Longof Then
                        item.focus()
                        e.IsInputKey = True
                        Exit For
                    End If
                Next item
            Case System.Windows.Forms.Keys.Enter
                ' Enter reuses the double-click handler, with the focused icon as sender, so
                ' opening works the same from keyboard and mouse.
                _panel_new_icone_0_DoubleClick(Me.ActiveControl, New System.EventArgs())
            Case System.Windows.Forms.Keys.Delete
                For Each item In panel_new_liste.Controls
                    Longof = "Icone" & vact
                    If item.Name = Longof Then
                        ' The -1 argument is passed as is to del_un_objet; the panel is then
                        ' reloaded so the icons match the list again.
                        del_un_objet(liste_ico_new(item.tag).ident_objet, -1)
                        load_liste_icone_new()
                        ' Leaving at once matters, because the reload may have rebuilt the
                        ' Controls collection this loop is walking.
                        Exit For
                    End If
                Next item
        End Select

    End Sub
    '************************************************************************************************

    Private Sub _panel_icone_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _panel_icone_0.Click
        Dim item As Control

        For Each item In panel_liste.Controls
            If item.Name = sender.name Then
                ' A click only moves focus; the GotFocus and LostFocus handlers below do the
                ' highlighting.
                item.focus()
                Exit For
            End If
        Next item
    End Sub

    Private Sub _panel_icone_0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _panel_icone_0.DoubleClick
        Dim chem_doc, chem_exec, Champs As String
        Dim i As Short
        Dim item As Control

        For Each item In panel_liste.Controls
            If item.Name = sender.name Then
                ' The icon's Tag gives the index of its entry in liste_ico_old.
                i = item.Tag
                Exit For
            End If
        Next item

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        chem_doc = liste_ico_old(i).fichier_doc
        chem_exec = liste_ico_old(i).fichier_exe
        ' The handler is armed after the paths are read, so only the prompt and the launch below
        ' report through the messages at the end.
        On Error GoTo Form4ord_dbl_click_err

        ' With no executable recorded, the user confirms before launching; No is the default
        ' button, so pressing Enter cancels.
        If chem_exec = "" Then
            g_MSG_titre = FlashScreen.ChargerRessource(131, "", "", "", "", "")
            g_MSG1 = FlashScreen.ChargerRessource(132, "", "", "", "", "")
            DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
            If Response = vbNo Then       ' L'utilisateur a choisi Non.
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
        End If
        ' When Dir cannot find the document, " /i" and the ini file name are added to the argument
        ' string, so the program starts from the ini file instead.
        If Dir(chem_doc) = "" Then
            Champs = " /i" & structures_publiques_generales.Filenameini
            chem_doc = chem_doc & Champs
        End If
        ' The form's window handle goes with the call as the parent for the launched program.
        executefichier(chem_exec, chem_doc, Val(Me.Handle.ToInt32))
        Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub


Form4ord_dbl_click_err:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Select Case Err.Number
            ' Error 53 is the Visual Basic "file not found" error and gets its own resource
            ' message; any other error shows its number in the title.
            Case 53
                g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
                g_MSG1 = FlashScreen.ChargerRessource(133, "", "", "", "", "")
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
                Exit Sub
        End Select
        g_MSG_titre = FlashScreen.ChargerRessource(110, Str(Err.Number), "", "", "", "")
        g_MSG1 = FlashScreen.ChargerRessource(134, "", "", "", "", "")
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
    End Sub


    Private Sub _panel_icone_0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _panel_icone_0.GotFocus
        ' Uses the active control rather than sender, which is the same control while focus is
        ' arriving on the icon.
        Me.ActiveControl.backcolor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.MenuHighlight)
    End Sub
    Private Sub _panel_icone_0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _panel_icone_0.LostFocus
        Dim item As Control

        For Each item In panel_liste.Controls
            If item.Name = sender.name Then
                item.backcolor = panel_liste.backcolor
                Exit For
            End If
        Next item
    End Sub

    Private Sub _panel_icone_0_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _panel_icone_0.MouseEnter
        Dim item As Control

        For Each item In panel_liste.Controls
            If item.Name = sender.name Then
                ' Same as the hover handler for the green list, but the Tag indexes liste_ico_old.
                ContextMenuStrip_objet.Tag = item.Name
                If item.BackColor <> System.Drawing.Color.DeepSkyBlue Then
                    item.BackColor = System.Drawing.Color.DeepSkyBlue
                End If
                If IsNothing(item.Tag) Then Exit Sub
                l_ident = liste_ico_old(item.Tag).ident_objet
                ToolTip1.SetToolTip(item, load_tooltip_objet(l_ident))
                ToolTip1.Active = True
                Exit For
            End If
        Next item

    End Sub

    Private Sub _panel_icone_0_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _panel_icone_0.MouseLeave
        Dim item As Control

        For Each item In panel_liste.Controls
            If item.Name = sender.name Then
                item.BackColor = panel_liste.BackColor
                Exit For
            End If
        Next item

    End Sub

    Private Sub _panel_icone_0_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles _panel_icone_0.PreviewKeyDown
        Dim Longof As String = ""
        Dim vact As Integer
        Dim item As Control

        ' The position is parsed from the name, so Icone7 gives 7.
        vact = Val(Replace(Me.ActiveControl.Name, "Icone", ""))

        'LONGEUR DU NOM DE L'OBJET
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Left
                If vact = 1 Then
                    ' Same wrap rule as the green list: from Icone1, Left goes to the icon
                    ' numbered Controls.Count - 2.
                    Longof = "Icone" & panel_liste.Controls.Count - 2
                Else
                    Longof = "Icone" & vact - 1
                End If
                For Each item In panel_liste.Controls
                    If item.Name = Longof Then
                        item.focus()
                        e.IsInputKey = True
                        Exit For
                    End If
                Next item
            Case System.Windows.Forms.Keys.Right
                If vact <> panel_liste.Controls.Count - 2 Then
                    Longof = "Icone" & vact + 1
                End If
                For Each item In panel_liste.Controls
                    If item.Name = Longof Then
                        item.focus()
                        e.IsInputKey = True
                        Exit For
                    End If
                Next item
            Case System.Windows.Forms.Keys.Enter
                _panel_icone_0_DoubleClick(Me.ActiveControl, New System.EventArgs())
            Case System.Windows.Forms.Keys.Delete
                For Each item In panel_liste.Controls
                    Longof = "Icone" & vact
                    If item.Name = Longof Then
                        del_un_objet(liste_ico_old(item.tag).ident_objet, -1)
                        ' The classified panel is rebuilt with load_liste_icone instead of
                        ' load_liste_icone_new.
                        load_liste_icone()
                        Exit For
                    End If

                Next item
        End Select

    End Sub

    Public Sub _Imagetab_4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the same column layout as the expanded state of the resize bar below.
        Choix_Column_TLP0(1, 0, 1, 1)
    End Sub

    Private Sub Os_BarreResize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Os_BarreResize.Click

        ' The button's text, "4" or "3", is both its glyph and the stored state: "4" means
        ' collapsed, so a click expands the panel.
        If Os_BarreResize.Text = "4" Then
            Os_BarreResize.Text = "3"
            TLP2_2.Visible = True
            ' A first argument of 1 opens the column for TLP2_2, and 0 closes it, matching its
            ' visibility.
            Choix_Column_TLP0(1, 0, 1, 1)
            SSLabel_nbrO.Visible = True  'compteur du nombre d'ordonnances affichées
        Else
            TLP2_2.Visible = False
            Os_BarreResize.Text = "4"
            Choix_Column_TLP0(0, 0, 1, 1)
            SSLabel_nbrO.Visible = False  'compteur du nombre d'ordonnances affichées
        End If
    End Sub

    Private Sub Bt_ordo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_ordo.Click
        Choix_Column_TLP2_2(1)
    End Sub

    Private Sub Bt_physio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_physio.Click

        Choix_Column_TLP2_2(3)
    End Sub


    Private Sub Bt_ante_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bt_ante.Click
        ' GetPrivateProfileInt returns the given default, 0, when the key is missing, so the
        ' layout numbered 4 is used unless AnteStruct is set to a non-zero value.
        If GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini) Then
            Choix_Column_TLP2_2(5)
        Else
            Choix_Column_TLP2_2(4)
        End If
    End Sub

    Private Sub Bt_flash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bt_flash.Click
        Dim identflash As Integer
        Choix_Column_TLP2_2(2)

        ' An empty box means the flash text has not been loaded yet, so the load happens once and
        ' later clicks keep any edits.
        If RichTextBoxflash.Text = "" Then   ' chargement du flash
            ' The ini value under [ordonnance] selects which flash entry the combo box starts on.
            identflash = GetPrivateProfileInt("ordonnance", "identflash", 0, Filenameini)

            loadcomboflash(Comboflash, identflash)
            loadRTBflash(Comboflash, RichTextBoxflash, SSPanelflash.Visible)
        End If


    End Sub

    Private Sub Checkbz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Checkbz.CheckedChanged
        If Checkbz.Checked Then
            ' -1 is True in Visual Basic, the same flag value as the False set in the other
            ' branch.
            vbizone = -1

            '20/09/2014------------------------
            Choix_row_TLP3_ordo(2, 2, 2, 2, 2, 1, 1, 1, 2)
            '-------------------------------------
        Else
            '20/09/2014------------------------
            Choix_row_TLP3_ordo(2, 2, 2, 2, 2, 1, 0, 0, 2)
            '-------------------------------------
            vbizone = False
            ' Unchecking clears the second prescription box and points vordo back to the main one,
            ' so later input goes to the single remaining box.
            ordo2.Text = ""
            vordo = ordonnance
            'si le focus n'est pas sur la colonne1 si plusieurs.
            controlecip()
        End If

    End Sub

    Private Sub TLP3_ordo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'positionnement du pointeur

        If TLP3_ordo.Cursor = Cursors.HSplit Then
            ' The drag starts only if the pointer is showing the split cursor. The start Y and the
            ' "True" Tag are the state MouseMove reads.
            l_ini_pos = e.Y
            TLP3_ordo.Tag = "True"
        End If
    End Sub

    Private Sub TLP3_ordo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        TLP3_ordo.Cursor = Cursors.HSplit
    End Sub

    Private Sub TLP3_ordo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If TLP3_ordo.Cursor <> Cursors.Default Then
            TLP3_ordo.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub TLP3_ordo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim row As RowStyle
        Dim r, posx As Integer

        TLP_Ante.Cursor = Cursors.HSplit
        'deplacement du quadrillage
        If TLP3_ordo.Tag = "True" Then
            posx = e.Y - l_ini_pos
            ' A zero move is skipped; any other move is applied to row 6, for the main
            ' prescription, and row 8, for the second box.
            If Math.Abs(posx) > 0 Then
                For Each row In TLP3_ordo.RowStyles
                    r = r + 1
                    Select Case r
                        Case 6  'ordonnance
                            ' The move stops if either box would end up under 20 pixels high.
                            If ordonnance.Height + posx < 20 Or ordo2.Height - posx < 20 Then Exit For
                            ' Pixels become row units through the ratio of control height to row
                            ' height. With a box 200 px high, a row of 40 and a move of 10 px: 10
                            ' / (200 / 40) = 2, so the row grows to 42.
                            row.Height = row.Height + posx / (ordonnance.Height / row.Height)
                            ' Resetting the start point makes every move event apply only the
                            ' movement since the last event, not since the drag began.
                            l_ini_pos = e.Y
                        Case 8  'ordo 2
                            If ordonnance.Height + posx < 20 Or ordo2.Height - posx < 20 Then Exit For
                            row.Height = row.Height - posx / (ordo2.Height / row.Height)
                            l_ini_pos = e.Y
                    End Select
                Next

            End If
        End If

    End Sub

    Private Sub TLP3_ordo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Clearing the flag ends the drag, so later MouseMove events no longer resize.
        TLP3_ordo.Tag = "false"
    End Sub

    Private Sub _textinf1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_0.KeyPress
        Dim wkeyascii As Short = Asc(e.KeyChar)

        ' Digits always pass. Backspace (8) passes unchanged, a double quote (34) becomes an
        ' apostrophe (39), a period (46) becomes a comma (44), and any other key becomes Chr(0),
        ' which is dropped, with a beep.
        If wkeyascii < 48 Or _
        wkeyascii > 57 Then
            Select Case wkeyascii
                Case 8
                Case 34
                    wkeyascii = 39
                Case 46
                    wkeyascii = 44
                Case Else
                    wkeyascii = 0
                    Beep()
            End Select
            e.KeyChar = Chr(wkeyascii)
        End If
    End Sub

    Private Sub _textinf1_0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf1_0.LostFocus
        ' Although this runs when the first box loses focus, it tidies the height box _textinf1_1.
        If _textinf1_1.Text = "" Then Exit Sub
        ' IndexOf > 0 needs a comma after the first character; a leading comma counts as having
        ' none.
        If Not (_textinf1_1.Text.IndexOf(",") > 0) Then
            If _textinf1_1.Text.IndexOf(".") > 0 Then
                _textinf1_1.Text = Replace(_textinf1_1.Text, ".", ",")
            Else
                ' A whole number above 2 is divided by 100, so 175 becomes 1.75; numbers of 2 or
                ' less are kept.
                If CDec(_textinf1_1.Text) > 2 Then _textinf1_1.Text = CDbl(_textinf1_1.Text) / 100
            End If
        End If
        ' "Fixed" shows two decimals using the current culture's separator.
        _textinf1_1.Text = Format(CDec(_textinf1_1.Text), "Fixed")
        ' A result above 3 keeps only the last four characters of the formatted text.
        If CDec(_textinf1_1.Text) > 3 Then _textinf1_1.Text = Strings.Right(_textinf1_1.Text, 4)
    End Sub

    Private Sub _textinf1_0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf1_0.TextChanged


        ' A non-numeric weight clears the values computed from it, including the DFG box, but only
        ' when SSCheckDFG is checked.
        If Not IsNumeric(_textinf1_0.Text) Then
            Label_IMC.Text = ""
            Label_clairance.Text = ""
            If SSCheckDFG.Checked Then _textinf1_7.Text = ""
        Else
            Label_IMC.Text = IMC(_textinf1_0.Text, _textinf1_1.Text)
            ' The clearance also uses _textinf1_5 and the sex and birth date held on Form2, so
            ' those must already be filled for a meaningful result.
            Label_clairance.Text = CLAIRANCE(_textinf1_5.Text, _textinf1_0.Text, Form2.masculin.Checked, Form2.dnaiss.Text)
            If SSCheckDFG.Checked = True Then
                _textinf1_7.Text = DFG(_textinf1_5.Text, _textinf1_0.Text, Form2.masculin.Checked, Form2.dnaiss.Text)

            End If
        End If
        ' Each measurement has a date box beside it, reset to today when the value changes.
        _textinf2_0.Text = Now.ToString("dd/MM/yyyy")

        BTenregistrer.Enabled = True
        BTannuler.Enabled = True

        ' l_savephysio tells the rest of the form that the physiological values have unsaved
        ' changes.
        l_savephysio = True

        '17/09/2019
        Form2.updateCompAuteurPhysio("poids")

    End Sub

    Private Sub _textinf1_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_1.KeyPress
        Dim wkeyascii As Short = Asc(e.KeyChar)

        If wkeyascii < 48 Or _
        wkeyascii > 57 Then
            Select Case wkeyascii
                Case 8
                Case 34
                    wkeyascii = 39
                    e.KeyChar = Chr(wkeyascii)
                Case 46
                    wkeyascii = 44
                    e.KeyChar = Chr(wkeyascii)
                Case Else
                    wkeyascii = 0
                    Beep()
                    e.KeyChar = Chr(wkeyascii)
            End Select
        End If
        'doit rester un sc(3)
        If wkeyascii <> 8 And _textinf1_1.Text.IndexOf(",") <= 0 And Len(_textinf1_1.Text) >= 3 Then
            wkeyascii = 0
            e.KeyChar = Chr(wkeyascii)
        End If
    End Sub

    Private Sub _textinf1_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf1_1.TextChanged


        ' Tag holds the last text handled, so the same text is not processed twice, including when
        ' it is written back below.
        If _textinf1_1.Text = _textinf1_1.Tag Then Exit Sub
        Dim TailleOK As String = _textinf1_1.Text
        If IsNumeric(_textinf1_1.Text) Then
            Label_IMC.Text = IMC(_textinf1_0.Text, TailleOK)
            ' The Lorentz value depends only on height and sex, so it is recomputed here and not
            ' in the weight handler.
            Label_Lorentz.Text = LORENTZ(TailleOK, Form2.masculin.Checked)
        Else
            Label_Lorentz.Text = ""
            Label_IMC.Text = ""
        End If
        ' The Tag is stored before the text is written back, so if that write raises TextChanged
        ' again, the guard above ends it.
        _textinf1_1.Tag = TailleOK
        _textinf1_1.Text = TailleOK
        _textinf2_1.Text = Format(Now, "dd/MM/yyyy")

        BTenregistrer.Enabled = True
        BTannuler.Enabled = True

        l_savephysio = True
        ' Reports to Form2 which physiological field was edited, here "taille".
        Form2.updateCompAuteurPhysio("taille")

    End Sub

    Private Sub _textinf1_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_2.KeyPress
        Dim wkeyascii As Short = Asc(e.KeyChar)
        If wkeyascii < 48 Or _
        wkeyascii > 57 Then
            Select Case wkeyascii
                Case 8
                Case 34
                    wkeyascii = 39
                Case 46
                    wkeyascii = 44
                Case Else
                    wkeyascii = 0
                    Beep()
            End Select
            e.KeyChar = Chr(wkeyascii)
        End If
    End Sub

    Private Sub _textinf1_2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf1_2.TextChanged
        ' Any edit to this box dates it today and marks the physiological data as unsaved; nothing
        ' is computed from it here.
        _textinf2_2.Text = Format(Now, "dd/MM/yyyy")

        BTenregistrer.Enabled = True
        BTannuler.Enabled = True

        l_savephysio = True
    End Sub

    Private Sub _textinf1_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_3.KeyPress
        Dim wkeyascii As Short = Asc(e.KeyChar)
        If wkeyascii < 48 Or _
        wkeyascii > 57 Then
            Select Case wkeyascii
                Case 8
                Case 34
                    wkeyascii = 39
                Case 46
                    wkeyascii = 44
                Case Else
                    wkeyascii = 0
                    Beep()
            End Select
            e.KeyChar = Chr(wkeyascii)
        End If
    End Sub

    Private Sub _textinf1_3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _textinf1_3.TextChanged

        ' Same rule as the box above: stamp today's date, enable save and cancel, set the unsaved
        ' flag.
        _textinf2_3.Text = Format(Now, "dd/MM/yyyy")

        BTenregistrer.Enabled = True
        BTannuler.Enabled = True
        l_savephysio = True

    End Sub

    Private Sub _textinf1_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_4.KeyPress
        Dim wkeyascii As Short = Asc(e.KeyChar)
        ' Same key filter as the other numeric boxes: digits and backspace pass, a double quote
        ' and a period are replaced, and everything else is dropped with a beep.
        If wkeyascii < 48 Or _
        wkeyascii > 57 Then
            Select Case wkeyascii
                Case 8
                Case 34
                    wkeyascii = 39
                Case 46
                    wkeyascii = 44
                Case Else
                    wkeyascii = 0
                    Beep()
            End Select
            e.KeyChar = Chr(wkeyascii)
        End If
    End Sub

End Class
