' Handles Form2's input boxes, its resize cycle, the column layout of ListViewVirtualMode, the
' panels that open combos, the tree, the date pickers and a row of launchable icons. Much of it
' branches on column 3 of TLP0. When that column has zero width, edits call change() and entering
' a box switches SSTab1's tab. When it is shown, the search and list commands are enabled instead.
' A drag-resize runs ResizeBegin, then Resize, then ResizeEnd, and the shared enresize flag links
' the three. The icon handlers match the sender to a control in panel_new_liste by Name and use
' that control's Tag as an index into liste_ico_new.
Imports VB = Microsoft.VisualBasic

Partial Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub Text13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text13.TextChanged
        ' Edits go to change() only while column 3 of TLP0 is collapsed to zero width; with the
        ' column shown, typing here calls nothing.
        If TLP0.ColumnStyles(3).Width = 0 Then
            change()
        End If
    End Sub

    Private Sub Text13_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text13.Enter
        ' In the collapsed layout, entering Text13 brings tab 3 of SSTab1 forward (Text5 selects
        ' tab 2).
        If TLP0.ColumnStyles(3).Width = 0 Then SSTab1.SelectedIndex = 3
    End Sub

    Private Sub Text13_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text13.KeyPress
        Dim trapper As Short = Asc(eventArgs.KeyChar)
        ' A typed double quote (code 34) is turned into a single quote (code 39), so Text13 can
        ' never hold a double quote.
        If trapper = 34 Then trapper = 39
        eventArgs.KeyChar = Chr(trapper)
        ' A key whose code is 0 is marked handled, so it never reaches the box.
        If trapper = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles text2.KeyPress
        ' Same filter as Text13 but without the quote substitution, so only a code-0 key is
        ' swallowed.
        Dim trapper As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(trapper)
        If trapper = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
        ' Every text change first runs minute2 with a local value of 1, then passes the current
        ' Text3 contents to loadrecherchetype.
        Dim pp As Short = 1
        minute2(pp)
        Call loadrecherchetype(Text3.Text)
    End Sub

    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
        If TLP0.ColumnStyles(3).Width = 0 Then
            change()
        End If
    End Sub

    Private Sub Text5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Enter
        If TLP0.ColumnStyles(3).Width = 0 Then SSTab1.SelectedIndex = 2
    End Sub

    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        Dim trapper As Short = Asc(eventArgs.KeyChar)
        If trapper = 34 Then trapper = 39
        eventArgs.KeyChar = Chr(trapper)
        If trapper = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Form2_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' enresize stays True until ResizeEnd clears it; meanwhile Form2_Resize returns at once.
        ' The background image is dropped for the drag and ResizeWallpaper is called again at the
        ' end.
        enresize = True
        Me.BackgroundImage = Nothing
    End Sub

    Private Sub Form2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' During a drag the flag stops this work on every size step. Maximizing or restoring
        ' raises no ResizeBegin in Windows Forms, so those changes do get past this check.
        If enresize Then Exit Sub
        ' Both operands of And are evaluated; the handler stops only when g_form_max is set and
        ' the form is hidden.
        If g_form_max And Me.Visible = False Then Exit Sub
        If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub
        If inloadform2 Then Exit Sub
        ' For any state other than minimized, the "fermer" toolbar button is disabled and each of
        ' the seven forms that is_form_load reports is closed; Form3 is the only one checked with
        ' True. voa is then reset to 0.
        If Me.WindowState <> FormWindowState.Minimized Then
            TSB_Button_enabled(MDIForm1.ToolStrip1, "fermer", False)
            If is_form_load("Form3", True) Then Form3.Close()
            If is_form_load("Form4ord", False) Then Form4ord.Close()
            If is_form_load("Bio_Form", False) Then Bio_Form.Close()
            If is_form_load("Form5cer", False) Then Form5cer.Close()
            If is_form_load("Form6cor", False) Then Form6cor.Close()
            If is_form_load("Form7cou", False) Then Form7cou.Close()
            If is_form_load("Form8cro", False) Then Form8cro.Close()
            voa = 0
        End If
    End Sub

    Private Sub Form2_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        ' These guards match Form2_Resize except for enresize; an early return here leaves
        ' enresize as ResizeBegin set it.
        If inloadform2 Then Exit Sub
        If g_form_max And Me.Visible = False Then Exit Sub
        If Me.Visible Then Call ResizeWallpaper(Me, Me.Name)
        enresize = False
        ' TLP0.Tag holds the "height,width" of the last layout. For example, a drag that ends back
        ' at height 600 and width 800 yields "600,800" again, and the panel hiding and font
        ' rescale are skipped.
        If TLP0.Tag <> (TLP0.Height.ToString & "," & TLP0.Width.ToString) Then
            If Panel_phone.Visible Then Panel_phone.Visible = False
            If Panel_liens.Visible Then Panel_liens.Visible = False
            If Panel_Free.Visible Then Panel_Free.Visible = False
            If Panel_identite.Visible Then Panel_identite.Visible = False
            Panel_identite.Visible = False

            ' The new size is stored before rescaling, so the next ResizeEnd compares against this
            ' layout.
            TLP0.Tag = (TLP0.Height.ToString & "," & TLP0.Width.ToString)
            ' Suspending TLP0's layout lets Gere_Resize_police change every font with a single
            ' relayout when ResumeLayout runs.
            TLP0.SuspendLayout()
            Gere_Resize_police(Me, False)
            TLP0.ResumeLayout()
        End If
        If Me.WindowState <> FormWindowState.Minimized Then
            Call gerevitale()
            g_form2ws = Me.WindowState
            ' A non-empty Text0.Tag works as a one-shot flag: loadsize runs once, its result goes
            ' to BCOLOR, and clearing the Tag stops it from running again.
            If Text0.Tag <> "" Then
                BCOLOR = loadsize(Me, "dossier")
                Text0.Tag = ""
            End If
            ' With column 3 shown, the check buttons, the "rechercher" button and menu entry
            ' _menuecran_8 are enabled and Panelepi2 is raised. A minimized form disables the same
            ' three in the Else branch.
            If TLP0.ColumnStyles(3).Width <> 0 Then
                Call enabledbtcoche(True)
                TSB_Button_enabled(MDIForm1.ToolStrip1, "rechercher", True)
                MDIForm1._menuecran_8.Enabled = True
                Panelepi2.BringToFront()
            End If
        Else
            Call enabledbtcoche(False)
            TSB_Button_enabled(MDIForm1.ToolStrip1, "rechercher", False)
            MDIForm1._menuecran_8.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Spreads the list's spare client width over its visible columns. Integer assignment rounds
    ''' the result of "/", so the totals may miss by a few pixels, and one column is then corrected.
    ''' </summary>
    Sub resize_col_ListViewVirtualMode()
        ' The layout is skipped only when a drag is in progress and the form is hidden at the same
        ' time.
        If enresize And Me.Visible = False Then Exit Sub
        ' Nothing is laid out while column 3 of TLP0 is collapsed.
        If TLP0.ColumnStyles(3).Width = 0 Then Exit Sub
        Dim fixecol As Integer
        ' The shares are kept at 0 or more when the window is very narrow (as it comes back from minimized):
        ' Mono sizes a column of negative width to its items, which a virtual list can't enumerate.

        If g_SEGUR Then
            ListViewVirtualMode.Columns(4).Width = 0
            ListViewVirtualMode.Columns(5).Width = 25

            ' With g_SEGUR, column 4 is hidden and column 5 is fixed at 25. The spare width is
            ' divided by 5 but only columns 0 to 3 grow, and column 1 takes the rest. Example:
            ' client 800, widths 100, 150, 120, 80 plus 25 give a spare of 325, so each column
            ' grows by 65 and the total is 735. Column 1 then goes from 215 to 215 + 65 = 280,
            ' which makes the total exactly 800.
            fixecol = ListViewVirtualMode.Columns(0).Width + ListViewVirtualMode.Columns(1).Width + _
                      ListViewVirtualMode.Columns(2).Width + ListViewVirtualMode.Columns(3).Width + _
                      ListViewVirtualMode.Columns(5).Width
            fixecol = ListViewVirtualMode.ClientSize.Width - fixecol
            fixecol = fixecol / 5

            ListViewVirtualMode.Columns(0).Width = Math.Max(0, ListViewVirtualMode.Columns(0).Width + fixecol)
            ListViewVirtualMode.Columns(1).Width = Math.Max(0, ListViewVirtualMode.Columns(1).Width + fixecol)
            ListViewVirtualMode.Columns(2).Width = Math.Max(0, ListViewVirtualMode.Columns(2).Width + fixecol)
            ListViewVirtualMode.Columns(3).Width = Math.Max(0, ListViewVirtualMode.Columns(3).Width + fixecol)

            fixecol = ListViewVirtualMode.Columns(0).Width + ListViewVirtualMode.Columns(1).Width + _
                      ListViewVirtualMode.Columns(2).Width + ListViewVirtualMode.Columns(3).Width + _
                      ListViewVirtualMode.Columns(5).Width
            ' The correction runs whenever the total differs from the client width, in either
            ' direction.
            If ListViewVirtualMode.ClientSize.Width <> fixecol Then
                ListViewVirtualMode.Columns(1).Width = Math.Max(0, ListViewVirtualMode.Columns(1).Width - (fixecol - ListViewVirtualMode.ClientSize.Width))
            End If

        Else
            ListViewVirtualMode.Columns(2).Width = 0
            ListViewVirtualMode.Columns(4).Width = 0
            ListViewVirtualMode.Columns(5).Width = 0

            ' Otherwise columns 2, 4 and 5 are hidden and the spare width is shared in thirds.
            ' Example: client 700, widths 100, 200, 150 give a spare of 251. 251/3 rounds to 84,
            ' so the total is 701 and column 0 is shrunk by 1. A spare of 250 rounds to 83, giving
            ' 699, and that pixel stays unused.
            fixecol = ListViewVirtualMode.Columns(0).Width + ListViewVirtualMode.Columns(1).Width + _
                      ListViewVirtualMode.Columns(3).Width
            fixecol = ListViewVirtualMode.ClientSize.Width - fixecol
            fixecol = fixecol / 3

            ListViewVirtualMode.Columns(0).Width = Math.Max(0, ListViewVirtualMode.Columns(0).Width + fixecol)
            ListViewVirtualMode.Columns(1).Width = Math.Max(0, ListViewVirtualMode.Columns(1).Width + fixecol)
            ListViewVirtualMode.Columns(3).Width = Math.Max(0, ListViewVirtualMode.Columns(3).Width + fixecol)

            fixecol = ListViewVirtualMode.Columns(0).Width + ListViewVirtualMode.Columns(1).Width + _
                      ListViewVirtualMode.Columns(3).Width
            If ListViewVirtualMode.ClientSize.Width < fixecol Then
                ListViewVirtualMode.Columns(0).Width = Math.Max(0, ListViewVirtualMode.Columns(0).Width - (fixecol - ListViewVirtualMode.ClientSize.Width))
            End If
        End If
        ' A new Font is built on each call from nom's family and size only, so nom's style is not
        ' carried over.
        ListViewVirtualMode.Font = New Font(nom.Font.FontFamily, nom.Font.Size)

        Listcol1.Left = 0
        '-------------------------------------------positionne le bouton monter
        Button2.Left = ListViewVirtualMode.ClientSize.Width - Button2.Width + 3
        '--------------------------------------------------------------------
        If g_police_resize Then
            ' The two header buttons follow nom's height only when g_police_resize is set.
            Button1.Height = nom.Height
            Button2.Height = nom.Height
        End If
        '-------------------------------------------positionne enqueue au bon endroit
        Listcol3.Top = Button1.Height
        Listcol3.Left = ListViewVirtualMode.ClientSize.Width - Listcol3.Width
    End Sub

    Private Sub Panel3D3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel3D3.Click
        ' Focus is set before DroppedDown so the list opens on the combo that now has focus; each
        ' panel below follows the same pattern with its own combo.
        Comboantecedent.Focus()
        Comboantecedent.DroppedDown = True
    End Sub

    Private Sub Panel3D4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel3D4.Click
        Comboantechi.Focus()
        Comboantechi.DroppedDown = True
    End Sub

    Private Sub SSPanel4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SSPanel4.Click
        Comboobste.Focus()
        Comboobste.DroppedDown = True
    End Sub

    Private Sub SSPanel5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SSPanel5.Click
        Combotrans.Focus()
        Combotrans.DroppedDown = True
    End Sub

    Private Sub Panel3D6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel3D6.Click
        Comboallergies.Focus()
        Comboallergies.DroppedDown = True
    End Sub

    Private Sub Panel3D9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel3D9.Click
        Comboante5.Focus()
        Comboante5.DroppedDown = True
    End Sub


    Private Sub Panel3D5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel3D5.Click
        Comboantefa.Focus()
        Comboantefa.DroppedDown = True
    End Sub

    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        Dim chaine As String, i As Integer
        Dim varl As Integer
        ' An empty tree, or the g_listeag state, ends the handler before SelectedNode is read.
        If TreeView1.Nodes.Count = 0 Then Exit Sub
        If g_listeag Then Exit Sub
        ' A double-click acts only with column 3 shown and varchive False.
        If TLP0.ColumnStyles(3).Width <> 0 And varchive = False Then
            ' The selected node's Index is used to read TreeView1.Nodes, the top-level collection.
            i = TreeView1.SelectedNode.Index
            ' Nodes whose text contains the "[Dossier Archivé]" marker are ignored.
            If findword("[Dossier Archivé]", TreeView1.Nodes.Item(i).Text) Then Exit Sub
            chaine = apres(TreeView1.Nodes.Item(i).Tag, "%")
            ' Only a positive numeric value from the node's Tag leads to a reload.
            If Val(chaine) > 0 Then
                recherche.Text = ""
                recherche2.Text = ""
                ' identgene and identunique both take the value from the Tag, and the search boxes
                ' are cleared first so LVVM_loadList runs with empty filters.
                identgene = apres(TreeView1.Nodes(i).Tag, "%")
                varchangelist = -1
                identunique = identgene
                ' Win32 WritePrivateProfileString writes an empty "message" value under [option]
                ' in Filenameini; its return value is kept in varl and not read.
                varl = WritePrivateProfileString("option", "message", "", Filenameini)
                Call LVVM_loadList("", "")
                Call LVVM_Affiche_Fiche("0")
                Call griseobjet()
            End If
        End If
    End Sub

    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
    End Sub

    Private Sub SSPanelmedtrait_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SSPanelmedtrait.Click
        ' With column 3 shown, a click goes to Check_Mode_Modif instead of opening Combomedtrait.
        If TLP0.ColumnStyles(3).Width <> 0 Then
            Call Check_Mode_Modif()
        Else
            Combomedtrait.Focus()
            Combomedtrait.DroppedDown = True
        End If
    End Sub

    Private Sub DatecreTP_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatecreTP.DropDown
        Call Check_Mode_Modif()
    End Sub

    Private Sub DatecreTP_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatecreTP.Enter
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If TLP0.ColumnStyles(3).Width <> 0 Then
            ' With column 3 shown, focus is sent to recherche, so the picker cannot be edited.
            recherche.Focus()
        Else
            varchangelist = -1
            Call change()
            ' The value at entry is saved in Tag so that DatecreTP_Leave can skip change() when
            ' the date did not move.
            DatecreTP.Tag = DatecreTP.Value
        End If
    End Sub

    Private Sub DatecreTP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatecreTP.Leave
        If DatecreTP.Value = DatecreTP.Tag Then Exit Sub
        Call change()
    End Sub

    Private Sub DateTimePicker1_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatecreTP.ValueChanged
        ' ValueChanged also calls change(), so one edited date can call change() both here and on
        ' Leave.
        Call change()
    End Sub

    Private Sub DnaissTP_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DnaissTP.CloseUp
        ' The chosen date is copied into dnaiss as day/month/year with leading zeros; for example,
        ' 5 March 1980 becomes "05/03/1980".
        If Not IsDBNull(DnaissTP.Value) Then dnaiss.Text = Convert.ToDateTime(DnaissTP.Value).ToString("dd/MM/yyyy")
    End Sub

    Private Sub DnaissTP_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles DnaissTP.DropDown
        If TLP0.ColumnStyles(3).Width <> 0 Then
            ' With column 3 shown, opening the calendar passes 13, the Enter key code, to
            ' envoi_touche.
            envoi_touche(13)
        Else
            ' The "DropDown" Tag tells DnaissTP_GotFocus that the calendar was opened; Enter and
            ' Leave reset it.
            DnaissTP.Tag = "DropDown"
        End If
    End Sub

    Private Sub DnaissTP_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles DnaissTP.Enter
        If TLP0.ColumnStyles(3).Width <> 0 Then Exit Sub
        DnaissTP.Tag = ""
    End Sub

    Private Sub DnaissTP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DnaissTP.GotFocus
        If TLP0.ColumnStyles(3).Width <> 0 Then Exit Sub
        If DnaissTP.Tag = "DropDown" Then dnaiss.Text = Convert.ToDateTime(DnaissTP.Value).ToString("dd/MM/yyyy")
    End Sub

    Private Sub DnaissTP_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles DnaissTP.Leave
        DnaissTP.Tag = ""
    End Sub

    Private Sub panel_new_icon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles panel_new_icon.Click
        ' sender is read late-bound by Name, and the matching icon in panel_new_liste gets the
        ' focus.
        For Each kc As Control In panel_new_liste.Controls
            If kc.Name = sender.name Then
                kc.Focus()
                Exit For
            End If
        Next
    End Sub

    Private Sub panel_new_icon_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles panel_new_icon.DoubleClick
        Dim ident As Short, docfich As String, exefich As String

        ' ident comes from the matching icon's Tag; if no name matches, it stays 0 and entry 0 of
        ' liste_ico_new is used.
        For Each kc As Control In panel_new_liste.Controls
            If kc.Name = sender.name Then
                ident = kc.Tag
                Exit For
            End If
        Next
        Cursor.Current = Cursors.WaitCursor
        docfich = liste_ico_new(ident).fichier_doc
        exefich = liste_ico_new(ident).fichier_exe
        On Error GoTo traiterror
        ' An icon with no executable asks for confirmation; a No answer restores the cursor and
        ' stops.
        If exefich = "" Then
            g_MSG_titre = FlashScreen.ChargerRessource(131, "", "", "", "", "")
            g_MSG1 = FlashScreen.ChargerRessource(132, "", "", "", "", "")
            DgDef = CStr(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2)
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
            If Response = vbNo Then Cursor.Current = Cursors.Default : Exit Sub
        End If
        ' Dir returns an empty string when docfich does not exist; " /i" and the ini path are then
        ' added to the argument.
        If Dir(docfich) = "" Then
            docfich = docfich & " /i" & Filenameini
        End If
        Call executefichier(exefich, docfich, Val(Me.Handle.ToInt32))
        Cursor.Current = Cursors.Default
        Exit Sub
