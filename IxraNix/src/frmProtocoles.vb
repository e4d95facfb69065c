Imports Teleservices
Imports Teleservices.UpgradeSupport
Imports System.DBNull

''' <summary>
''' Form that edits a grid of protocol rows (inclusion date, protocol type, coordinator) for one
''' patient identifier. It reads the rows from the Protocoles table and writes them back by deleting
''' and re-inserting them inside a transaction.
''' </summary>
Public Class frmProtocoles

    ''' <summary>
    ''' Patient identifier given to the constructor; it is put into every query filter and stored in
    ''' the identifiant field of each saved row.
    ''' </summary>
    Dim ident As Double
    Dim _mydb As DAO.Database
    ''' <summary>
    ''' A single date picker shared by all rows of column 0; it floats over the grid and is moved
    ''' onto the clicked cell rather than being a grid column.
    ''' </summary>
    Dim dtp As New DateTimePicker

    Public Const KEY_DELETE As Integer = 46

    ''' <summary>
    ''' ident and _mydb are set before anything reads them. The combo lists of columns 1 and 2 are
    ''' filled here, before the Load event fills the rows, so stored values can match a list item.
    ''' </summary>
    Public Sub New(ByRef db As DAO.Database, ByVal identPat As Double)

        ' Cet appel est requis par le concepteur Windows Form.
        Me.ident = identPat
        _mydb = db

        InitializeComponent()

        ' Ajoutez une initialisation dans la fonction InitializeComponent().
        Me.KeyPreview = True 'needed for the form to respond to the KeyDown event of a control that does not have a KeyDown event

        ' As a child of the grid, the picker's Location is relative to the grid, which is the same
        ' frame as the rectangles from GetCellDisplayRectangle.
        DataGridView1.Controls.Add(dtp)
        dtp.Visible = False
        dtp.Format = DateTimePickerFormat.[Short]
        dtp.Font = DataGridView1.DefaultCellStyle.Font
        AddHandler dtp.TextChanged, AddressOf dtp_TextChange

        chargerTypesProtocoles()

        ' Each matching record adds "nom prenom" to the coordinator column, so the list holds the
        ' doctors linked to this patient through medtraitant; repeated names are added as they
        ' come.
        Dim rs As DAO.Recordset = _mydb.OpenRecordset("select * from medtraitant INNER JOIN confrere ON medtraitant.identconfrere = confrere.identconfrere where identgene=" & ident & "")
        Dim combo As DataGridViewComboBoxColumn
        While (Not rs.EOF())
            combo = CType(DataGridView1.Columns.Item(2), DataGridViewComboBoxColumn)
            combo.Items.Add(rs.Fields("nom").Value & " " & rs.Fields("prenom").Value)
            rs.MoveNext()
        End While
        rs.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the protocol-type list of column 1 from TypeProtocole; clearing first keeps repeat
    ''' calls from duplicating entries.
    ''' </summary>
    Sub chargerTypesProtocoles()
        Dim combo As DataGridViewComboBoxColumn = CType(DataGridView1.Columns.Item(1), DataGridViewComboBoxColumn)
        combo.Items.Clear()
        Dim rs As DAO.Recordset = _mydb.OpenRecordset("select * from TypeProtocole")
        While (Not rs.EOF())
            combo.Items.Add(rs.Fields("nom").Value)
            rs.MoveNext()
        End While
        rs.Close()
    End Sub
    ''' <summary>
    ''' Copies the picker's text into the current cell only when that cell is in the date column, so
    ''' the picker cannot overwrite another column.
    ''' </summary>
    Private Sub dtp_TextChange(sender As Object, e As EventArgs)
        If DataGridView1.CurrentCell IsNot Nothing AndAlso DataGridView1.CurrentCell.ColumnIndex = 0 Then
            DataGridView1.CurrentCell.Value = Me.dtp.Text
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The form stays open when saving fails, so the edits are kept.
        If sauvegardeGrille() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid and adds one row per stored protocol of this patient; cells receive the raw
    ''' field values.
    ''' </summary>
    Private Sub rafraichirListe()
        DataGridView1.Rows.Clear()
        Dim x As Integer
        Dim rs As DAO.Recordset = _mydb.OpenRecordset("select * from Protocoles where identifiant = " & ident, DAO.RecordsetTypeEnum.dbOpenDynaset)
        While (Not rs.EOF())
            x = DataGridView1.Rows.Add()
            With DataGridView1.Rows(x)
                .Cells(0).Value = rs.Fields("DateInclusion").Value
                .Cells(1).Value = rs.Fields("NomProtocole").Value
                .Cells(2).Value = rs.Fields("Coordinateur").Value
            End With
            rs.MoveNext()
        End While
        rs.Close()
        Me.Refresh()
    End Sub
    Private Sub ListeDerniersPatientsDMP_Load(sender As Object, e As EventArgs) Handles Me.Load
        rafraichirListe()
    End Sub
    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs)

    End Sub
    ''' <summary>
    ''' Inserts one grid row as a new Protocoles record. A row is skipped only when every cell is
    ''' Nothing, as in the untouched new-row placeholder; a row with a single filled cell is still
    ''' saved, with the other fields set from empty cells.
    ''' </summary>
    Sub sauvegardeRow(ByRef row As DataGridViewRow)
        Dim empty As Boolean = True
        For i As Integer = 0 To row.Cells.Count - 1
            If row.Cells(i).Value IsNot Nothing Then
                empty = False
                Exit For
            End If
        Next
        If Not empty Then
            Dim rs As DAO.Recordset = _mydb.OpenRecordset("select * from Protocoles")
            rs.AddNew()
            rs.Fields("DateInclusion").Value = row.Cells(0).Value
            rs.Fields("NomProtocole").Value = row.Cells(1).Value
            rs.Fields("Coordinateur").Value = row.Cells(2).Value
            rs.Fields("identifiant").Value = ident
            rs.Update()
            rs.Close()
        Else
            empty = empty
        End If
    End Sub
    ''' <summary>
    ''' Replaces all of the patient's records: delete, then re-insert every grid row. On any
    ''' exception the delete is rolled back, the message is shown and False is returned; True comes
    ''' only after the commit.
    ''' </summary>
    Function sauvegardeGrille() As Boolean
        DAODBEngine_definst.BeginTrans()
        Try
            _mydb.Execute("delete * from Protocoles where identifiant=" & ident)
            For Each row As DataGridViewRow In DataGridView1.Rows
                sauvegardeRow(row)
            Next
        Catch ex As Exception
            DAODBEngine_definst.Rollback()
            MsgBox(ex.Message)
            Return False
        End Try
        DAODBEngine_definst.CommitTrans()
        Return True
    End Function
    ''' <summary>
    ''' Hides the picker on scroll, since its fixed position would no longer line up with the cell.
    ''' </summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DataGridView1.Scroll
        dtp.Visible = False
    End Sub

    ''' <summary>
    ''' Sizes and places the picker over the clicked date cell; a click in any other column hides
    ''' it.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.ColumnIndex = 0 Then
            Dim oRectangle As Rectangle = DataGridView1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
            dtp.Size = New Size(oRectangle.Width, oRectangle.Height)
            dtp.Location = New Point(oRectangle.X, oRectangle.Y)
            dtp.Visible = True
        Else
            dtp.Visible = False
        End If
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub

    Private Sub DataGridView1_DefaultValuesNeeded(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles DataGridView1.DefaultValuesNeeded
    End Sub

    ''' <summary>
    ''' In the two combo columns, the editing ComboBox accepts typed text (DropDown) when
    ''' SelectedIndex is -1 or 0, and is a fixed list otherwise, e.g. index 2 gives DropDownList.
    ''' The handler is removed before it is added so that repeated edits attach it only once.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        If ((DataGridView1.CurrentCell.ColumnIndex() = 1) Or (DataGridView1.CurrentCell.ColumnIndex() = 2)) Then
            Dim combo As ComboBox = TryCast(e.Control, ComboBox)
            If Not combo Is Nothing Then
                combo.DropDownStyle = CInt(IIf(combo.SelectedIndex <= 0, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList))
                RemoveHandler combo.SelectedIndexChanged, AddressOf Cb_SelectedIndexChanged
                AddHandler combo.SelectedIndexChanged, AddressOf Cb_SelectedIndexChanged
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule while the selection changes, but only index 0 is tested here, so index -1 gives
    ''' DropDownList.
    ''' </summary>
    Private Sub Cb_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim combo As ComboBox = TryCast(sender, ComboBox)
        If Not combo Is Nothing Then
            combo.DropDownStyle = CInt(IIf(combo.SelectedIndex = 0, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList))
        End If
    End Sub
    ''' <summary>
    ''' Accepts typed text that is not in the list: adds it to this cell's own items, commits the
    ''' pending edit and sets the cell value, so the grid keeps the new entry. Empty text is
    ''' ignored.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If ((e.ColumnIndex() = 1) Or (e.ColumnIndex() = 2)) Then
            Dim cb As DataGridViewComboBoxCell = CType(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewComboBoxCell)
            Dim isCombo As Boolean = cb IsNot Nothing
            'does current cell inherit from combobox cell ?
            If (isCombo And e.FormattedValue.ToString().Length > 0 And Not cb.Items.Contains(e.FormattedValue)) Then
                cb.Items.Add(e.FormattedValue)
                If (DataGridView1.IsCurrentCellDirty) Then
                    DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
                End If
                cb.Value = e.FormattedValue
            End If
        End If
    End Sub
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridView1.KeyDown
    End Sub
    ''' <summary>
    ''' Reloads the type list after the dialog closes so new types can be chosen; values already in
    ''' cells are left as they are.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogTypeProtocole.ShowDialog()
        chargerTypesProtocoles()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If (DataGridView1.CurrentCell.ColumnIndex() = 0) Then

        End If
    End Sub
End Class
