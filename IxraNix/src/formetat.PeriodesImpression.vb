' Lists rows of the PAIEMENT table over a chosen date range, shows details of the selected row,
' and prints a ListView as a report. A timer tick reads the two date boxes, builds a Jet SQL
' filter, fills a DataTable through OLE DB and binds it to DBGrid1. Entering a row then re-reads
' that payment through the DAO connection mydbc and fills the detail labels and l_NOVISITE. The
' period check boxes preset the date boxes and record the choice in Filenameini. SSPanel2 also
' acts as a flag: it stays empty while the grid reloads, so row-entry handling is skipped.
Imports VB = Microsoft.VisualBasic

Partial Friend Class formetat
    Inherits System.Windows.Forms.Form

    Friend WithEvents SSPanel2 As System.Windows.Forms.Label

    Private Sub Timer5_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer5.Tick
        ' Switched off first so each enabling of the timer triggers one reload.
        Timer5.Enabled = False
        Dim l_datestring As String
        Dim l_where As String
        ' Cleared before rebinding so DBGrid1_RowEnter, which exits on an empty SSPanel2, ignores
        ' row events raised while the new DataSource is attached; it is filled again once the row
        ' count is known.
        SSPanel2.Text = ""
        l_where = ""

        ' A bound is used only when its box is non-empty and its fore colour's OLE value is not
        ' 192; either bound may be absent, giving an open-ended range.
        If Text9.Text <> "" And System.Drawing.ColorTranslator.ToOle(Text9.ForeColor) <> 192 Then
            ' Reorders the dd/MM/yyyy text to month/day/year, the order Jet reads inside #
            ' literals: characters 4-5 give the month, 1-2 the day, the last four the year; any #
            ' typed in is stripped.
            l_datestring = Mid(Text9.Text, 4, 2) & "/" & VB.Left(Text9.Text, 2) & "/" & VB.Right(Text9.Text, 4)
            l_where = l_where & "((PAIEMENT.DateVISITE) >=  #" & Trim(Replace(l_datestring, "#", "")) & "#)"
        End If
        If Text10.Text <> "" And System.Drawing.ColorTranslator.ToOle(Text10.ForeColor) <> 192 Then
            If l_where <> "" Then l_where = l_where & " and "
            l_datestring = Mid(Text10.Text, 4, 2) & "/" & VB.Left(Text10.Text, 2) & "/" & VB.Right(Text10.Text, 4)
            l_where = l_where & "((PAIEMENT.DateVISITE) <=  #" & Trim(Replace(l_datestring, "#", "")) & "#)"
        End If

        ' With no bound the query has no where clause and returns every payment.
        If l_where <> "" Then l_where = " where " & l_where
        DBGrid1.Tag = "select * from paiement " & l_where & " order by PAIEMENT.DateVISITE DESC"
        Dim l_dbc As OleDb.OleDbConnection
        Dim l_dbadp As OleDb.OleDbDataAdapter
        Dim l_dt As DataTable = Nothing
        l_dbc = New OleDb.OleDbConnection("provider=microsoft.jet.oledb.4.0;data source=" & Declaration.varpathdbc)
        l_dbc.Open()
        l_dbadp = New OleDb.OleDbDataAdapter(DBGrid1.Tag, l_dbc)
        l_dt = New DataTable
        ' The connection is opened before the Try; the Finally disposes adapter and connection
        ' whether or not Fill succeeds.
        Try
            l_dbadp.Fill(l_dt)
        Finally
            l_dbadp.Dispose()
            l_dbc.Dispose()
        End Try

        DBGrid1.DataSource = l_dt

        grid1.Clear()
        DBGrid1.ForeColor = Color.Black
        DBGrid1.DefaultCellStyle.BackColor = Color.LightCyan
        DBGrid1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSteelBlue

        If (DBGrid1.RowCount > 0) Then
            If DBGrid1.RowCount = 1 Then
                SSPanel2.Text = DBGrid1.RowCount & " ligne d'enregistrement de comptabilisation"
            Else
                SSPanel2.Text = DBGrid1.RowCount & " lignes d'enregistrements de comptabilisation"
            End If

            Command3.Enabled = True
            Command5.Enabled = True
            ' Toggling row 0's selection around a focus change leaves the grid focused with row 0
            ' selected; SSPanel2 is already set, so DBGrid1_RowEnter now does its full work for
            ' any row entered.
            DBGrid1.Rows(0).Selected = False
            Text10.Focus()
            DBGrid1.Rows(0).Selected = True

            DBGrid1.Focus()

        Else
            Command3.Enabled = False
            Command5.Enabled = False
            SSPanel2.Text = "Aucune ligne d'enregistrement de comptabilisation"
        End If

        ' Relies on column index 7 of the select * result, so changing the table's column order
        ' changes the sort key.
        DBGrid1.Sort(DBGrid1.Columns(7), System.ComponentModel.ListSortDirection.Descending) ' DateVISITE Descending

        ' Column sizing is handed to loadsizecol_datagrid with this form's name and the
        ' DBG1_cols_width key, after the data and sort are in place.
        x = loadsizecol_datagrid(DBGrid1, Me.Name, "DBG1_cols_width")

    End Sub
    ''' <summary>
    ''' Each of the three check boxes rebuilds the cheque list through loadlistviewcheque.
    ''' </summary>
    Private Sub Check3D1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check3D1.Click
        loadlistviewcheque()
    End Sub
    Private Sub Check3D2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check3D2.Click
        loadlistviewcheque()
    End Sub
    Private Sub Check3D3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check3D3.Click
        loadlistviewcheque()
    End Sub
    Private Sub Checkregle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Checkregle.Click
        ' Skips the reload while TLP0's column 1 is collapsed to zero width, the state in which
        ' TLP0_Resize hides Panelreglement.
        If TLP0.ColumnStyles(1).Width = 0 Then Exit Sub
        loadlistviewreglement()

    End Sub

    Private Sub Frame3D11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Frame3D11.Click
        loadlistviewreglement()
    End Sub
    ''' <summary>
    ''' Builds one print-column descriptor per ListView column, fills report options from INI files
    ''' and passes everything to CPrintGrid.PrintGrid; Preview selects printing or previewing.
    ''' Headers and title come from mi_fichierini, orientation and zoom from Filenameini.
    ''' </summary>
    Private Sub PrintOrPreviewListView(ByVal Preview As CPrintReportString.PrintPreview, ByVal l_ListView As ListView, ByVal mi_fichierini As String)
        Dim nb_colonnes As Integer
        Dim i As Integer
        Dim oprintreport As CPrintReportString.CPrintGrid
        Dim oColl As CPrintReportString.PrintListViewCollection
        Dim opticonpaysage As CPrintReportString.PrintOptions
        Dim oCol As CPrintReportString.PrintStructureListView
        Dim colStr As String
        Dim titre As String
        Dim res As Integer
        Dim l_space As String
        ' declare
        oColl = New CPrintReportString.PrintListViewCollection
        ' fin declare
        colStr = ""
        l_space = ""
        nb_colonnes = l_ListView.Columns.Count - 1
        For i = 0 To nb_colonnes
            ' A column with header text gets a print width equal to the header's length; l_space
            ' is empty, so no padding is added.
            If l_ListView.Columns(i).Text <> "" Then
                oCol = New CPrintReportString.PrintStructureListView
                With oCol
                    .Column = i
                    .NumberDataColumnChars = Len(l_ListView.Columns(i).Text)
                    .Alignment = l_ListView.Columns(i).TextAlign
                    .PrintColumnWidth = Len(l_ListView.Columns(i).Text & l_space)
                End With
                oColl.Add(oCol)
                colStr = colStr & l_ListView.Columns(i).Text & l_space
            Else
                oCol = New CPrintReportString.PrintStructureListView
                With oCol
                    .Column = i
                    ' A headerless column's pixel width becomes characters: for 200,
                    ' Int(200/8)+Int(200/100) = 25+2 = 27, reduced to 26 by the next line, while
                    ' PrintColumnWidth becomes 200/8 = 25.
                    .NumberDataColumnChars = VB.Int(l_ListView.Columns(i).Width / 8) + VB.Int(l_ListView.Columns(i).Width / 100)
                    If .NumberDataColumnChars > 0 Then .NumberDataColumnChars = .NumberDataColumnChars - 1
                    .Alignment = l_ListView.Columns(i).TextAlign
                    .PrintColumnWidth = l_ListView.Columns(i).Width / 8
                End With
                oColl.Add(oCol)
                colStr = colStr & l_ListView.Columns(i).Text & l_space
            End If
        Next i
        ' titre
        opticonpaysage = New CPrintReportString.PrintOptions()
        With opticonpaysage
            titre = Space(255)
            ' GetPrivateProfileString writes into the space-filled buffer and returns the count of
            ' characters copied, so Left(titre, res) keeps just the value; a missing key returns 0
            ' and gives an empty header.
            res = GetPrivateProfileString("impressions", "entetel4", "", titre, 250, mi_fichierini)
            colStr = VB.Left(titre, res)
            .ColHdr1 = colStr
            ' version nouvelle ligne
            res = GetPrivateProfileString("impressions", "entetel7", "", titre, 250, mi_fichierini)
            colStr = VB.Left(titre, res)
            ' The second header line is set only when entetel7 has a value.
            If colStr <> "" Then .ColHdr2 = "N° de compte : " & colStr
            titre = Space(255)
            res = GetPrivateProfileString("impressions", "titreetat", "", titre, 250, mi_fichierini)
            .Title = VB.Left(titre, res)
            titre = Space(255)
            res = GetPrivateProfileString("impressions", "entetel2", "", titre, 250, mi_fichierini)
            .SubTitle1 = VB.Left(titre, res)
        End With
        res = GetPrivateProfileInt("comptabilisation", "printpaysage", 0, Filenameini)
        ' Only the value 1 selects landscape with CPL80; 0, the default when the key is absent, or
        ' any other value gives portrait with CPL120.
        If res = 1 Then
            opticonpaysage.Portrait = CPrintReportString.PrintOrientation.Landscape
            opticonpaysage.CharsPerLine = CPrintReportString.CharsPerLine.CPL80
        Else
            opticonpaysage.Portrait = CPrintReportString.PrintOrientation.Portrait
            opticonpaysage.CharsPerLine = CPrintReportString.CharsPerLine.CPL120
        End If
        ' zoom
        titre = Space(255)
        ' The zoom goes to the shared g_zoom, defaulting to the text 1 when the key is missing.
        res = GetPrivateProfileString("comptabilisation", "previewZoom", "1", titre, 250, Filenameini)
        g_zoom = VB.Left(titre, res)
        opticonpaysage.Boxed = True
        opticonpaysage.LeftMarginExtender = CPrintReportString.MarginExtender.OneQuarterInch
        opticonpaysage.RightMarginExtender = CPrintReportString.MarginExtender.None
        opticonpaysage.TopMarginExtender = CPrintReportString.MarginExtender.OneHalfInch
        opticonpaysage.BottomMarginExtender = CPrintReportString.MarginExtender.OneHalfInch
        opticonpaysage.PrintOrPreview = Preview
        oprintreport = New CPrintReportString.CPrintGrid
        Call oprintreport.PrintGrid(l_ListView, oColl, opticonpaysage, False)
    End Sub


    Private Sub Label16_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label16.TextChanged
        ' BTvisu is shown for any Label16 text except exactly Aucune.
        If Label16.Text = "Aucune" Then
            BTvisu.Visible = False
        Else
            BTvisu.Visible = True
        End If
    End Sub

    Private Sub formetat_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Size, position, window state and the back colour as an OLE value are saved under
        ' FormEtat on close.
        savesize(Me.Width, Me.Height, Me.Top, Me.Left, Me.WindowState, System.Drawing.ColorTranslator.ToOle(Me.BackColor), "FormEtat")
    End Sub

    Private Sub grid1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The three columns split the width 4:1:1; at 600 pixels this gives 396, 100 and 100,
            ' and the empty Catch ignores grids with fewer than three columns.
            grid1.Columns.Item(0).Width = 2 / 3 * grid1.Width - 4
            grid1.Columns.Item(1).Width = 1 / 6 * grid1.Width
            grid1.Columns.Item(2).Width = 1 / 6 * grid1.Width
        Catch ex As Exception
        End Try

    End Sub

    Private Sub formetat_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub CheckBox_periode1_Click(sender As Object, e As EventArgs) Handles CheckBox_periode1.Click
        ' Forcing Checked back to True means a click never clears the box; only the other box's
        ' CheckedChanged clears it, so the pair behaves like radio buttons.
        CheckBox_periode1.Checked = True
    End Sub

    Private Sub CheckBox_periode2_Click(sender As Object, e As EventArgs) Handles CheckBox_periode2.Click
        CheckBox_periode2.Checked = True
    End Sub

    Private Sub Text9_KeyDown(sender As Object, e As KeyEventArgs) Handles Text9.KeyDown

    End Sub

    Private Sub CheckBox_periode1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_periode1.CheckedChanged
        ' Ignores the unchecking caused by the other box, so only the newly checked box resets the
        ' dates.
        If CheckBox_periode1.Checked = False Then Exit Sub
        CheckBox_periode2.Checked = False
        ' Both bounds become today, and 1 is stored under FormEtatSuppr/date.
        Text10.Text = Now.ToString("dd/MM/yyyy")
        Text9.Text = Now.ToString("dd/MM/yyyy")
        x = WritePrivateProfileString("FormEtatSuppr", "date", "1", Filenameini)
    End Sub

    Private Sub CheckBox_periode2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_periode2.CheckedChanged
        If CheckBox_periode2.Checked = False Then Exit Sub
        CheckBox_periode1.Checked = False
        Text10.Text = Now.ToString("dd/MM/yyyy")
        ' The start becomes the first of January of the current year; with day and month both 01
        ' the text parses the same in either date order. The choice is stored as 0.
        Text9.Text = Convert.ToDateTime("01/01/" & Now.ToString("yyyy")).ToString("dd/MM/yyyy")
        x = WritePrivateProfileString("FormEtatSuppr", "date", "0", Filenameini)
    End Sub

    Private Sub DBGrid1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DBGrid1.RowEnter
        ' Selecting on entry makes SelectedRows(0) below the entered row.
        DBGrid1.Rows(e.RowIndex).Selected = True
        If SSPanel2.Text = "" Then Exit Sub
        Label34.Text = ""
        Label43.Text = ""
        Label45.Text = ""
        ' Details are cleared first so a missing record or null fields leave them empty rather
        ' than showing the previous row.
        l_NOVISITE = ""
        If DBGrid1.RowCount = 0 Then
            Command3.Enabled = False
            Command5.Enabled = False
        Else
            If IsDate(Text10.Text) Then
                ' Command5 is enabled when the end date's year differs from the current one; this
                ' branch never disables it.
                If Convert.ToDateTime(Text10.Text).ToString("yyyy") <> Now.ToString("yyyy") Then _
                    Command5.Enabled = True
            End If
            Command3.Enabled = True
            Dim mrc As DAO.Recordset
            If DBGrid1.SelectedRows.Count = 0 Then Exit Sub
            With DBGrid1.SelectedRows(0)
                ' The payment is re-read by IDENTPAIEMENT through mydbc as a read-only snapshot.
                Msg = "select * from paiement where identpaiement = " & Trim(.Cells("IDENTPAIEMENT").Value)
                mrc = mydbc.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            End With
            If Not (mrc.BOF And mrc.EOF) Then
                If Not IsDBNull(mrc.Fields("Datepaiement").Value) Then
                    If Trim(mrc.Fields("Datepaiement").Value) <> "" Then Label34.Text = Convert.ToDateTime(mrc.Fields("Datepaiement").Value).ToString("dd/MM/yyyy")
                End If
                If Not IsDBNull(mrc.Fields("PAYEUR").Value) AndAlso mrc.Fields("PAYEUR").Value <> "" _
                       Then Label43.Text = mrc.Fields("PAYEUR").Value
                If Not IsDBNull(mrc.Fields("Patient").Value) AndAlso mrc.Fields("Patient").Value <> "" _
                       Then Label45.Text = mrc.Fields("Patient").Value
                ' l_NOVISITE is set before MAJlist1 runs and stays empty when no record matches.
                l_NOVISITE = mrc.Fields("NOVISITE").Value
            End If
            mrc.Close()
            MAJlist1()

        End If
    End Sub
    Private Sub TLP0_Resize(sender As Object, e As EventArgs) Handles TLP0.Resize
        If TLP0.ColumnStyles(1).Width = 0 Then
            Panelreglement.Visible = False
        Else
            Panelreglement.Visible = True
        End If
    End Sub

    Private Sub grid1_SizeChanged(sender As Object, e As EventArgs) Handles grid1.SizeChanged
        ' Same 4:1:1 split as grid1_Resize, guarded by a column count instead of a Catch; at 600
        ' pixels it gives 398, 99 and 99.
        If grid1.Columns.Count > 2 Then
            grid1.Columns.Item(0).Width = 2 / 3 * grid1.Width - 2
            grid1.Columns.Item(1).Width = 1 / 6 * grid1.Width - 1
            grid1.Columns.Item(2).Width = 1 / 6 * grid1.Width - 1
        End If
    End Sub
End Class
