' Lets the user maintain correspondence types (name, abbreviation and a hidden identifier) stored
' in the table named by vtb_correstype, or pick one when the form is opened in search mode.
' loadlist fills the list from the database and calls etatBT, which copies the focused row into
' the edit boxes and sets which buttons are enabled. Each button goes through BT_Click by index:
' new, delete, save, cancel and close/Ok. Save and delete reload the list afterwards. In search
' mode the editing buttons are hidden and Ok writes the chosen identifier into Form2.critere.
Imports DAO.Recordset
Imports DAO
Friend Class Dialog

	''' <summary>
	''' Identifier of the row being edited, taken from the hidden third column. Save treats an empty
	''' value as a new record and otherwise updates that row.
	''' </summary>
	Private gf_ident As String
    'permet de mémoriser la sélection du prc_ssheader listview et de la colonne
    Public g_col As Integer
    Public g_sort As Integer

    Private Sub ListView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Resize
        ' The third, identifier column is left at width 0. Only the two visible columns share the
        ' width, as 2/3 and 1/3.
        If Not enresize And Me.Visible Then
            If ListView1.View = View.Details Then
                ListView1.Columns(0).Width = ListView1.Width * (2 / 3)
                ListView1.Columns(1).Width = ListView1.Width * (1 / 3)
            End If
        End If
    End Sub

    Private Sub Dialog_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus

    End Sub

    Sub etatBT()
        If ListView1.Items.Count = 0 Then
            nom.Text = ""
            Abrev.Text = ""
            gf_ident = ""
            ' With an empty list, only New stays usable. The list itself is disabled because there
            ' is no row to read.
            _BT_0.Enabled = True
            _BT_1.Enabled = False
            _BT_2.Enabled = False
            _BT_3.Enabled = False
            nom.Enabled = False
            Abrev.Enabled = False
            ListView1.Enabled = False

        Else
            Dim LV_ligne As Integer
            ListView1.FullRowSelect = True
            Try
                ' When no item has focus, LV_ligne keeps its default of 0, so the first row is
                ' shown.
                If ListView1.FocusedItem IsNot Nothing Then LV_ligne = ListView1.FocusedItem.Index
            Catch ex As System.Exception

                LV_ligne = 0
            End Try
            ' Assigning nom and Abrev fires their TextChanged handlers, which enable Save and
            ' Cancel. The lines below then disable both again, so this order must be kept.
            nom.Text = Trim(ListView1.Items.Item(LV_ligne).Text)
            Abrev.Text = Trim(ListView1.Items.Item(LV_ligne).SubItems(1).Text)
            gf_ident = Trim(ListView1.Items.Item(LV_ligne).SubItems(2).Text)
            nom.Enabled = True
            Abrev.Enabled = True
            _BT_0.Enabled = True
            _BT_1.Enabled = True
            _BT_2.Enabled = False
            _BT_3.Enabled = False
            ListView1.Enabled = True
        End If
    End Sub

    Private Sub Abrev_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Abrev.TextChanged

        ' Save and Cancel depend only on the name being non-blank. A change to the abbreviation
        ' alone therefore follows the same rule as nom_TextChanged.
        If Not Trim(nom.Text) = "" Then
            _BT_2.Enabled = True
            _BT_3.Enabled = True
        Else
            _BT_3.Enabled = False
            _BT_2.Enabled = False
        End If
    End Sub

    Private Sub BT_Click(ByVal index As Short)
        Dim rep As String
        Dim LV_ligne As Integer
        Dim rectype As Recordset
        Select Case index
            Case 0
                nom.Enabled = True
                Abrev.Enabled = True
                nom.Text = ""
                Abrev.Text = ""
                gf_ident = ""
                _BT_0.Enabled = False
                _BT_1.Enabled = False
                _BT_2.Enabled = False
                ' Clearing the boxes above disables Save and Cancel through the TextChanged
                ' handlers. Cancel is then enabled here so the user can return to the focused row.
                _BT_3.Enabled = True
                ListView1.Enabled = False

            Case 1
                rep = MsgBox("Lors de la suppression d'un type de correspondance, tous les documents associés" & Chr(13) & Chr(10) & " seront transférés dans le dossier des correspondances 'Non classées'." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Confirmez-vous la suppression de ce type de correspondance ?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Attention")

                ' A No answer (MsgBoxResult.No, value 7) abandons the deletion before the database
                ' is touched.
                If rep = CStr(7) Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                ' Every correspondence of this type is moved to type 0 inside one transaction.
                ' Only then is the type row itself deleted.
                rectype = mydb.OpenRecordset("select * from correspondance where Type  = " & Val(gf_ident), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not (rectype.BOF And rectype.EOF) Then
                    Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                    Do While Not rectype.EOF
                        rectype.Edit()
                        rectype.Fields("Type").Value = 0
                        rectype.Update()
                        rectype.MoveNext()
                    Loop
                    Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                End If
                rectype.Close()
                rectype = mydb.OpenRecordset("select * from " & vtb_correstype & "  where identifiant =" & Val(gf_ident), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not (rectype.BOF And rectype.EOF) Then
                    Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                    rectype.Delete()
                    Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                End If
                rectype.Close()
                loadlist()
            Case 2
                Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                ' An identifier selects an update of the existing row, and an empty one adds a new
                ' row. Both run inside a transaction that starts before the branch and is
                ' committed after the recordset is closed.
                If Not gf_ident = "" Then
                    rectype = mydb.OpenRecordset("select * from " & vtb_correstype & "  where identifiant =" & Val(gf_ident), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    If Not (rectype.BOF And rectype.EOF) Then
                        rectype.Edit()
                        rectype.Fields("nom").Value = nom.Text
                        rectype.Fields("abreviation").Value = Abrev.Text
                        rectype.Update()
                    End If
                Else
                    rectype = mydb.OpenRecordset("select * from " & vtb_correstype, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    rectype.AddNew()
                    rectype.Fields("nom").Value = nom.Text
                    rectype.Fields("abreviation").Value = Abrev.Text
                    rectype.Update()
                End If
                rectype.Close()
                Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                loadlist()
            Case 3
                ' Cancel rereads the focused row through etatBT, discarding any edits made in the
                ' boxes.
                etatBT()
            Case 4
                ' The "&Ok" caption marks search mode. The identifier column of the focused row is
                ' passed to Form2.critere, which is "0" for the "..Non classées" row.
                If _BT_4.Text = "&Ok" Then
                    If Not ListView1.FocusedItem Is Nothing Then
                        LV_ligne = ListView1.FocusedItem.Index
                        Form2.critere.Text = Trim(ListView1.Items.Item(LV_ligne).SubItems(2).Text)
                    End If
                End If
                Me.Close()
        End Select
    End Sub

    Private Sub Dialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves size, position, state and back colour under the key "FormDialogType", the same key
        ' loadsizeform reads on load.
        savesize(Me.Width, Me.Height, Me.Top, Me.Left, Me.WindowState, ColorTranslator.ToOle(Me.BackColor), "FormDialogType")
        MyBase.Dispose()
    End Sub

    Private Sub Dialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Three columns are created: name, abbreviation and the identifier column, which is hidden
        ' at width 0.
        Dim MyColumn As Object = ListView1.Columns.Add("")
        MyColumn.Text = "Noms de type"
        MyColumn.width = ListView1.Width * (2 / 3)

        MyColumn = ListView1.Columns.Add("")
        MyColumn.Text = "Abréviations"
        MyColumn.width = ListView1.Width * (1 / 3)

        MyColumn = ListView1.Columns.Add("")
        MyColumn.width = 0

        Dim frm As System.Windows.Forms.Form = Me
        loadsizeform(frm, "FormDialogType")

        ' This must run before loadlist, because loadlist checks the _BT_4 caption to decide
        ' whether to add the "..Non classées" row.
        If Form2.SSCommand1.Tag = "recherche" Then
            _BT_0.Visible = False
            _BT_1.Visible = False
            _BT_2.Visible = False
            _BT_3.Visible = False
            _BT_4.Text = "&Ok"
        End If

        loadlist()
    End Sub
    Public Sub loadlist()
        Dim mySQL_type As String
        Dim rectype As Recordset
        ListView1.Items.Clear()
        Dim MyItem As Object
        ' In search mode a first row with identifier "0" lets the user select unclassified
        ' correspondence.
        If _BT_4.Text = "&Ok" Then ' recherche
            MyItem = ListView1.Items.Add("")
            MyItem.Text = "..Non classées"
            MyItem.SubItems.add("")
            MyItem.SubItems.add("0")
        End If
        mySQL_type = "select * from " & vtb_correstype
        rectype = mydb.OpenRecordset(mySQL_type, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not (rectype.BOF And rectype.EOF) Then
            Do While Not rectype.EOF
                ' A null abbreviation becomes an empty sub-item. This keeps the identifier at
                ' sub-item index 2 on every row, which etatBT and BT_Click rely on.
                MyItem = ListView1.Items.Add(Trim(rectype.Fields("nom").Value))
                If Not IsDBNull(rectype.Fields("abreviation").Value) Then
                    MyItem.SubItems.add(rectype.Fields("abreviation").Value)
                Else
                    MyItem.SubItems.add("")
                End If
                MyItem.SubItems.add(Trim(rectype.Fields("Identifiant").Value))
                rectype.MoveNext()
            Loop
        End If
        ' A non-zero count converts to True. The first row is selected before etatBT runs, so the
        ' edit boxes start filled whenever the list has rows.
        If ListView1.Items.Count Then
            ListView1.Items(0).selected = True
        End If
        rectype.Close()
        etatBT()

    End Sub

    Private Sub ListView1_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        If Not g_col = eventArgs.Column Then
            g_col = eventArgs.Column
        End If
        ' The direction toggles no matter which column is clicked. For example, ascending on
        ' column 0 followed by a click on column 1 sorts column 1 descending.
        If (g_sort = 1) Then
            g_sort = 2
            ListView1.ListViewItemSorter = New ListViewItemComparer(eventArgs.Column, SortOrder.Descending)
        Else
            g_sort = 1
            ListView1.ListViewItemSorter = New ListViewItemComparer(eventArgs.Column, SortOrder.Ascending)
        End If

    End Sub

    Private Sub ListView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' Each mouse release in the list resyncs the edit boxes and buttons with the focused row,
        ' discarding unsaved edits.
        etatBT()
    End Sub

    Private Sub nom_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nom.TextChanged
        ' Save and Cancel are enabled only while the name holds non-blank text.
        If Not Trim(nom.Text) = "" Then
            _BT_2.Enabled = True
            _BT_3.Enabled = True
        Else
            _BT_3.Enabled = False
            _BT_2.Enabled = False
        End If
    End Sub

    Private Sub _BT_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _BT_0.Click
        BT_Click(0)
    End Sub

    Private Sub _BT_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _BT_1.Click
        BT_Click(1)
    End Sub

    Private Sub _BT_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _BT_2.Click
        BT_Click(2)
    End Sub

    Private Sub _BT_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _BT_3.Click
        BT_Click(3)
    End Sub
    Private Sub _BT_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _BT_4.Click
        BT_Click(4)
    End Sub

    Private Sub TLP0_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TLP0.Resize
        If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub
        If enresize Then Exit Sub
        ' The Tag caches the last handled size as "height,width". For example, a 300 by 400 panel
        ' stores "300,400", and further resize events at that size return here without redoing
        ' fonts.
        If TLP0.Tag = CStr(TLP0.Height) & "," & TLP0.Width Then Exit Sub
        TLP0.Tag = CStr(TLP0.Height) & "," & TLP0.Width
        TLP0.SuspendLayout()
        Gere_Resize_police(Me, False)
        Dim myfont As String = ListView1.Font.Name
        ' The edit boxes take the list's font name and size, and the labels use the same font two
        ' points larger and bold.
        nom.Font = New System.Drawing.Font(myfont, ListView1.Font.Size)
        Abrev.Font = New System.Drawing.Font(myfont, ListView1.Font.Size)
        _Label1_0.Font = New System.Drawing.Font(myfont, ListView1.Font.Size + 2, FontStyle.Bold)
        _Label1_1.Font = New System.Drawing.Font(myfont, ListView1.Font.Size + 2, FontStyle.Bold)
        TLP0.ResumeLayout()
    End Sub
End Class
