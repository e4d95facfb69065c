' Runs the posology combo box on the prescription form and switches which parts of its
' TableLayoutPanels are shown. KeyDown in comboposologie either deletes the typed entry from the
' table named by vtb_comboposo and rebuilds the list, or inserts the text into the vordo rich text
' box and then stores any new entry in that table with the next identifier. KeyPress autocompletes
' the typed prefix against the list items. The Choix_* methods take an index or per-column flags
' and give each column or row either a fixed size or zero, so one call shows some panes and hides
' others. Choix_Column_TLP_ordo chains into Choix_Column_TLP0, and both Choix_Column_TLP0 and
' Choix_Column_TLP2_2 redraw the wallpaper after the layout changes.
Option Strict Off
Option Explicit On
Imports DAO

Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One recordset is shared by both KeyDown branches; each branch that opens it closes it before
    ''' leaving, so it must be reopened for every query.
    ''' </summary>
    Dim mycomboordonnance As Recordset

	Private Sub comboposologie_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles comboposologie.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Moves the modifier bits down to the low bits, so Shift gives 1, Control gives 2 and Alt
		' gives 4; for example, Ctrl+Delete yields 2.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
Dim mydate, identordo As Object
Dim indexcb As Short


Dim ret As Integer
Dim myStr, x As String

Dim v_rtf As String
Dim wcaracposo As String = ""
Dim nsaut As Short





        ' Every case of the following Select either sets 0 again or does nothing, so vkeycombo is
        ' 0 after it for any key.
        vkeycombo = 0
		
		Select Case KeyCode
            Case System.Windows.Forms.Keys.Up
                vkeycombo = 0
			Case System.Windows.Forms.Keys.Down
                vkeycombo = 0
			Case System.Windows.Forms.Keys.Escape
                vkeycombo = 0

			Case System.Windows.Forms.Keys.Space
                vkeycombo = 0
			
			Case System.Windows.Forms.Keys.PageUp
                vkeycombo = 0
			
			Case System.Windows.Forms.Keys.PageDown
                vkeycombo = 0

            Case System.Windows.Forms.Keys.End

            Case System.Windows.Forms.Keys.Home

            Case System.Windows.Forms.Keys.Left

            Case System.Windows.Forms.Keys.Right

End Select

' Blank or whitespace-only text skips both delete and insert and only restores the cursor.
If Trim(comboposologie.Text) = "" Then GoTo fin



