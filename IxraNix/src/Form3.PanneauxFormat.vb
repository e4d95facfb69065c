' Sets up Form3's Ante area and its consultation editing commands. At load, loadpa either gives
' the Ante display to the AnteStruct1 control, or configures the seven sections of the TLP_Ante
' table from INI settings and then calls loadante. TLP_Ante is laid out in groups of three rows
' per section: a panel row, a percent-sized text row, and a row between sections. The mouse
' handlers share l_ini_pos, l_ini_lg and the table's Tag to find the between-section row under the
' pointer, start a drag on press, and let resizerow move percent height between neighbouring
' visible text rows. loadphysio copies physiological fields from Form2, and the remaining handlers
' send formatting, clipboard and object-list commands to formatRTF, the clipboard and OBJET.
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Data.SqlTypes
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.Json
Imports System.Windows

Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks one of two Ante layouts from the INI file and, in table mode, shows or hides each of
    ''' the seven sections and sets its text-row height before loadante fills them.
    ''' </summary>
    Private Sub loadpa()
        Dim res As Integer
        Dim rep_place As String

        ' Any non-zero AnteStruct value selects the AnteStruct1 control and leaves TLP_Ante
        ' hidden, so none of the per-section INI keys below are read in that mode.
        res = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini) ' nous permet de savoir si l utilisation de TreeView pour L antécédant existe.
        If res <> 0 Then
            TLP_Ante.Visible = False
            ' The control gets text0's font size and colours, plus the database, INI path, screen
            ' name and patient id it needs to load by itself.
            With AnteStruct1
                .FMFontsize = text0.Font.SizeInPoints
                .TreeView1.BackColor = text0.BackColor
                .TreeView1.ForeColor = text0.ForeColor
                .FMFontBold = vstyletext
                .FMBase = mydb
                .FMFileNameIni = Filenameini
                .FMecran = "consultation"
                .FMIdPatient = identgene
                .Visible = True
            End With
        Else
            Control_Taille_ante(Me)
            ' appnameini is not declared here, so the value "consultation" stays set after this
            ' method; every key below is read from that INI section.
            appnameini = "consultation"
            ' GetPrivateProfileString returns the number of characters it copied, so
            ' Strings.Left(rep_place, res) cuts off the padding. The buffer is refilled with
            ' spaces before each read so a shorter value carries no leftovers from the previous
            ' key.
            rep_place = Space(255)
            res = GetPrivateProfileString(appnameini, "cav0", "1", rep_place, 250, Filenameini)
            ' A cav value of "0" hides the section and sets its three rows to height 0. resizerow
            ' and sizeante later treat a zero-height row as hidden and skip it.
            If Strings.Left(rep_place, res) = "0" Then
                _textante_0.Visible = False
                Panel1.Visible = False
                TLP_Ante.RowStyles(0).Height = 0
                TLP_Ante.RowStyles(1).Height = 0
                TLP_Ante.RowStyles(2).Height = 0
            Else
                rep_place = Space(255)
                res = GetPrivateProfileString(appnameini, "ah0", "14,5", rep_place, 250, Filenameini)
                ' The string is converted implicitly to the row's Single height using the current
                ' culture. Under a comma-decimal culture the default "14,5" becomes 14.5 percent.
                TLP_Ante.RowStyles(1).Height = Strings.Left(rep_place, res)
            End If
            rep_place = Space(255)
            res = GetPrivateProfileString(appnameini, "cav1", "1", rep_place, 250, Filenameini)
            If Strings.Left(rep_place, res) = "0" Then
                _textante_1.Visible = False
                Panel2.Visible = False
                TLP_Ante.RowStyles(3).Height = 0
                TLP_Ante.RowStyles(4).Height = 0
                TLP_Ante.RowStyles(5).Height = 0
            Else
                rep_place = Space(255)
                res = GetPrivateProfileString(appnameini, "ah1", "14,5", rep_place, 250, Filenameini)
                TLP_Ante.RowStyles(4).Height = Strings.Left(rep_place, res)
            End If
            rep_place = Space(255)
            res = GetPrivateProfileString(appnameini, "cav2", "1", rep_place, 250, Filenameini)
            If Strings.Left(rep_place, res) = "0" Then
                _textante_2.Visible = False
                Panel3.Visible = False
                TLP_Ante.RowStyles(6).Height = 0
                TLP_Ante.RowStyles(7).Height = 0
                TLP_Ante.RowStyles(8).Height = 0
            Else
                rep_place = Space(255)
                res = GetPrivateProfileString(appnameini, "ah2", "14,5", rep_place, 250, Filenameini)
                TLP_Ante.RowStyles(7).Height = Strings.Left(rep_place, res)
            End If
            rep_place = Space(255)
            res = GetPrivateProfileString(appnameini, "cav3", "1", rep_place, 250, Filenameini)
            If Strings.Left(rep_place, res) = "0" Then
                _textante_3.Visible = False
                Panel4.Visible = False
                TLP_Ante.RowStyles(9).Height = 0
                TLP_Ante.RowStyles(10).Height = 0
                TLP_Ante.RowStyles(11).Height = 0
            Else
                rep_place = Space(255)
                res = GetPrivateProfileString(appnameini, "ah3", "14,5", rep_place, 250, Filenameini)
                TLP_Ante.RowStyles(10).Height = Strings.Left(rep_place, res)
            End If
            rep_place = Space(255)
            res = GetPrivateProfileString(appnameini, "cav4", "1", rep_place, 250, Filenameini)
            If Strings.Left(rep_place, res) = "0" Then
                _textante_4.Visible = False
                Panel5.Visible = False
                TLP_Ante.RowStyles(12).Height = 0
                TLP_Ante.RowStyles(13).Height = 0
                TLP_Ante.RowStyles(14).Height = 0
            Else
                rep_place = Space(255)
                res = GetPrivateProfileString(appnameini, "ah4", "14,5", rep_place, 250, Filenameini)
                TLP_Ante.RowStyles(13).Height = Strings.Left(rep_place, res)
            End If
            rep_place = Space(255)
            res = GetPrivateProfileString(appnameini, "cav5", "1", rep_place, 250, Filenameini)
            If Strings.Left(rep_place, res) = "0" Then
                _textante_5.Visible = False
                Panel6.Visible = False
                TLP_Ante.RowStyles(15).Height = 0
                TLP_Ante.RowStyles(16).Height = 0
                TLP_Ante.RowStyles(17).Height = 0
            Else
                rep_place = Space(255)
                res = GetPrivateProfileString(appnameini, "ah5", "14,5", rep_place, 250, Filenameini)
                TLP_Ante.RowStyles(16).Height = Strings.Left(rep_place, res)
            End If
            rep_place = Space(255)
            ' The seventh section has only two rows (18 and 19), with no row after it, so only
            ' those two are zeroed when it is hidden.
            res = GetPrivateProfileString(appnameini, "cav6", "1", rep_place, 250, Filenameini)
            If Strings.Left(rep_place, res) = "0" Then
                _textante_6.Visible = False
                Panel7.Visible = False
                TLP_Ante.RowStyles(18).Height = 0
                TLP_Ante.RowStyles(19).Height = 0
            Else
                rep_place = Space(255)
                res = GetPrivateProfileString(appnameini, "ah6", "14,5", rep_place, 250, Filenameini)
                TLP_Ante.RowStyles(19).Height = Strings.Left(rep_place, res)
            End If
            ' Runs only after every row height is set, so loadante sees the final visibility of
            ' each section.
            loadante()
        End If
    End Sub
    ''' <summary>
    ''' Copies the physiological text fields from Form2 into the same-named fields here. When
    ''' l_objsai is True, the allaitement panel, the check boxes, Text13 and the hepatic combo are
    ''' left untouched.
    ''' </summary>
    Public Sub loadphysio(Optional ByRef l_objsai As Boolean = False)
        Dim l_benreg As Boolean
        Dim l_saveph As Boolean
        ' The save button's enabled state and l_savephysio are captured first and restored at the
        ' end, so the copy leaves them as they were before the call. Btannuler is restored to the
        ' save button's state, not to its own.
        l_benreg = BTenregistrer.Enabled
        l_saveph = l_savephysio
        _textinf1_0.Text = Form2._textinf1_0.Text
        _textinf1_1.Text = Form2._textinf1_1.Text
        _textinf1_2.Text = Form2._textinf1_2.Text
        _textinf1_3.Text = Form2._textinf1_3.Text
        _textinf1_4.Text = Form2._textinf1_4.Text
        _textinf1_5.Text = Form2._textinf1_5.Text
        _textinf1_7.Text = Form2._textinf1_7.Text
        _textinf2_0.Text = Form2._textinf2_0.Text
        _textinf2_1.Text = Form2._textinf2_1.Text
        _textinf2_2.Text = Form2._textinf2_2.Text
        _textinf2_3.Text = Form2._textinf2_3.Text
        _textinf2_4.Text = Form2._textinf2_4.Text
        _textinf2_5.Text = Form2._textinf2_5.Text
        _textinf2_7.Text = Form2._textinf2_7.Text
        _textinf2_8.Text = Form2._textinf2_8.Text
        ' Reads the patient row for identgene and passes a non-null compAuteurPhysio to Form2. Any
        ' failure, such as no matching row or a database error, is swallowed, and the method goes
        ' on with the remaining copies.
        Try
            Dim rs As DAO.Recordset
            rs = mydb.OpenRecordset("select * from patient where identifiant = " & CInt(identgene), DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not IsDBNull(rs.Fields("compAuteurPhysio").Value) Then Form2.loadCompAuteurPhysio(rs.Fields("compAuteurPhysio").Value)
            rs.Close()
        Catch ex As Exception
        End Try
        If Not l_objsai Then
            LISTPATIENT.panel_Ameno(Me.Name, Form2.SSCheckAllait.Enabled)
            _textinf2_6.Text = Form2._textinf2_6.Text
            SSCheckAllait.Checked = Form2.SSCheckAllait.Checked
            SSCheck1.Checked = Form2.SSCheck1.Checked
            SSCheck2.Checked = Form2.SSCheck2.Checked
            Text13.Text = Form2.Text13.Text
            ' The combo is copied only when Form2 has a selection (index 0 or above). Otherwise
            ' this form keeps its current selection.
            If Form2.ComboHepatique.SelectedIndex >= 0 Then ComboHepatique.SelectedIndex = Form2.ComboHepatique.SelectedIndex
        End If
        BTenregistrer.Enabled = l_benreg
        Btannuler.Enabled = l_benreg
        l_savephysio = l_saveph
    End Sub
    ''' <summary>
    ''' Rescales the visible percent rows of TLP_Ante so they add up to 100, spreading any shortfall
    ''' or excess evenly across them.
    ''' </summary>
    Private Sub sizeante()
        Dim l_nblignectrl As Integer
        Dim l_hmaxctrl As Integer
        Dim l_htotalctrl As Integer
        Dim l_htotalantectrl As Integer
        Dim l_hmax As Integer
        Dim l_hsup As Integer
        Dim l_ctrlrow As System.Windows.Forms.RowStyle

        ' Returns at once while the table has no real height, so nothing is rescaled against a
        ' collapsed layout.
        If TLP_Ante.Height <= 1 Then Exit Sub
        ' Only percent rows with a positive height are summed and counted; rows of hidden
        ' sections, which are zero, stay out of both the total and the share.
        For Each l_ctrlrow In TLP_Ante.RowStyles
            If l_ctrlrow.SizeType = SizeType.Percent And l_ctrlrow.Height > 0 Then
                l_hmaxctrl += l_ctrlrow.Height
                l_nblignectrl += 1
            End If
        Next
        If _Pante_0.Visible = True Then l_htotalantectrl += _Pante_0.Height + 4
        If _Pante_1.Visible = True Then l_htotalantectrl += _Pante_1.Height + 4
        If _Pante_2.Visible = True Then l_htotalantectrl += _Pante_2.Height + 4
        If _Pante_3.Visible = True Then l_htotalantectrl += _Pante_3.Height + 4
        If _Pante_4.Visible = True Then l_htotalantectrl += _Pante_4.Height + 4
        If _Pante_5.Visible = True Then l_htotalantectrl += _Pante_5.Height + 4
        If _Pante_6.Visible = True Then l_htotalantectrl += _Pante_6.Height
        l_hmax = TLP_Ante.Height - l_htotalantectrl
        l_hsup = Panel3D4.Height * 2
        ' Example: visible rows of 20, 30 and 30 sum to 80. The 20-point shortfall gives each row
        ' 20/3, about 6.67, bringing the total to 100.
        If l_hmaxctrl < 100 Then
            l_htotalctrl = 100 - l_hmaxctrl
            For Each l_ctrlrow In TLP_Ante.RowStyles
                If l_ctrlrow.SizeType = SizeType.Percent And l_ctrlrow.Height <> 0 Then
                    l_ctrlrow.Height += (l_htotalctrl / l_nblignectrl)
                End If
            Next
        ElseIf l_hmaxctrl > 100 Then
            ' Example: rows of 40, 40 and 40 sum to 120, so each row loses 20/3, about 6.67, as
            ' long as it stays above l_hsup.
            l_htotalctrl = l_hmaxctrl - 100
            For Each l_ctrlrow In TLP_Ante.RowStyles
                If l_ctrlrow.SizeType = SizeType.Percent And l_ctrlrow.Height <> 0 Then
                    ' l_hsup is twice Panel3D4's height and acts as the floor a row may not be
                    ' reduced to or below.
                    If l_ctrlrow.Height - (l_htotalctrl / l_nblignectrl) > l_hsup Then
                        l_ctrlrow.Height -= (l_htotalctrl / l_nblignectrl)
                    Else
                        ' A row that would fall to the floor is set to l_hsup instead.
                        ' l_htotalctrl is enlarged so that rows later in the loop take a bigger
                        ' share of the reduction.
                        l_htotalctrl += ((l_htotalctrl / l_nblignectrl) + l_nblignectrl) + (l_hsup - l_ctrlrow.Height)
                        l_ctrlrow.Height = l_hsup
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' A press starts a drag only when the cursor shows the split shape. The Tag string "True"
    ''' marks the drag and l_ini_pos records where it started.
    ''' </summary>
    Private Sub TLP_Ante_MouseDown(sender As Object, e As MouseEventArgs) Handles TLP_Ante.MouseDown
        If TLP_Ante.Cursor = Cursors.HSplit Then
            l_ini_pos = e.Y
            TLP_Ante.Tag = "True"
        End If
    End Sub

    ''' <summary>
    ''' The highlight colour and split cursor show that the table's between-section rows can be
    ''' dragged.
    ''' </summary>
    Private Sub TLP_Ante_MouseEnter(sender As Object, e As EventArgs) Handles TLP_Ante.MouseEnter
        TLP_Ante.BackColor = SystemColors.ActiveCaption
        TLP_Ante.Cursor = Cursors.HSplit
    End Sub

    ''' <summary>
    ''' Leaving the table ends any drag in progress by resetting the Tag to "false", in the same way
    ''' as releasing the button.
    ''' </summary>
    Private Sub TLP_Ante_MouseLeave(sender As Object, e As EventArgs) Handles TLP_Ante.MouseLeave
        If TLP_Ante.Cursor <> Cursors.Default Then TLP_Ante.Cursor = Cursors.Default
        TLP_Ante.BackColor = Color.Transparent
        TLP_Ante.Tag = "false"
    End Sub

    ''' <summary>
    ''' Does two jobs: while a drag is active it resizes rows, and otherwise it works out which row
    ''' is under the pointer. Exceptions are swallowed so a layout error cannot break mouse
    ''' handling.
    ''' </summary>
    Private Sub TLP_Ante_MouseMove(sender As Object, e As MouseEventArgs) Handles TLP_Ante.MouseMove
        Dim I As Integer
        Dim l_posp As Integer
        Dim l_sizerow As Integer
        Dim l_torow As Integer

        Try
            TLP_Ante.Cursor = Cursors.HSplit
            If TLP_Ante.Tag = "True" Then
                ' Moves of one pixel or less are ignored so the rows are not recomputed on jitter.
                ' Only the between-section rows 3, 6, …, 18 (counted from 1) can be dragged.
                If Math.Abs(e.Y - l_ini_pos) > 1 Then
                    Select Case l_ini_lg
                        Case 3, 6, 9, 12, 15, 18
                            resizerow(l_ini_lg, e.Y, 5, TLP_Ante)
                            TLP_Ante.Cursor = Cursors.HSplit
                    End Select
                End If

            Else
                l_posp = e.Y
                l_torow = 0
                I = 0
                ' Example: Panel1 is 20 px, _textante_0 is 80 px and the next row is an absolute 5
                ' px. At Y = 102 the running totals are 20, 100, then 105, so the loop stops with
                ' I = 3.
                For Each l_ctrlrow As System.Windows.Forms.RowStyle In TLP_Ante.RowStyles
                    I += 1
                    l_sizerow = 0
                    ' Auto-size rows are measured by their panel and percent rows by their text
                    ' box; a hidden control counts as 0. Absolute rows use their style height
                    ' directly.
                    Select Case l_ctrlrow.SizeType
                        Case SizeType.AutoSize
                            Select Case I
                                Case 1
                                    If Panel1.Visible Then l_sizerow = Panel1.Height
                                Case 4
                                    If Panel2.Visible Then l_sizerow = Panel2.Height
                                Case 7
                                    If Panel3.Visible Then l_sizerow = Panel3.Height
                                Case 10
                                    If Panel4.Visible Then l_sizerow = Panel4.Height
                                Case 13
                                    If Panel5.Visible Then l_sizerow = Panel5.Height
                                Case 16
                                    If Panel6.Visible Then l_sizerow = Panel6.Height
                                Case 19
                                    If Panel7.Visible Then l_sizerow = Panel7.Height
                            End Select
                        Case SizeType.Absolute
                            l_sizerow = l_ctrlrow.Height
                        Case SizeType.Percent
                            Select Case I
                                Case 2
                                    If _textante_0.Visible Then l_sizerow = _textante_0.Height
                                Case 5
                                    If _textante_1.Visible Then l_sizerow = _textante_1.Height
                                Case 8
                                    If _textante_2.Visible Then l_sizerow = _textante_2.Height
                                Case 11
                                    If _textante_3.Visible Then l_sizerow = _textante_3.Height
                                Case 14
                                    If _textante_4.Visible Then l_sizerow = _textante_4.Height
                                Case 17
                                    If _textante_5.Visible Then l_sizerow = _textante_5.Height
                                Case 20
                                    If _textante_6.Visible Then l_sizerow = _textante_6.Height
                            End Select
                    End Select
                    l_torow += l_sizerow
                    If l_torow > l_posp Then
                        Exit For
                    End If
                Next
                ' l_ini_lg is updated only over a between-section row, so it keeps the last such
                ' row hovered; that row is the one a later drag resizes.
                Select Case I
                    Case 3, 6, 9, 12, 15, 18
                        l_ini_lg = I
                        If TLP_Ante.Cursor <> Cursors.HSplit Then TLP_Ante.Cursor = Cursors.HSplit
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves the drag distance between the visible percent text rows above and below the dragged
    ''' row. l_row is 1-based, so l_row - 2 and l_row + 1 are the 0-based text rows on either side,
    ''' and l_hmin is the smallest percent allowed.
    ''' </summary>
    Public Sub resizerow(l_row As Integer, l_ey As Long, l_hmin As Long, l_TableLayoutPanel As System.Windows.Forms.TableLayoutPanel)
        Dim l_htotal As Double
        Dim l_hsomme As Double
        Dim l_resizep As Integer
        Dim l_ctrlrow_p As Integer
        Dim l_ctrlrow_n As Integer
        Try
            l_ctrlrow_p = 1
            l_ctrlrow_n = 2
            ' Converts the pixel distance since the last move into percent of the table height.
            ' Example: a 10 px drag on a 500 px table gives 10 * 100 / 500 = 2.
            l_htotal = l_ey - l_ini_pos
            l_htotal = l_htotal * 100 / l_TableLayoutPanel.Height
            ' The minimum row size is twice Panel3D4's height expressed as a percent, but never
            ' less than l_hmin. Example: a 10 px panel on a 500 px table gives 4, which is raised
            ' to l_hmin = 5.
            l_resizep = CInt((Panel3D4.Height * 2 * 100) / l_TableLayoutPanel.Height)
            If l_resizep < l_hmin Then l_resizep = l_hmin
            ' When the row above belongs to a hidden section, the search steps back three rows at
            ' a time until it finds a non-zero text row.
            If l_TableLayoutPanel.RowStyles(l_row - l_ctrlrow_n).Height = 0 Then
                Do While l_row - l_ctrlrow_n > 0
                    If l_TableLayoutPanel.RowStyles(l_row - l_ctrlrow_n).Height = 0 Then
                        l_ctrlrow_n += 3
                    Else
                        Exit Do
                    End If
                Loop
            End If
            ' In the same way, a hidden section below is skipped three rows at a time, staying
            ' within RowCount.
            If l_TableLayoutPanel.RowStyles(l_row + l_ctrlrow_p).Height = 0 Then
                Do While l_row + l_ctrlrow_p < l_TableLayoutPanel.RowCount
                    If l_TableLayoutPanel.RowStyles(l_row + l_ctrlrow_p).Height = 0 Then
                        l_ctrlrow_p += 3
                    Else
                        Exit Do
                    End If
                Loop
            End If
            ' When both rows stay above the minimum, the percent simply moves from one row to the
            ' other, so the total of the two never changes.
            If l_TableLayoutPanel.RowStyles(l_row - l_ctrlrow_n).Height + l_htotal > l_resizep And l_TableLayoutPanel.RowStyles(l_row + l_ctrlrow_p).Height - l_htotal > l_resizep Then
                l_TableLayoutPanel.RowStyles(l_row - l_ctrlrow_n).Height += l_htotal
                l_TableLayoutPanel.RowStyles(l_row + l_ctrlrow_p).Height -= l_htotal
            Else
                ' Otherwise the row that would shrink too far is pinned at the minimum and the
                ' other row gets the rest of the pair's total. Example: rows of 20 and 6 with a
                ' 2-point drag and a minimum of 5 become 21 and 5.
                If l_TableLayoutPanel.RowStyles(l_row - l_ctrlrow_n).Height + l_htotal > l_resizep Then
                    l_hsomme = l_TableLayoutPanel.RowStyles(l_row - l_ctrlrow_n).Height + l_TableLayoutPanel.RowStyles(l_row + l_ctrlrow_p).Height
                    l_TableLayoutPanel.RowStyles(l_row - l_ctrlrow_n).Height = l_hsomme - l_resizep
                    l_TableLayoutPanel.RowStyles(l_row + l_ctrlrow_p).Height = l_resizep
                ElseIf l_TableLayoutPanel.RowStyles(l_row + l_ctrlrow_p).Height - l_htotal > l_resizep Then
                    l_hsomme = l_TableLayoutPanel.RowStyles(l_row - l_ctrlrow_n).Height + l_TableLayoutPanel.RowStyles(l_row + l_ctrlrow_p).Height
                    l_TableLayoutPanel.RowStyles(l_row - l_ctrlrow_n).Height = l_resizep
                    l_TableLayoutPanel.RowStyles(l_row + l_ctrlrow_p).Height = l_hsomme - l_resizep
                End If
            End If

            ' The start position moves to the current Y, so each mouse move applies only the
            ' distance since the previous move.
            l_ini_pos = l_ey
            l_TableLayoutPanel.Refresh()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Releasing the button clears the drag flag; any later move only updates hover detection.
    ''' </summary>
    Private Sub TLP_Ante_MouseUp(sender As Object, e As MouseEventArgs) Handles TLP_Ante.MouseUp
        TLP_Ante.Tag = "false"
    End Sub
    ''' <summary>
    ''' The left button sends code 9 to formatRTF for the consultation box, and any other button
    ''' sends code 10.
    ''' </summary>
    Private Sub Button_couleur_MouseDownEvent(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles Button_couleur.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            formatRTF(9, consultation, False)
        Else
            formatRTF(10, consultation, False)
        End If
    End Sub

    ''' <summary>
    ''' Menu items are matched by their caption text, so renaming an item's text stops its case from
    ''' running.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Select Case e.ClickedItem.Text
            Case "Annuler"
                formatRTF(11, consultation, False)
            Case "Copier"
                ' The clipboard is cleared first and filled only when there is a selection, so
                ' copying an empty selection leaves the clipboard empty.
                Clipboard.Clear()
                If consultation.SelectedText <> "" Then Clipboard.SetText(consultation.SelectedText)
            Case "Couper"
                Clipboard.Clear()
                If consultation.SelectedText <> "" Then Clipboard.SetText(consultation.SelectedText)
                ' Cutting is a copy followed by clearing the selected text in the consultation
                ' box.
                consultation.SelectedText = ""
            Case "Coller"
                ' Pasting puts the clipboard text in place of the current selection, or at the
                ' caret when nothing is selected.
                consultation.SelectedText = Clipboard.GetText
            Case "Supprimer"
                consultation.SelectedText = ""
        End Select
    End Sub

    ''' <summary>
    ''' Each formatting toolbar handler passes a fixed code to formatRTF for the consultation box,
    ''' always with False as the third argument.
    ''' </summary>
    Private Sub F_Gras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F_Gras.Click
        formatRTF(0, consultation, False)
    End Sub

    Private Sub F_Italique_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F_Italique.Click
        formatRTF(2, consultation, False)
    End Sub

    Private Sub F_Souligné_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F_Souligné.Click
        formatRTF(1, consultation, False)
    End Sub

    Private Sub F_Police_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F_Police.Click
        formatRTF(8, consultation, False)
    End Sub

    Private Sub F_Aligné_D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F_Aligné_D.Click
        formatRTF(5, consultation, False)
    End Sub

    Private Sub F_Aligné_G_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F_Aligné_G.Click
        formatRTF(4, consultation, False)
    End Sub

    Private Sub F_Centré_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F_Centré.Click
        formatRTF(6, consultation, False)
    End Sub

    Private Sub F_Couleur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F_Couleur.Click
        formatRTF(9, consultation, False)
    End Sub

    Private Sub F_Surlignage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F_Surlignage.Click
        formatRTF(10, consultation, False)
    End Sub

    ''' <summary>
    ''' The Text3 menu offers only copying, using the same clear-then-set rule as the consultation
    ''' menu.
    ''' </summary>
    Private Sub ContextMenuStrip2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip2.ItemClicked
        Select Case e.ClickedItem.Text
            Case "Copier"
                Clipboard.Clear()
                If Text3.SelectedText <> "" Then Clipboard.SetText(Text3.SelectedText)
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same button-to-code mapping as Button_couleur: left gives 9, any other button gives
    ''' 10.
    ''' </summary>
    Private Sub F_Couleur_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles F_Couleur.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            formatRTF(9, consultation, False)
        Else
            formatRTF(10, consultation, False)
        End If
    End Sub

    ''' <summary>
    ''' The parent of the control that opened the menu decides which icon list is searched. The
    ''' menu's Tag must hold the Name of the chosen icon control.
    ''' </summary>
    Private Sub ContextMenuStrip_objet_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip_objet.ItemClicked
        'MENU OBJET
        Select Case ContextMenuStrip_objet.SourceControl.Parent.Name
            Case "panel_liste"
                ' Icons are matched by Name, and the loop stops at the first match, so only one
                ' icon is acted on.
                For Each ctrl As Control In panel_liste.Controls
                    If ctrl.Name = ContextMenuStrip_objet.Tag Then
                        Select Case e.ClickedItem.Text
                            Case "Ouvrir"
                                ' Opening reuses the double-click handler, with the icon control
                                ' as the sender.
                                panel_icone_DoubleClick(ctrl, New System.EventArgs())
                            Case "Supprimer"
                                ' The icon's Tag is used as the index into liste_ico_old to find
                                ' the object's ident_objet. The list is then reloaded so the
                                ' deleted icon disappears.
                                OBJET.del_un_objet(liste_ico_old(ctrl.Tag).ident_objet, -1)
                                load_liste_icone()
                        End Select
                        Exit For
                    End If
                Next
            ' Any parent other than panel_liste is treated as the new-icon panel. Deleting there
            ' looks up liste_ico_new and reloads it with load_liste_icone_new.
            Case Else
                For Each ctrl As Control In panel_new_liste.Controls
                    If ctrl.Name = ContextMenuStrip_objet.Tag Then
                        Select Case e.ClickedItem.Text
                            Case "Ouvrir"
                                _panel_new_icone_0_DoubleClick(ctrl, New System.EventArgs())
                            Case "Supprimer"
                                OBJET.del_un_objet(liste_ico_new(ctrl.Tag).ident_objet, -1)
                                load_liste_icone_new()
                        End Select
                        Exit For
                    End If
                Next
        End Select

    End Sub
End Class
