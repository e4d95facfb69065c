' Polls an INI key for a query to load into the virtual-mode list, lets the user drag-resize the
' sections of a TableLayoutPanel, shows or collapses rows and columns of button panels, routes
' edits in the phone and free fields into the form's modification tracking, and keeps the MDI
' parent's toolbar in step with the window state. The drag-resize works through three TLP_Ante_1
' mouse handlers and resizerow, which share the fields l_ini_pos (last cursor Y) and l_ini_lg
' (handle row under the cursor) plus the control's Tag as a "dragging" flag. MouseMove first
' records which handle row is hovered, MouseDown arms the drag, later MouseMove calls apply the
' movement, and MouseUp or MouseLeave disarm it. The Choix_* routines take one flag per row or
' column and walk the style collections, matching them by their 1-based position.
Imports FISIdocuments.PrescriptionMedic
Imports FISIdocuments.Imprime
Imports iTextSharp
Imports FISIdocuments
Imports FISIcommon
Imports Teleservices
Imports System.Drawing.Printing

Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads a query from the RequetSQL_IN/SQL key of the INI file and, when one is present, clears
    ''' the key so it is consumed once, then reloads the list with it and shows the first record.
    ''' TimerRequetSQ_Tick is wired to the same timer with the same body. Whichever runs first
    ''' empties the key, so the other finds nothing and does nothing.
    ''' </summary>
    Private Sub TimerRequetSQL_Tick(sender As Object, e As EventArgs) Handles TimerRequetSQL.Tick
        dim result as object 
        ' While minimized the key is not read or cleared, so a pending query waits for a tick
        ' after the window is restored.
        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If
        ' A space-filled buffer is required because GetPrivateProfileString writes into the
        ' string. The 250 passed below keeps the write inside its 255 characters.
        Dim sqlpar As String = Space(255)
        Dim SQLres As Integer
        ' The return value is the number of characters copied, so an absent or empty key gives 0.
        SQLres = GetPrivateProfileString("RequetSQL_IN", "SQL", "", sqlpar, 250, Filenameini)

        ' Keeps only the copied characters. With 0 the result is empty and the block below is
        ' skipped.
        sqlpar = Microsoft.VisualBasic.Left(sqlpar, SQLres)
        If Trim(sqlpar) <> "" Then
            ' The key is cleared before the agenda-mode test, so a query that arrives in agenda
            ' mode is discarded, not deferred.
            result = WritePrivateProfileString("RequetSQL_IN", "SQL", "", Filenameini)
            If g_listeag = True Then
                Exit Sub
            End If
            ' Hides the picture and clears the label only when the label holds text, so that state
            ' is reset before the list changes.
            If LABELACOCH.Text <> "" Then
                Picture1.Visible = False
                LABELACOCH.Text = ""
            End If

            LVVM_loadList("", sqlpar)
            nombre.Text = ""
            ' Val keeps the leading numeric part of the status label that LVVM_loadList has just
            ' updated. For example, "42 dossiers" gives 42.
            nombre.Text = Val(SSlabelEtatListe.Text)
            LVVM_Affiche_Fiche("0")
            griseobjet()
        End If


    End Sub

    ''' <summary>
    ''' Runs once: the timer disables itself before loading the icons, so a slow load cannot cause
    ''' the tick to fire again.
    ''' </summary>
    Private Sub Timer_load_ico_Tick(sender As Object, e As EventArgs) Handles Timer_load_ico.Tick
        Me.Timer_load_ico.Enabled = False
        load_liste_icone_new()
    End Sub

    ''' <summary>
    ''' A right click outside agenda mode leaves the current selection mode and reloads the whole
    ''' list. Any other click shows the record of the focused row. Nothing happens during a search
    ''' or while the list's column of TLP0 is collapsed to zero width.
    ''' </summary>
    Private Sub ListViewVirtualMode_MouseUp(sender As Object, e As MouseEventArgs) Handles ListViewVirtualMode.MouseUp
        If g_en_recherche Then
            Exit Sub
        End If
        If TLP0.ColumnStyles(3).Width = 0 Then
            Exit Sub
        End If
        If e.Button = MouseButtons.Right And g_listeag = False Then
            ' pour retour en mode uid_dossier sauf pour les agendas 
            identunique = identgene
            Button1.Tag = identgene  '(pour clic sur aspic lors retour en mode identgene)
            LVVM_loadList("", "")
            g_id = 0
        Else
            If ListViewVirtualMode.FocusedItem Is Nothing Then Exit Sub
            Dim i As String
            ' The integer index is stored as a string because LVVM_Affiche_Fiche is called with a
            ' string here, as with "0" elsewhere.
            i = ListViewVirtualMode.FocusedItem.Index
            LVVM_Affiche_Fiche(i)
        End If
    End Sub

    ''' <summary>
    ''' A left click prefixes "-(-" to the first column of the focused Grid2 row. A right click
    ''' removes one such prefix if the trimmed text starts with it. Prefixes stack: "a" becomes
    ''' "-(-a", then "-(--(-a", and one right click returns "-(-a". Afterwards the sign of
    ''' control_parentheses decides which parenthesis button is painted red.
    ''' </summary>
    Private Sub _Command_P_0_MouseUp(sender As Object, e As MouseEventArgs) Handles _Command_P_0.MouseUp
        ' validation condition avec parenthese (ajout ou suppression de -(- ) )
        Dim result As String = ""
        Dim row As Integer = 0
        If Grid2.Items.Count > 0 AndAlso Grid2.FocusedItem IsNot Nothing Then
            row = Grid2.FocusedItem.Index
        Else
            Exit Sub
        End If
        result = Trim(Grid2.Items(row).SubItems(0).Text)
        If e.Button = MouseButtons.Right Then
            result = Trim(Grid2.Items(row).SubItems(0).Text)
            If Microsoft.VisualBasic.Left(Trim(result), 3) = "-(-" Then
                ' Right of the trimmed text minus 3 characters drops the prefix and any
                ' surrounding spaces. For example, " -(-x " becomes "x".
                Grid2.Items(row).SubItems(0).Text = Microsoft.VisualBasic.Right(Trim(result), Len(Trim(result)) - 3)
            End If
        Else
            Grid2.Items(row).SubItems(0).Text = "-(-" & result
        End If
        ' Positive turns the closing button (_Command_P_1) red, negative turns the opening button
        ' red, and zero restores both to the grid's text colour.
        Select Case control_parentheses()
            Case Is > 0
                _Command_P_0.ForeColor = Grid2.ForeColor
                _Command_P_1.ForeColor = Color.Red
            Case Is < 0
                _Command_P_0.ForeColor = Color.Red
                _Command_P_1.ForeColor = Grid2.ForeColor
            Case Else
                _Command_P_0.ForeColor = Grid2.ForeColor
                _Command_P_1.ForeColor = Grid2.ForeColor
        End Select
    End Sub

    ''' <summary>
    ''' Mirror of _Command_P_0_MouseUp for the closing marker "-)-", working on the fourth sub-item
    ''' (index 3) of the focused row and using the same colour rule afterwards.
    ''' </summary>
    Private Sub _Command_P_1_MouseUp(sender As Object, e As MouseEventArgs) Handles _Command_P_1.MouseUp
        Dim result As String = ""
        Dim row As Integer = 0
        If Grid2.Items.Count > 0 AndAlso Grid2.FocusedItem IsNot Nothing Then
            row = Grid2.FocusedItem.Index
        Else
            Exit Sub
        End If
        result = Trim(Grid2.Items(row).SubItems(3).Text)
        If e.Button = MouseButtons.Right Then
            If Microsoft.VisualBasic.Left(Trim(result), 3) = "-)-" Then
                Grid2.Items(row).SubItems(3).Text = Microsoft.VisualBasic.Right(Trim(result), Len(Trim(result)) - 3)
            End If
        Else
            Grid2.Items(row).SubItems(3).Text = "-)-" & result
        End If
        Select Case control_parentheses()
            Case Is > 0
                _Command_P_0.ForeColor = Grid2.ForeColor
                _Command_P_1.ForeColor = Color.Red
            Case Is < 0
                _Command_P_0.ForeColor = Color.Red
                _Command_P_1.ForeColor = Grid2.ForeColor
            Case Else
                _Command_P_0.ForeColor = Grid2.ForeColor
                _Command_P_1.ForeColor = Grid2.ForeColor
        End Select
    End Sub

    ''' <summary>
    ''' Moves the boundary between the nearest visible percent rows above and below handle row l_row
    ''' by the cursor travel since the last call. Neither row is allowed to fall below a minimum
    ''' percentage. l_row is the 1-based position of a handle row (3, 6, …, 18), so l_row - 2 and
    ''' l_row + 1 are the 0-based indexes of the content rows on either side. Any exception is
    ''' swallowed, leaving the layout as it was.
    ''' </summary>
    Sub resizerow(l_row As Integer, l_ey As Long, l_hmin As Long, l_TableLayoutPanel As TableLayoutPanel)
        Try
            Dim l_ecart As Double, l_somme As Double, l_minautorise As Integer
            Dim l_numlig_avant As Integer = 2, l_numlig_apres As Integer = 1

            ' The delta is measured from l_ini_pos, which is updated at the end, so each MouseMove
            ' applies only the movement since the previous one.
            l_ecart = l_ey - l_ini_pos   ' en pixel
            ' Converts pixels to percent of the panel height. For example, a 10 px move in a 500
            ' px panel gives 2.
            l_ecart = l_ecart * 100 / l_TableLayoutPanel.Height  ' en pourcentage
            ' The minimum, in percent, scales with SSPanelmedtrait's height and listViewCacheSize.
            ' For example, 2*20*10/500 = 0.8, which is rounded to 1 in the Integer.
            l_minautorise = 2 * SSPanelmedtrait.Height * listViewCacheSize / l_TableLayoutPanel.Height  'en pourcentage
            ' A row of height 0 is hidden, so the search steps back 3 rows at a time, one section,
            ' until it finds a visible content row or reaches index 0.
            If l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height = 0 Then  ' aller jusqu'à la ligne visible
                While (l_row - l_numlig_avant) > 0
                    If l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height = 0 Then
                        l_numlig_avant = l_numlig_avant + 3
                    Else
                        Exit While
                    End If
                End While
            End If
            ' Same search downward, 3 rows at a time, stopping at a visible row or at RowCount.
            If l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height = 0 Then  ' aller jusqu'à la ligne visible
                While (l_row + l_numlig_apres) < l_TableLayoutPanel.RowCount
                    If l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height = 0 Then
                        l_numlig_apres = l_numlig_apres + 3
                    Else
                        Exit While
                    End If
                End While
            End If

            ' When both rows stay above the minimum, the delta is moved from one to the other, so
            ' their sum and the other rows' percentages are unchanged.
            If l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height + l_ecart > l_minautorise And l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height - l_ecart > l_minautorise Then

                l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height = l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height + l_ecart
                l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height = l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height - l_ecart
            Else
                ' Otherwise the row that would shrink below the minimum is pinned to it, and the
                ' other takes the rest of their combined height. For example, sums of 30 with a
                ' minimum of 1 give 29 and 1.
                If l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height + l_ecart > l_minautorise Then
                    l_somme = l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height + l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height
                    l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height = l_somme - l_minautorise
                    l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height = l_minautorise
                Else
                    If l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height - l_ecart > l_minautorise Then
                        l_somme = l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height + l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height
                        l_TableLayoutPanel.RowStyles(l_row - l_numlig_avant).Height = l_minautorise
                        l_TableLayoutPanel.RowStyles(l_row + l_numlig_apres).Height = l_somme - l_minautorise
                    End If
                End If
            End If
            ' Records the new position so the next call measures from here.
            l_ini_pos = l_ey
            l_TableLayoutPanel.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A drag starts only when the cursor is already the splitter. The Tag string "True" is the
    ''' flag MouseMove tests, and l_ini_pos anchors the first delta.
    ''' </summary>
    Private Sub TLP_Ante_1_MouseDown(sender As Object, e As MouseEventArgs) Handles TLP_Ante_1.MouseDown
        If TLP_Ante_1.Cursor = Cursors.HSplit Then
            l_ini_pos = e.Y
            TLP_Ante_1.Tag = "True"
        End If
    End Sub

    Private Sub TLP_Ante_1_MouseEnter(sender As Object, e As EventArgs) Handles TLP_Ante_1.MouseEnter
        TLP_Ante_1.BackColor = SystemColors.ActiveCaption
        TLP_Ante_1.Cursor = Cursors.HSplit
    End Sub

    ''' <summary>
    ''' Leaving the panel also ends any drag in progress, so releasing the button outside the panel
    ''' cannot leave Tag at "True".
    ''' </summary>
    Private Sub TLP_Ante_1_MouseLeave(sender As Object, e As EventArgs) Handles TLP_Ante_1.MouseLeave
        If TLP_Ante_1.Cursor <> Cursors.Default Then TLP_Ante_1.Cursor = Cursors.Default
        TLP_Ante_1.BackColor = Color.Transparent
        TLP_Ante_1.Tag = "false"
    End Sub

    ''' <summary>
    ''' While dragging, applies the movement to the handle row recorded in l_ini_lg. Otherwise it
    ''' finds which row lies under the cursor and remembers it if it is a handle row.
    ''' </summary>
    Private Sub TLP_Ante_1_MouseMove(sender As Object, e As MouseEventArgs) Handles TLP_Ante_1.MouseMove

        Try
            If TLP_Ante_1.Tag = "True" Then
                ' Moves of one pixel or less are ignored, which limits how often the layout is
                ' recalculated.
                If Math.Abs(e.Y - l_ini_pos) > 1 Then
                    Select Case l_ini_lg
                        Case 3, 6, 9, 12, 15, 18
                            resizerow(l_ini_lg, e.Y, 10, TLP_Ante_1)

                            ' Sets the cursor back to the splitter after each resize step.
                            TLP_Ante_1.Cursor = Cursors.HSplit
                    End Select
                End If

            Else
                ' Adds up the pixel heights of the rows from the top until the total passes the
                ' cursor's Y, leaving l_rowstyle at the 1-based position of the row under the
                ' cursor. If the cursor is below every row, it ends at the row count.
                Dim l_ey As Integer = e.Y ' en pixel
                Dim l_rowstyle As Integer = 0, l_heigthpixel As Integer = 0, l_rowheigth As Integer
                For Each Rowlist As RowStyle In TLP_Ante_1.RowStyles
                    l_rowstyle += 1
                    l_rowheigth = 0
                    Select Case Rowlist.SizeType
                        ' AutoSize rows (1, 4, …, 19) are section headers: each counts its panel's
                        ' height only while that panel is visible, otherwise 0.
                        Case SizeType.AutoSize
                            Select Case l_rowstyle
                                Case 1
                                    If _PA_0.Visible Then l_rowheigth = _PA_0.Height
                                Case 4
                                    If _PA_1.Visible Then l_rowheigth = _PA_1.Height
                                Case 7
                                    If _PA_2.Visible Then l_rowheigth = _PA_2.Height
                                Case 10
                                    If _PA_3.Visible Then l_rowheigth = _PA_3.Height
                                Case 13
                                    If _PA_4.Visible Then l_rowheigth = _PA_4.Height
                                Case 16
                                    If _PA_5.Visible Then l_rowheigth = _PA_5.Height
                                Case 19
                                    If _PA_6.Visible Then l_rowheigth = _PA_6.Height
                            End Select
                        ' Absolute rows are taken at their fixed height. They include the handle
                        ' rows 3, 6, …, 18 that drag-resize works on.
                        Case SizeType.Absolute
                            l_rowheigth = Rowlist.Height
                        ' Percent rows (2, 5, …, 20) hold the content controls, measured by their
                        ' actual height when visible, since a percentage cannot be summed as
                        ' pixels.
                        Case SizeType.Percent
                            Select Case l_rowstyle
                                Case 2
                                    If antecedent.Visible Then l_rowheigth = antecedent.Height
                                Case 5
                                    If antechi.Visible Then l_rowheigth = antechi.Height
                                Case 8
                                    If anteobste.Visible Then l_rowheigth = anteobste.Height
                                Case 11
                                    If antefa.Visible Then l_rowheigth = antefa.Height
                                Case 14
                                    If antetrans.Visible Then l_rowheigth = antetrans.Height
                                Case 17
                                    If allergies.Visible Then l_rowheigth = allergies.Height
                                Case 20
                                    If ante5.Visible Then l_rowheigth = ante5.Height
                            End Select
                    End Select
                    l_heigthpixel += l_rowheigth
                    If l_heigthpixel > l_ey Then
                        Exit For
                    End If
                Next
                ' Only handle rows update l_ini_lg. Over any other row the last recorded handle is
                ' kept.
                Select Case l_rowstyle
                    Case 3, 6, 9, 12, 15, 18
                        l_ini_lg = l_rowstyle
                        If TLP_Ante_1.Cursor <> Cursors.HSplit Then TLP_Ante_1.Cursor = Cursors.HSplit
                End Select
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TLP_Ante_1_MouseUp(sender As Object, e As MouseEventArgs) Handles TLP_Ante_1.MouseUp
        TLP_Ante_1.Tag = "false"
    End Sub

    ''' <summary>
    ''' Forces the arrow cursor over this panel, whatever cursor its parent has set.
    ''' </summary>
    Private Sub Panel3D4_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel3D4.MouseMove
        Panel3D4.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Shows or hides the sub-panels of TLP0_4 from one flag per row position. The rows are matched
    ''' by counting the RowStyles collection, so only as many positions are handled as there are row
    ''' styles. Row positions 6 and 7 drive TLP0_4_5 and TLP0_4_6. The parent is hidden while the
    ''' children change and shown again only after form loading is finished.
    ''' </summary>
    Sub Choix_row_TLP0_4(r0 As Boolean, r1 As Boolean, r2 As Boolean, r3 As Boolean, r4 As Boolean, r5 As Boolean, r6 As Boolean)
        TLP0_4.Visible = False
        '' aujourdhui, demain, spécialiste
        Dim l_i As Integer
        For Each Rowlist As RowStyle In TLP0_4.RowStyles
            l_i = l_i + 1
            Select Case l_i
                Case 1
                    If r0 Then
                        TLP0_4_1.Visible = True
                    Else
                        TLP0_4_1.Visible = False
                    End If
                Case 2
                    If r1 Then
                        TLP0_4_2.Visible = True
                    Else
                        TLP0_4_2.Visible = False
                    End If
                Case 3
                    If r2 Then
                        TLP0_4_3.Visible = True
                    Else
                        TLP0_4_3.Visible = False
                    End If
                Case 4
                    If r3 Then
                        TLP0_4_4.Visible = True
                    Else
                        TLP0_4_4.Visible = False
                    End If
                Case 5
                Case 6
                    If r5 Then
                        TLP0_4_5.Visible = True
                    Else
                        TLP0_4_5.Visible = False
                    End If
                Case 7
                    If r6 Then
                        TLP0_4_6.Visible = True
                    Else
                        TLP0_4_6.Visible = False
                    End If

            End Select
        Next
        If Not inloadform2 Then TLP0_4.Visible = True
    End Sub

    ''' <summary>
    ''' Sets each of the six columns of TLP0_4_3 either to its fixed width or to 0, which collapses
    ''' it. Column 2 also toggles the situation control, so it is hidden, not just squeezed, when
    ''' its column is closed.
    ''' </summary>
    Sub Choix_row_TLP0_4_3(r0 As Boolean, r1 As Boolean, r2 As Boolean, r3 As Boolean, r4 As Boolean, r5 As Boolean)

        ' règlement
        ' -------------
        Dim l_i As Integer
        For Each Rowlist As ColumnStyle In TLP0_4_3.ColumnStyles
            l_i = l_i + 1
            Select Case l_i
                Case 1
                    If r0 Then
                        Rowlist.Width = 30
                    Else
                        Rowlist.Width = 0
                    End If
                Case 2
                    If r1 Then
                        Rowlist.Width = 32
                        situation.Visible = True
                    Else
                        Rowlist.Width = 0
                        situation.Visible = False
                    End If

                Case 3
                    If r2 Then
                        Rowlist.Width = 68
                    Else
                        Rowlist.Width = 0
                    End If

                Case 4
                    If r3 Then
                        Rowlist.Width = 30
                    Else
                        Rowlist.Width = 0
                    End If

                Case 5
                    If r4 Then
                        Rowlist.Width = 30
                    Else
                        Rowlist.Width = 0
                    End If

                Case 6
                    If r5 Then
                        Rowlist.Width = 30
                    Else
                        Rowlist.Width = 0
                    End If


            End Select
        Next
    End Sub

    ''' <summary>
    ''' Each flag set to 1 opens its column to width 25 and shows the matching button, and 0 closes
    ''' the column and hides the button. Any other value leaves that column and button as they were.
    ''' </summary>
    Sub Choix_row_TLP0_4_6(c0 As Integer, c1 As Integer, c2 As Integer, c3 As Integer, c4 As Integer)
        'Imprimée ( exporter_liste, imprimerliste, fusion&export, requete_small,requete_full)
        ' -------------------------------------------------------------
        Dim l_i As Integer
        For Each Rowlist As ColumnStyle In TLP0_4_6.ColumnStyles
            l_i = l_i + 1
            Select Case l_i
                Case 1
                    Select Case c0
                        Case 0
                            Rowlist.Width = 0
                            Bt_exporterliste.Visible = False
                        Case 1
                            Rowlist.Width = 25
                            Bt_exporterliste.Visible = True
                    End Select
                Case 2
                    Select Case c1
                        Case 0
                            Rowlist.Width = 0
                            Bt_imprimerliste.Visible = False
                        Case 1
                            Rowlist.Width = 25
                            Bt_imprimerliste.Visible = True
                    End Select
                Case 3
                    Select Case c2
                        Case 0
                            Rowlist.Width = 0
                            Bt_exporterdossier.Visible = False
                        Case 1
                            Rowlist.Width = 25
                            Bt_exporterdossier.Visible = True
                    End Select
                Case 4
                    Select Case c3
                        Case 0
                            Rowlist.Width = 0
                            Bt_requetesmall.Visible = False
                        Case 1
                            Rowlist.Width = 25
                            Bt_requetesmall.Visible = True
                    End Select
                Case 5
                    Select Case c4
                        Case 0
                            Rowlist.Width = 0
                            bt_requete.Visible = False
                        Case 1
                            Rowlist.Width = 25
                            bt_requete.Visible = True
                    End Select
            End Select
        Next
    End Sub

    ''' <summary>
    ''' For the first column, 0 does not close it: it narrows it by 5 on every call, for example 25
    ''' to 20 to 15 over two calls. For columns 2 to 4, 0 leaves the width unchanged, and for every
    ''' column 1 sets the width to 25.
    ''' </summary>
    Sub Choix_col_TLP0_4_2(c0 As Integer, c1 As Integer, c2 As Integer, c3 As Integer)
        '' actes, prescription, justificatif, imprimée

        ' 'actes 
        Dim l_i As Integer
        For Each Rowlist As ColumnStyle In TLP0_4_2.ColumnStyles
            l_i = l_i + 1
            Select Case l_i
                Case 1
                    Select Case c0
                        Case 0
                            Rowlist.Width = Rowlist.Width - 5
                        Case 1
                            Rowlist.Width = 25
                    End Select
                Case 2
                    Select Case c1
                        Case 0
                        Case 1
                            Rowlist.Width = 25
                    End Select
                Case 3
                    Select Case c2
                        Case 0
                        Case 1
                            Rowlist.Width = 25
                    End Select
                Case 4
                    Select Case c3
                        Case 0
                        Case 1
                            Rowlist.Width = 25
                    End Select

            End Select
        Next

    End Sub

    Private Sub TLP0_4_SizeChanged(sender As Object, e As EventArgs) Handles TLP0_4.SizeChanged

    End Sub

    Private Sub DnaissTP_Resize(sender As Object, e As EventArgs) Handles DnaissTP.Resize

    End Sub

    ''' <summary>
    ''' Splits the width between the first two columns, 3/5 and 2/5 minus 20, and hides columns 2 to
    ''' 4 by giving them width 0. For example, a width of 500 gives 300 and 180. The list must have
    ''' at least five columns.
    ''' </summary>
    Private Sub ListView1_Resize(sender As Object, e As EventArgs) Handles ListView1.Resize
        ListView1.Columns(0).Width = ListView1.Width * 3 / 5
        ListView1.Columns(1).Width = ListView1.Width * 2 / 5 - 20
        ListView1.Columns(2).Width = 0
        ListView1.Columns(3).Width = 0
        ListView1.Columns(4).Width = 0
    End Sub

    '--------------------------
    '--------Frame  2 - 2 -------
    '--------------------------

    Private Sub _Text_phone_0_TextChanged(sender As Object, e As EventArgs) Handles _Text_phone_0.TextChanged
        ' Every phone and free field reports edits to change() on TextChanged and calls
        ' Check_Mode_Modif() on Enter, before the user types.
        change()
    End Sub
    Private Sub _Text_phone_1_TextChanged(sender As Object, e As EventArgs) Handles _Text_phone_1.TextChanged
        change()
    End Sub

    Private Sub _Text_phone_2_TextChanged(sender As Object, e As EventArgs) Handles _Text_phone_2.TextChanged
        change()
    End Sub

    Private Sub _Text_phone_3_TextChanged(sender As Object, e As EventArgs) Handles _Text_phone_3.TextChanged
        change()
    End Sub

    Private Sub _Text_phone_4_TextChanged(sender As Object, e As EventArgs) Handles _Text_phone_4.TextChanged
        change()
    End Sub

    Private Sub _Text_phone_5_TextChanged(sender As Object, e As EventArgs) Handles _Text_phone_5.TextChanged
        change()
    End Sub

    Private Sub _Text_phone_6_TextChanged(sender As Object, e As EventArgs) Handles _Text_phone_6.TextChanged
        change()
    End Sub

    Private Sub _Text_phone_7_TextChanged(sender As Object, e As EventArgs) Handles _Text_phone_7.TextChanged
        change()
    End Sub

    Private Sub _Text_phone_0_Enter(sender As Object, e As EventArgs) Handles _Text_phone_0.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_phone_1_Enter(sender As Object, e As EventArgs) Handles _Text_phone_1.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_phone_2_Enter(sender As Object, e As EventArgs) Handles _Text_phone_2.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_phone_3_Enter(sender As Object, e As EventArgs) Handles _Text_phone_3.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_phone_4_Enter(sender As Object, e As EventArgs) Handles _Text_phone_4.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_phone_5_Enter(sender As Object, e As EventArgs) Handles _Text_phone_5.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_phone_6_Enter(sender As Object, e As EventArgs) Handles _Text_phone_6.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_phone_7_Enter(sender As Object, e As EventArgs) Handles _Text_phone_7.Enter
        Check_Mode_Modif()
    End Sub


    ''' <summary>
    ''' On leaving, only a non-empty numeric entry is rewritten by StringUtil.formatel. Other text
    ''' is left as typed. If the formatted text differs, the assignment raises TextChanged again, so
    ''' change() also runs.
    ''' </summary>
    Private Sub _Text_phone_0_Leave(sender As Object, e As EventArgs) Handles _Text_phone_0.Leave
        If _Text_phone_0.Text = "" Or Not IsNumeric(_Text_phone_0.Text) Then Exit Sub
        _Text_phone_0.Text = StringUtil.formatel(_Text_phone_0.Text)

    End Sub

    Private Sub _Text_phone_1_Leave(sender As Object, e As EventArgs) Handles _Text_phone_1.Leave
        If _Text_phone_1.Text = "" Or Not IsNumeric(_Text_phone_1.Text) Then Exit Sub
        _Text_phone_1.Text = StringUtil.formatel(_Text_phone_1.Text)
    End Sub

    Private Sub _Text_phone_2_Leave(sender As Object, e As EventArgs) Handles _Text_phone_2.Leave
        If _Text_phone_2.Text = "" Or Not IsNumeric(_Text_phone_2.Text) Then Exit Sub
        _Text_phone_2.Text = StringUtil.formatel(_Text_phone_2.Text)
    End Sub

    Private Sub _Text_phone_3_Leave(sender As Object, e As EventArgs) Handles _Text_phone_3.Leave
        If _Text_phone_3.Text = "" Or Not IsNumeric(_Text_phone_3.Text) Then Exit Sub
        _Text_phone_3.Text = StringUtil.formatel(_Text_phone_3.Text)
    End Sub

    Private Sub _Text_phone_4_Leave(sender As Object, e As EventArgs) Handles _Text_phone_4.Leave
        If _Text_phone_4.Text = "" Or Not IsNumeric(_Text_phone_4.Text) Then Exit Sub
        _Text_phone_4.Text = StringUtil.formatel(_Text_phone_4.Text)
    End Sub

    Private Sub _Text_phone_5_Leave(sender As Object, e As EventArgs) Handles _Text_phone_5.Leave
        If _Text_phone_5.Text = "" Or Not IsNumeric(_Text_phone_5.Text) Then Exit Sub
        _Text_phone_5.Text = StringUtil.formatel(_Text_phone_5.Text)
    End Sub

    Private Sub _Text_phone_6_Leave(sender As Object, e As EventArgs) Handles _Text_phone_6.Leave
        If _Text_phone_6.Text = "" Or Not IsNumeric(_Text_phone_6.Text) Then Exit Sub
        _Text_phone_6.Text = StringUtil.formatel(_Text_phone_6.Text)
    End Sub

    Private Sub _Text_phone_7_Leave(sender As Object, e As EventArgs) Handles _Text_phone_7.Leave
        If _Text_phone_7.Text = "" Or Not IsNumeric(_Text_phone_7.Text) Then Exit Sub
        _Text_phone_7.Text = StringUtil.formatel(_Text_phone_7.Text)
    End Sub

    '--------------------------
    '--------Frame  2 - 3 -------
    '--------------------------

    Private Sub _Text_free_0_Enter(sender As Object, e As EventArgs) Handles _Text_free_0.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_free_1_Enter(sender As Object, e As EventArgs) Handles _Text_free_1.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_free_2_Enter(sender As Object, e As EventArgs) Handles _Text_free_2.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_free_3_Enter(sender As Object, e As EventArgs) Handles _Text_free_3.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _Text_free_0_TextChanged(sender As Object, e As EventArgs) Handles _Text_free_0.TextChanged
        change()
    End Sub

    Private Sub _Text_free_1_TextChanged(sender As Object, e As EventArgs) Handles _Text_free_1.TextChanged
        change()
    End Sub

    Private Sub _Text_free_2_TextChanged(sender As Object, e As EventArgs) Handles _Text_free_2.TextChanged
        change()
    End Sub


    Private Sub _Text_free_3_TextChanged(sender As Object, e As EventArgs) Handles _Text_free_3.TextChanged
        change()
    End Sub

    Private Sub _combo_free_0_Enter(sender As Object, e As EventArgs) Handles _combo_free_0.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _combo_free_1_Enter(sender As Object, e As EventArgs) Handles _combo_free_1.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _combo_free_2_Enter(sender As Object, e As EventArgs) Handles _combo_free_2.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _combo_free_3_Enter(sender As Object, e As EventArgs) Handles _combo_free_3.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub _combo_free_0_TextChanged(sender As Object, e As EventArgs) Handles _combo_free_0.TextChanged
        change()
    End Sub

    Private Sub _combo_free_1_TextChanged(sender As Object, e As EventArgs) Handles _combo_free_1.TextChanged
        change()
    End Sub

    Private Sub _combo_free_2_TextChanged(sender As Object, e As EventArgs) Handles _combo_free_2.TextChanged
        change()
    End Sub

    Private Sub _combo_free_3_TextChanged(sender As Object, e As EventArgs) Handles _combo_free_3.TextChanged
        change()
    End Sub

    ''' <summary>
    ''' Same body as TimerRequetSQL_Tick and wired to the same Tick event. The INI key is cleared by
    ''' whichever handler runs first, so only one reload happens per query.
    ''' </summary>
    Private Sub TimerRequetSQ_Tick(sender As Object, e As EventArgs) Handles TimerRequetSQL.Tick
        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If
        Dim sqlpar As String = Space(255)
        Dim SQLres As Long
        SQLres = GetPrivateProfileString("RequetSQL_IN", "SQL", "", sqlpar, 250, Filenameini)
        sqlpar = Microsoft.VisualBasic.Left(sqlpar, SQLres)
        If Trim(sqlpar) <> "" Then
            SQLres = WritePrivateProfileString("RequetSQL_IN", "SQL", "", Filenameini)
            If g_listeag = True Then
                Exit Sub
            End If
            If LABELACOCH.Text <> "" Then
                Picture1.Visible = False
                LABELACOCH.Text = ""
            End If

            LVVM_loadList("", sqlpar)
            nombre.Text = ""
            nombre.Text = Val(SSlabelEtatListe.Text)
            LVVM_Affiche_Fiche("0")
            griseobjet()
        End If

    End Sub

    ''' <summary>
    ''' Skips everything when the MDI parent's Tag is "EXIT". Only when varnouveau is 0 does it
    ''' apply the object settings and fill the list: agenda mode takes the agenda list settings, and
    ''' dossier mode loads either the whole list in archive mode or the list starting at vnomini,
    ''' unless a search text is already entered. The tab reset and vtld assignment run in every
    ''' other case.
    ''' </summary>
    Private Sub Form2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If CStr(MDIForm1.mdiform_instance.Tag) = "EXIT" Then Exit Sub
        If varnouveau = 0 Then
            l_controlobjet()
            If g_listeag = True Then
                'mode agenda
                'recupere les reglages particulier de la listeview
                ListViewVirtualMode_mode_agenda()
                ' With the INI setting dossier/listeagrdv equal to 1 and an empty agenda list, the
                ' _ssCommand4_1 click handler runs as if the user had clicked it.
                If GetPrivateProfileInt("dossier", "listeagrdv", 0, Filenameini) = 1 And ListViewVirtualMode.Items.Count = 0 Then _ssCommand4_1.PerformClick()
            Else
                'mode dossier
                If recherche.Text = "" Then
                    If varchive Then
                        LVVM_loadList("", "")
                    Else
                        LVVM_loadList(vnomini, "")
                    End If
                End If
            End If
        End If
        SSTab1.SelectedIndex = 0 'Modif 29 05 08   pour correction tab prescri aprés modif sous agenda ( 0 imprimé, 1 constante, 3 autre)
        vtld = text2
    End Sub

    ''' <summary>
    ''' Ignores resizes during form load, while enresize is set, or while the form is hidden. In
    ''' forced-normal mode (g_form_max) a maximize is undone at once, and the WindowState change
    ''' raises this event again, which then exits through the same branch.
    ''' </summary>
    Private Sub Form2_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If inloadform2 Then Exit Sub
        If g_form_max Then
            If Me.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Normal
            End If
            Exit Sub
        Else
            If enresize = True Or Me.Visible = False Then
                ' à ne pas lancer la proc du sizechange (resize gere à la fin par form_load avec la variable "enresize")
                Exit Sub
            End If

            Select Case Me.WindowState
                Case FormWindowState.Minimized
                    ' When minimized with a card reader configured, the vitale toolbar button and
                    ' two file menu items are disabled before returning, so the layout code below
                    ' does not run.
                    If g_lecteur_vital Then
                        TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale", False)
                        MDIForm1._menufichier_7.Enabled = False
                        MDIForm1._menufichier_9.Enabled = False
                    End If
                    Exit Sub
                Case FormWindowState.Maximized
                    MDIForm1.Timer_ResizeWallpaper.Enabled = True
                Case FormWindowState.Normal
                    MDIForm1.Timer_ResizeWallpaper.Enabled = True

            End Select

            ' _ssCommand4_1 being visible decides the toolbar state: the vitale actions are
            ' disabled while it shows. Otherwise they are enabled except in archive mode, and the
            ' comma-separated list of toolbar buttons is enabled as a group.
            If _ssCommand4_1.Visible = True Then
                If g_lecteur_vital Then
                    TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale", False)
                    MDIForm1._menufichier_7.Enabled = False
                    MDIForm1._menufichier_9.Enabled = False
                End If
            Else
                If g_lecteur_vital And Not varchive Then
                    TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale", True)
                    MDIForm1._menufichier_7.Enabled = True
                    MDIForm1._menufichier_9.Enabled = True
                End If
                TSB_Button_enabled(MDIForm1.ToolStrip1, "cocher,decocher,fichec,listecocher,recherche,consult,bio,ordo,certif,courrier,cro,corres,compta,bio,recherche", True)
            End If

            ' Keeps label7 and the square Command3D3 two pixels taller than the search box, so
            ' they follow font-driven height changes of recherche.
            label7.Height = recherche.Height + 2
            Command3D3.Height = recherche.Height + 2
            Command3D3.Width = recherche.Height + 2
            ' label7 takes the width of BTnouveau, minus _ssCommand4_0's width only while that
            ' button is visible.
            If _ssCommand4_0.Visible Then
                label7.Width = BTnouveau.Width - _ssCommand4_0.Width
            Else
                label7.Width = BTnouveau.Width
            End If

            ' When g_police_resize is set, Button1 and Button2 follow the height of the nom field.
            If g_police_resize Then
                Button1.Height = nom.Height
                Button2.Height = nom.Height
            End If

        End If
    End Sub

End Class
