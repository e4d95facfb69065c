''' <summary>
''' Lets the user choose which DMP document type codes are checked, and keeps that choice under the
''' listDmpType key of the DMP section of the INI file named by Filenameini. Load fills ListView1
''' from typesDoc and checks its rows from the stored value. "Tous" checks every row, "Rien" checks
''' none, and any other value is a comma list of codes to leave unchecked. Clicks on rows and on
''' CheckBox_tous keep the two in step and set btOK.Tag as a changed flag. FormClosing reads that
''' flag and asks before writing the value back, and Me.Tag holds "inload" while Load runs.
''' </summary>
Public Class Form_param_typesDMP
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        btOK.Tag = False
        Me.Close()
    End Sub
    Private Sub Form_param_typesDMP_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed

    End Sub
    Private Sub Form_param_typesDMP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim col As Object
        Dim col2 As Object
        Dim l_code As String = ""
        Dim l_libelle As String = ""
        Dim li As Object
        ' Restores the saved size and position for this form's name; FormClosing stores them again
        ' with savesize.
        loadsizeform(Me, Me.Name)

        Me.BringToFront()

        col = ListView1.Columns.Add("")
        col.text = "Libelle"
        col.width = 130

        col2 = ListView1.Columns.Add("")
        col2.text = "  Code"
        ' The second column takes the width left after the first; ListView1_SizeChanged repeats
        ' this on each resize.
        col2.width = ListView1.Width - col.width

        ' Marks loading so that ListView1_MouseClick returns before its sync logic while rows are
        ' being added.
        Me.Tag = "inload"
        Try

            ' Buffer of 65536 spaces for the Win32 call. l receives the number of characters
            ' copied, and Left trims the buffer to that length, so a missing key gives the default
            ' "Tous".
            Dim listDmpTypeOff As String = Space(65536)
            Dim l As Object = GetPrivateProfileString("DMP", "listDmpType", "Tous", listDmpTypeOff, 65536, Filenameini)
            listDmpTypeOff = Strings.Left(listDmpTypeOff, l)
            Dim listDmpTypeOffTab() As String = Split(listDmpTypeOff, ",")

            If typesDoc Is Nothing Then typesDoc = DMPLibrary.Tools.Tables.chargerTable("JDV_J66-TypeCode-DMP.xml")

            ' Only "Rien" leaves the master box unchecked; a stored exclusion list also shows it
            ' checked until a row click recomputes it.
            Select Case listDmpTypeOff
                Case "Tous"
                    CheckBox_tous.Checked = True
                Case "Rien"
                    CheckBox_tous.Checked = False
                Case Else
                    CheckBox_tous.Checked = True
            End Select

            For i = 0 To typesDoc.Count - 1

                l_code = typesDoc(i).code
                l_libelle = typesDoc(i).displayName
                li = ListView1.Items.Add(l_code)

                li.SubItems.Add(l_libelle)
                Select Case listDmpTypeOff
                    Case "Tous"
                        ' Split always yields at least one element, so each row is checked in this
                        ' branch.
                        For Each posttyp In listDmpTypeOffTab
                            li.checked = True
                        Next
                    Case "Rien"
                    ' Rows start checked and are unchecked when their code appears in the list;
                    ' with "E1,E2" stored, only rows E1 and E2 end unchecked.
                    Case Else
                        li.checked = True
                        For Each posttyp In listDmpTypeOffTab
                            If posttyp = l_code Then
                                li.checked = False
                                Exit For
                            End If
                        Next

                End Select
            Next
        Catch ex As Exception
            'Ne fait rien
        End Try
        ' Also reached after a failure, since the Catch swallows every exception, so later row
        ' clicks are processed normally.
        Me.Tag = ""
    End Sub

    Private Sub ListView1_SizeChanged(sender As Object, e As EventArgs) Handles ListView1.SizeChanged
        ' Guards against the event firing before Load has added both columns.
        If ListView1.Columns.Count > 0 Then

            ListView1.Columns(0).Width = 130
            ListView1.Columns(1).Width = ListView1.Width - ListView1.Columns(0).Width
        End If
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' g_sort alternates between 1 and 2 on each header click, so successive clicks switch the
        ' clicked column between descending and ascending order.
        If g_sort = 1 Then
            g_sort = 2
            ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column, SortOrder.Descending)
        Else
            g_sort = 1
            ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column, SortOrder.Ascending)
        End If
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' Saving is left to FormClosing, which prompts only when btOK.Tag was set by a change.
        Me.Close()
    End Sub

    Private Sub Form_param_typesDMP_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form after each close, so it has to be created again before it can be
        ' shown.
        Me.Dispose()

    End Sub

    Private Sub Form_param_typesDMP_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim l As Object
        Dim cancel As Boolean = e.Cancel
        Dim l_listType As String = ""
        ' Size and position are stored on every close, whatever the answer below.
        savesize(Me.Width, Me.Height, Me.Top, Me.Left, WindowState, System.Drawing.ColorTranslator.ToOle(BackColor), Me.Name)

        If btOK.Tag Then
            g_MSG_titre = FlashScreen.ChargerRessource(273, "", "", "", "", "")
            g_MSG1 = FlashScreen.ChargerRessource(263, "", "", "", "", "")
            DgDef = 52
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
            Select Case Response
                Case 6 '.. Oui
                    ' 1 is Checked, 0 Unchecked and 2 Indeterminate. Only the mixed state stores
                    ' codes, namely those of unchecked rows; rows A, B and C with B and C
                    ' unchecked store "B,C".
                    Select Case CheckBox_tous.CheckState()
                        Case 1
                            l_listType = "Tous"
                        Case 0
                            l_listType = "Rien"
                        Case 2
                            For Each posttyp As ListViewItem In ListView1.Items
                                If posttyp.Checked = False Then
                                    If l_listType = "" Then
                                        l_listType = posttyp.Text
                                    Else
                                        l_listType = l_listType & "," & posttyp.Text
                                    End If
                                End If
                            Next

                    End Select
                    l = WritePrivateProfileString("DMP", "listDmpType", l_listType, Filenameini)

                Case 2 '.. Annuler
                    ' Keeps the form open and leaves the list unsaved.
                    cancel = True

                Case 7 '...non

            End Select
        End If

        ' Stays as received unless the answer was Annuler.
        e.Cancel = cancel
    End Sub

    Private Sub CheckBox_tous_MouseClick(sender As Object, e As MouseEventArgs) Handles CheckBox_tous.MouseClick
        Dim COCHE As Boolean = True
        ' By now the click has already advanced the box; a mixed result is turned into unchecked
        ' so that the box pushes only all or nothing onto the rows.
        If CheckBox_tous.CheckState = CheckState.Indeterminate Then
            CheckBox_tous.CheckState = CheckState.Unchecked
            CheckBox_tous.Checked = False
        End If
        Select Case CheckBox_tous.Checked

            Case False
                For Each posttyp As ListViewItem In ListView1.Items
                    posttyp.Checked = False
                Next
                CheckBox_tous.Checked = False
            Case COCHE

                For Each posttyp As ListViewItem In ListView1.Items
                    posttyp.Checked = True
                Next
                CheckBox_tous.Checked = True
        End Select
        ' Marks a change so that closing asks whether to save.
        btOK.Tag = True
    End Sub

    Private Sub ListView1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseClick
        ' Set before the loading check, so clicks made during Load also count as a change.
        btOK.Tag = True

        If Me.Tag = "inload" Then Exit Sub
        ' Clicking the E1762 row's box sets every other row opposite to its current check and skips the
        ' count below.
        If ListView1.Items(ListView1.FocusedItem.Index).Text = "E1762" AndAlso ListView1.HitTest(e.Location).Location = ListViewHitTestLocations.StateImage Then
            If ListView1.Items(ListView1.FocusedItem.Index).Checked Then
                For Each posttyp As ListViewItem In ListView1.Items

                    If posttyp.Text <> "E1762" Then
                        posttyp.Checked = False

                    End If
                Next
                CheckBox_tous.CheckState() = CheckState.Unchecked
            Else
                For Each posttyp As ListViewItem In ListView1.Items
                    If posttyp.Text <> "E1762" Then
                        posttyp.Checked = True

                    End If
                Next
                CheckBox_tous.CheckState() = CheckState.Checked

            End If
            Exit Sub
        End If

        Dim trouve As Integer = 0
        ' The clicked row's check is taken as about to flip only when the click lands on its box,
        ' hence plus or minus one; with 10 rows, 9 checked and this one unchecked, 9+1=10 gives Checked.
        If ListView1.HitTest(e.Location).Location <> ListViewHitTestLocations.StateImage Then
            trouve = 0
        ElseIf ListView1.Items(ListView1.FocusedItem.Index).Checked = False Then
            trouve = 1

        Else
            trouve = -1


        End If

        ' Zero maps to Unchecked, the row count maps to Checked, and anything between maps to
        ' Indeterminate, which FormClosing turns into an exclusion list.
        Select Case ListView1.CheckedItems.Count + trouve

            Case 0
                CheckBox_tous.CheckState() = CheckState.Unchecked
            Case ListView1.Items.Count
                CheckBox_tous.CheckState() = CheckState.Checked
            Case Else
                CheckBox_tous.CheckState() = CheckState.Indeterminate

        End Select

    End Sub
End Class