Select Case KeyCode
    Case System.Windows.Forms.Keys.Delete
            Cursor.Current = Cursors.WaitCursor

            ' The lookup matches the trimmed text exactly; each embedded double quote is doubled
            ' so it stays inside the SQL string literal, e.g. 1 "cp" becomes "1 ""cp""".
            Msg = "SELECT  DISTINCTROW * from " & vtb_comboposo & " where texte = """ & Replace(Trim(comboposologie.Text), """", """""") & """"
            mycomboordonnance = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' No stored row matches, so the list is left as it is.
            If (mycomboordonnance.BOF And mycomboordonnance.EOF) Then
                Cursor.Current = Cursors.Default
                mycomboordonnance.Close()
                Exit Sub
            End If
            ' Only the first matching row is deleted, and the delete is wrapped in a DAO
            ' transaction.
            mycomboordonnance.MoveFirst()
            Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
            mycomboordonnance.Delete()
            Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            ' After the delete, the list is cleared and rebuilt from the whole table, so it
            ' reflects the table's contents rather than just losing one item.
            comboposologie.Items.Clear()
            mycomboordonnance.Close()
            mycomboordonnance = mydb.OpenRecordset(vtb_comboposo, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' If the table is now empty, the list stays cleared.
            If (mycomboordonnance.BOF And mycomboordonnance.EOF) Then
                Cursor.Current = Cursors.Default
                mycomboordonnance.Close()
                Exit Sub
            End If

            mycomboordonnance.MoveFirst()
            Do While Not mycomboordonnance.EOF
                If Not IsDBNull(mycomboordonnance.Fields.Item("Texte").Value) Then
                    wcaracposo = Trim(mycomboordonnance.Fields.Item("Texte").Value)
                Else
                    ' A null Texte becomes spaces as long as the previous row's text (empty for
                    ' the first row), so each row still adds one list item.
                    wcaracposo = LSet("", Len(wcaracposo))
                End If
                comboposologie.Items.Add((wcaracposo))
                mycomboordonnance.MoveNext()
            Loop
            comboposologie.Focus()
            mycomboordonnance.Close()


    Case System.Windows.Forms.Keys.Enter
                Cursor.Current = Cursors.WaitCursor

                ' nsaut is passed to add_richtextbox as the line-break flag; it becomes 1 only
                ' when g_sautposo is -1.
                nsaut = False
                myStr = Vsepaposo2 & comboposologie.Text
                ' When the whole text is selected or the caret is at the start, the separator
                ' prefix is kept and the checks below are skipped.
                If Len(vordo.Text) = vordo.SelectionLength Or vordo.SelectionStart = 0 Then GoTo fin_saut

                If g_sautposo = -1 Then 'saut de ligne obligatoire avant ajout posologie
                    nsaut = 1
                    GoTo fin_saut
                End If

                ' Mid is 1-based, so position SelectionStart is the character just before the
                ' caret; unless it is a space (32) or a line feed (10), the separator is replaced
                ' by one space. For example, caret right after "Doliprane" gives " 1 cp".
                If Not (Asc(Mid(vordo.Text, vordo.SelectionStart, 1)) = 32 Or Asc(Mid(vordo.Text, vordo.SelectionStart, 1)) = 10) Then
                    myStr = " " & comboposologie.Text
                End If

fin_saut:

                x = ""

                ' formatRTF1 takes priority over formatRTF2; with neither set in the INI file, x
                ' stays empty when passed to add_richtextbox.
                If GetPrivateProfileInt("ordonnance", "formatRTF1", 0, Filenameini) <> 0 Then
                    x = replaceword(formatTab(1).rtftext, myStr, "POSOLOGIE")
		
                Else
                    If GetPrivateProfileInt("ordonnance", "formatRTF2", 0, Filenameini) <> 0 Then
                        x = replaceword(formatTab(2).rtftext, myStr, "ORDONNANCE")
			
                    End If
                End If

                add_richtextbox(vordo, x, myStr, False, nsaut, 1)
                If Trim(comboposologie.Text) <> "" Then

                    ' The lookup uses at most the first 100 characters, the same limit applied
                    ' before saving below, so a long entry is found again on a later Enter.
                    Msg = "SELECT  DISTINCTROW * from " & vtb_comboposo & " where texte = """ & Replace(Trim(Microsoft.VisualBasic.Left(comboposologie.Text, 100)), """", """""") & """"
                    mycomboordonnance = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    ' Only text not yet stored is added, both to the list and to the table.
                    If (mycomboordonnance.BOF And mycomboordonnance.EOF) Then
                        comboposologie.Items.Add((comboposologie.Text))
                        mycomboordonnance.Close()
                        mycomboordonnance = mydb.OpenRecordset(vtb_comboposo, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                        If Not (mycomboordonnance.BOF And mycomboordonnance.EOF) Then
                            ' The new identifier is the identcomboordo of the record MoveLast
                            ' reaches plus 1; Str puts a leading space on positive numbers, so 41
                            ' gives " 42". An empty table starts at 1.
                            mycomboordonnance.MoveLast(0)
                            identordo = Str(mycomboordonnance.Fields.Item("identcomboordo").Value + 1)
                        Else
                            identordo = Str(1)
                        End If

                        ' Truncation happens after the text was inserted into vordo and added to
                        ' the list, so only the stored row and the combo text are cut to 100
                        ' characters.
                        If Len(comboposologie.Text) > 100 Then
                            comboposologie.Text = Microsoft.VisualBasic.Left(comboposologie.Text, 100)
                        End If

                        mycomboordonnance.Close()
                        ' The recordset is reopened on the whole table so that AddNew appends to
                        ' it inside its own transaction.
                        mycomboordonnance = mydb.OpenRecordset(vtb_comboposo, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                        Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                        mycomboordonnance.AddNew()
                        mycomboordonnance.Fields.Item("identcomboordo").Value = identordo
                        mycomboordonnance.Fields.Item("Texte").Value = Trim(comboposologie.Text)
                        mycomboordonnance.Update()
                        Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                    End If
                    mycomboordonnance.Close()
                End If
End Select
fin:
Cursor.Current = Cursors.Default
	End Sub
	
	''' <summary>
	''' Autocompletes while typing: the text before the caret plus the new key is matched against
	''' the list items, and the rest of the matched item is selected.
	''' </summary>
	Private Sub comboposologie_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles comboposologie.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
Dim Text1 As String
Dim intIndex As Integer
' if its a control char, don't handle it
        If KeyAscii = 34 Then KeyAscii = 39
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        ' Control keys such as Backspace go to the default handling, without autocompletion.
        If Char.IsControl(eventArgs.KeyChar) Then Exit Sub


' Text after the caret is dropped when building Text1. Example: with text "1 c" and the caret at
' 3, typing "p" looks up "1 cp".
With comboposologie

	' Append the char to the current text
    Text1 = .Text.Substring(0, .SelectionStart) & eventArgs.KeyChar

	' Try to find an exact match in the list. We can't use FindString here
	' because it does partial matches, whereas we want an exact match:
	intIndex = .FindStringExact(Text1)
	
	If intIndex = -1 Then
		'no exact match found, look for (with a somewhat fuzzy search that could probably stand improvement)
		intIndex = .FindString(Text1)
	End If
	
	' On a match such as "1 cp matin", SelectionStart becomes 4 and SelectionLength 6, so the next
	' key overwrites the suggested tail; Handled stops the key from also being inserted.
	If intIndex > -1 Then
        .SelectedIndex = intIndex
		.SelectionStart = Len(Text1)
		.SelectionLength = Len(.Text) - .SelectionStart
		eventArgs.Handled = True
	End If
End With

	End Sub
	
	''' <summary>
	''' Leaving the combo shows btposoassis again and restores the widths of columns 1 and 2 of
	''' TLP_Combo_Poso.
	''' </summary>
	Private Sub comboposologie_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comboposologie.Leave
        btposoassis.Visible = True
        TLP_Combo_Poso.ColumnStyles(1).Width = 100.0
        TLP_Combo_Poso.ColumnStyles(2).Width = 17.0
	End Sub
	
	Private Sub Combotab_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Shows the first column of TLP2_1 and collapses the second.
        Choix_Column_TLP2_1(1)
    End Sub
	
	''' <summary>
	''' cl is a 1-based column index: that column gets width 100 and every other column 0, so a
	''' value outside the range collapses all columns. Label1 and ListTab get the matching title.
	''' </summary>
	Sub Choix_Column_TLP2_2(ByVal cl As Integer)
		Dim i As Integer
		Dim col As System.Windows.Forms.ColumnStyle
		
		' Outside a resize, the panel is hidden and the background removed while the widths
		' change; both are restored at the end.
		If enresize = False Then
			Me.BackgroundImage = Nothing
			TLP2_2.Visible = False
		End If

        For Each col In TLP2_2.ColumnStyles
            i = i + 1
            If i = cl Then
                col.Width = 100.0
            Else
                col.Width = 0.0
            End If
        Next col

        ' The counter label is shown only for column 1.
        SSLabel_nbrO.Visible = False

        Select Case cl
            Case 1
                Label1.Text = FlashScreen.ChargerRessource(191, "", "", "", "", "")
                SSLabel_nbrO.Visible = True
            Case 2
                Label1.Text = "Résumés de dossier"

            Case 3
                Label1.Text = "Données physiologiques"
            Case 4

                Label1.Text = "Antécedents"
            Case 5

                Label1.Text = "Antécedents"
            Case 6
                Label1.Text = "Documents du DMP"

        End Select
        ListTab.Text = Label1.Text
		
		If enresize = False Then
			TLP2_2.Visible = True
			ResizeWallpaper(Me, Me.Name)
			' Centres the counter under oldordonnance and pins it to the bottom of the client
			' area; e.g. Left 200, Width 400 and a label 60 wide give Left 370.
			SSLabel_nbrO.Left = oldordonnance.Left + (oldordonnance.Width / 2) - (SSLabel_nbrO.Width / 2)
			SSLabel_nbrO.Top = Me.ClientRectangle.Height - SSLabel_nbrO.Height
			
			
		End If
		
		
	End Sub
	
	''' <summary>
	''' Only the first two columns are handled: the one equal to cl gets 50 and the other 0, and any
	''' further columns keep their width.
	''' </summary>
	Sub Choix_Column_TLP2_1(ByVal cl As Integer)
		Dim i As Integer
		Dim col As System.Windows.Forms.ColumnStyle
		
        For Each col In TLP2_1.ColumnStyles
            i = i + 1
            Select Case i
                Case 1
                    If i = cl Then
                        col.Width = 50.0
                    Else
                        col.Width = 0.0
                    End If

                Case 2
					If i = cl Then col.Width = 50.0 Else col.Width = 0#

			End Select
		Next col

    End Sub
	
	''' <summary>
	''' The chosen column gets 50 and the other 0, then TLP0 is set. Its first flag of 2 matches
	''' neither 0 nor 1, so TLP0's first and fourth columns keep their widths; cl 1 hides column 2
	''' and shows column 3, and cl 2 does the reverse.
	''' </summary>
	Sub Choix_Column_TLP_ordo(ByVal cl As Integer)
		Dim i As Integer
		Dim col As System.Windows.Forms.ColumnStyle
		
        For Each col In TLP_ordo.ColumnStyles
            i = i + 1
            Select Case i
                Case 1
                    If i = cl Then
                        col.Width = 50.0
                        Choix_Column_TLP0(2, 0, 1, 2)
                    Else
                        col.Width = 0.0
                    End If

                Case 2
                    If i = cl Then
                        col.Width = 50.0
                        Choix_Column_TLP0(2, 1, 0, 2)
                    Else
                        col.Width = 0.0
                    End If
            End Select
        Next col
	End Sub
	
	''' <summary>
	''' Only c6 to c9 are read: 0 collapses the row, 1 gives its fixed height, and any other value
	''' leaves it unchanged. Rows 1 to 5 are never touched.
	''' </summary>
	Sub Choix_row_TLP3_ordo(ByVal c1 As Integer, ByVal c2 As Integer, ByVal c3 As Integer, ByVal c4 As Integer, ByVal c5 As Integer, ByVal c6 As Integer, ByVal c7 As Integer, ByVal c8 As Integer, ByVal c9 As Integer)
		Dim i As Integer
		Dim row As System.Windows.Forms.RowStyle
		
        For Each row In TLP3_ordo.RowStyles
            i = i + 1
            Select Case i
                Case 1
                Case 2
                Case 3
                Case 4
                Case 5
                Case 6
                    Select Case c6
                        Case 0
                            row.Height = 0.0
                        Case 1
                            row.Height = 50.0
                    End Select
                Case 7
                    Select Case c7
                        Case 0
                            row.Height = 0.0
                        Case 1
                            row.Height = 4.0
                    End Select
                Case 8
                    Select Case c8
                        Case 0
                            row.Height = 0.0
                        Case 1
                            row.Height = 50.0
                    End Select
                Case 9
                    Select Case c9
                        Case 0
                            row.Height = 0.0
                        Case 1
                            row.Height = 55.0
                    End Select
            End Select
        Next row
	End Sub
	
	''' <summary>
	''' Only column 1 changes, and only when cl is 1; val chooses between width 29 and 0.
	''' </summary>
	Sub Choix_Column_TLP3_1(ByVal cl As Integer, ByVal val As Boolean)
		
		Dim i As Integer
		Dim col As System.Windows.Forms.ColumnStyle
		
        For Each col In TLP3_1.ColumnStyles
            i = i + 1
            Select Case i
                Case 1
                    If i = cl Then
                        If val = True Then col.Width = 29.0 Else col.Width = 0.0
                    End If

                Case 2

                Case 3
			End Select
		Next col
	End Sub
	
	''' <summary>
	''' Only columns 2 and 3 can change, and only the one equal to cl; val chooses between width 90
	''' and 0.
	''' </summary>
	Sub Choix_Column_TLP3_3(ByVal cl As Integer, ByVal val As Boolean)
		
		Dim i As Integer
		Dim col As System.Windows.Forms.ColumnStyle
		
        For Each col In TLP3_3.ColumnStyles
            i = i + 1
            Select Case i
                Case 1

                Case 2
                    If i = cl Then
                        If val = True Then col.Width = 90.0 Else col.Width = 0.0
                    End If
                Case 3
                    If i = cl Then
                        If val = True Then col.Width = 90.0 Else col.Width = 0.0
                    End If

            End Select
        Next col
	End Sub
	
	''' <summary>
	''' Each flag drives one of the four columns: 0 collapses it, 1 applies its fixed width, and any
	''' other value leaves it as it is. The background is cleared first and redrawn by
	''' ResizeWallpaper once all widths are set.
	''' </summary>
	Sub Choix_Column_TLP0(ByVal c0 As Integer, ByVal c1 As Integer, ByVal c2 As Integer, ByVal c3 As Integer)
		
		Dim i As Integer
		Dim col As System.Windows.Forms.ColumnStyle
		
		Me.BackgroundImage = Nothing
		
        For Each col In TLP0.ColumnStyles
            i = i + 1
            Select Case i
                Case 1
                    Select Case c0
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 50.0
                    End Select
                Case 2
                    Select Case c1
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 4.0
                    End Select
                Case 3
                    Select Case c2
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 13.0
                    End Select
                Case 4
                    Select Case c3
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 50.0
                    End Select
            End Select
        Next col
        ResizeWallpaper(Me, Me.Name)
    End Sub
	
	''' <summary>
	''' Nine flags drive the nine columns in order, with the same rule: 0 for zero width, 1 for that
	''' column's fixed width, and any other value for no change. Widths are read in the units of
	''' each style's SizeType.
	''' </summary>
	Sub Choix_Column_TLP3_2(ByVal c1 As Integer, ByVal c2 As Integer, ByVal c3 As Integer, ByVal c4 As Integer, ByVal c5 As Integer, ByVal c6 As Integer, ByVal c7 As Integer, ByVal c8 As Integer, ByVal c9 As Integer)
		
		Dim i As Integer
		Dim col As System.Windows.Forms.ColumnStyle
		
        For Each col In TLP3_2.ColumnStyles
            i = i + 1
            Select Case i
                Case 1
                    Select Case c1
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 20.0
                    End Select
                Case 2
                    Select Case c2
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 223.0
                    End Select


                Case 3
                    Select Case c3
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 30.0
                    End Select
                Case 4
                    Select Case c4
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 15.0
                    End Select
                Case 5
                    Select Case c5
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 19.0
                    End Select
                Case 6
                    Select Case c6
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 56.0
                    End Select
                Case 7
                    Select Case c7
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 25.0
                    End Select

                Case 8
                    Select Case c8
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 15.0
                    End Select
                Case 9
                    Select Case c9
                        Case 0
                            col.Width = 0.0
                        Case 1
                            col.Width = 50.0
                    End Select


            End Select
        Next col
	End Sub
	
	''' <summary>
	''' The left button applies RTF format 9 to vordo; any other button applies format 10.
	''' </summary>
	Private Sub Command1_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            formatRTF(9, vordo, False)
        Else
            formatRTF(10, vordo, False)
        End If

	End Sub

    Private Sub Command3D2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles command3d2.MouseUp
    End Sub
End Class