traiterror:
        Cursor.Current = Cursors.Default
        Select Case Err.Number
            ' Error 53 is Visual Basic's "file not found" and gets its own message; any other
            ' error shows its number in the title.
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

    Private Sub panel_new_icon_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles panel_new_icon.GotFocus
        ' The colour goes to the form's ActiveControl, not to sender.
        Me.ActiveControl.BackColor = Color.DeepSkyBlue
    End Sub

    Private Sub panel_new_icon_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles panel_new_icon.LostFocus
        For Each kc As Control In panel_new_liste.Controls
            If kc.Name = sender.name Then
                kc.BackColor = panel_new_liste.BackColor
                Exit For
            End If
        Next
    End Sub

    Private Sub panel_new_icon_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panel_new_icon.MouseDown
    End Sub

    Private Sub panel_new_icon_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles panel_new_icon.MouseEnter
        For Each kc As Control In panel_new_liste.Controls
            If kc.Name = sender.name Then
                ' The hovered icon's name is stored in ContextMenuStrip_objet.Tag. An icon without
                ' a Tag stays highlighted but gets no tooltip.
                ContextMenuStrip_objet.Tag = kc.Name
                If kc.BackColor <> Color.DeepSkyBlue Then kc.BackColor = Color.DeepSkyBlue
                If IsNothing(kc.Tag) Then Exit Sub
                l_ident = liste_ico_new(kc.Tag).ident_objet
                ToolTip1.SetToolTip(kc, load_tooltip_objet(l_ident))
                ToolTip1.Active = True
                Exit For
            End If
        Next
    End Sub

    Private Sub panel_new_icon_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles panel_new_icon.MouseLeave
        For Each kc As Control In panel_new_liste.Controls
            If kc.Name = sender.name Then
                kc.BackColor = panel_new_liste.BackColor
                Exit For
            End If
        Next
    End Sub

    Private Sub panel_new_icon_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles panel_new_icon.PreviewKeyDown
        ' Arrow, Enter and Delete keys do nothing while Panel3D2 is visible.
        If Panel3D2.Visible Then Exit Sub
        Dim p As String = "", i As Integer
        ' The icon number is read from the active control's name, after the "Icone" prefix.
        i = Val(VB.Mid(Me.ActiveControl.Name, 6))
        Select Case e.KeyCode
            Case Keys.Left

                ' Navigation wraps, taking the last icon number as Controls.Count - 1. With 6
                ' controls, Left from Icone1 goes to Icone5.
                If i = 1 Then
                    p = "Icone" & panel_new_liste.Controls.Count - 1
                Else
                    p = "Icone" & i - 1
                End If

                For Each kc As Control In panel_new_liste.Controls
                    If kc.Name = p Then
                        kc.Focus()
                        ' IsInputKey marks the arrow key as input for the control.
                        e.IsInputKey = True
                        Exit For
                    End If
                Next

            Case Keys.Right
                ' With 6 controls, Right from Icone5 goes back to Icone1.
                If i = panel_new_liste.Controls.Count - 1 Then
                    p = "Icone" & 1
                Else
                    p = "Icone" & i + 1
                End If
                For Each kc As Control In panel_new_liste.Controls
                    If kc.Name = p Then
                        kc.Focus()
                        e.IsInputKey = True
                        Exit For
                    End If
                Next
            Case Keys.Enter
                ' Enter launches the focused icon exactly as a double-click would.
                panel_new_icon_DoubleClick(Me.ActiveControl, New System.EventArgs)
            Case Keys.Delete
                For Each kc As Control In panel_new_liste.Controls
                    p = "Icone" & i
                    If kc.Name = p Then
                        ' Deletion uses the object id stored for the icon, then rebuilds the icon
                        ' list.
                        Call del_un_objet(liste_ico_new(kc.Tag).ident_objet, -1)
                        Call load_liste_icone_new()
                        ' When max_ico_new is -1 and the icon panel is as wide as divers, divers
                        ' is resized so its bottom meets the bottom of panel_new_liste.
                        If max_ico_new = -1 And panel_new_liste.Width = divers.Width Then
                            divers.Height = panel_new_liste.Top - divers.Top + panel_new_liste.Height
                        End If
                        Exit For
                    End If
                Next
        End Select

    End Sub

    Private Sub _Command3D6_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Command3D6_1.Click
        ' The buttons in this row are disabled while lanceobjet runs and enabled again afterwards.
        ' A button with empty text launches nothing, and the current date is passed as
        ' day/month/year.
        _Command3D6_0.Enabled = False
        _Command3D6_1.Enabled = False
        _Command3D6_2.Enabled = False
        _Command3D6_3.Enabled = False
        If _Command3D6_1.Text <> "" Then
            Call lanceobjet(Trim(_Command3D6_1.Text), "", Trim(Me.Name), Val(Me.Handle.ToInt32), Format(Now, "dd/MM/yyyy"))
        End If
        _Command3D6_0.Enabled = True
        _Command3D6_1.Enabled = True
        _Command3D6_2.Enabled = True
        _Command3D6_3.Enabled = True
    End Sub

    Private Sub _Command3D6_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Command3D6_0.Click
        _Command3D6_0.Enabled = False
        _Command3D6_1.Enabled = False
        _Command3D6_2.Enabled = False
        _Command3D6_3.Enabled = False
        If _Command3D6_0.Text <> "" Then
            Call lanceobjet(Trim(_Command3D6_0.Text), "", Trim(Me.Name), Val(Me.Handle.ToInt32), Format(Now, "dd/MM/yyyy"))
        End If
        _Command3D6_0.Enabled = True
        _Command3D6_1.Enabled = True
        _Command3D6_2.Enabled = True
        _Command3D6_3.Enabled = True
    End Sub
    Private Sub _Command3D6_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Command3D6_2.Click
        _Command3D6_0.Enabled = False
        _Command3D6_1.Enabled = False
        _Command3D6_2.Enabled = False
        _Command3D6_3.Enabled = False
        If _Command3D6_2.Text <> "" Then
            Call lanceobjet(Trim(_Command3D6_2.Text), "", Trim(Me.Name), Val(Me.Handle.ToInt32), Format(Now, "dd/MM/yyyy"))
        End If
        _Command3D6_0.Enabled = True
        _Command3D6_1.Enabled = True
        _Command3D6_2.Enabled = True
        _Command3D6_3.Enabled = True
    End Sub

End Class
