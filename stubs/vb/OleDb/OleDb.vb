' Stand-in for the Jet OLE DB provider (System.Data.OleDb with "provider=microsoft.jet.oledb.4.0"): Mono does
' not implement System.Data.OleDb. The program's `OleDb.` names find this namespace first; a connection opens the
' base named by its "data source" through the DAO stand-in (an SQLite file, Jet SQL translated), an adapter fills a
' DataTable with the rows of its query and, given a command builder, writes the table's changes back to them.
Imports System.Data

Namespace OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly chemin As String
        Private base As DAO.Database

        Public Sub New(ByVal connectionString As String)
            For Each partie As String In connectionString.Split(";"c)
                Dim i As Integer = partie.IndexOf("="c)
                If i > 0 AndAlso partie.Substring(0, i).Trim().Equals("data source", StringComparison.OrdinalIgnoreCase) Then chemin = partie.Substring(i + 1).Trim()
            Next
        End Sub

        Public Sub Open()
            base = New DAO.DBEngine().OpenDatabase(chemin)
        End Sub

        ' The base, opened when the connection is still closed, as an adapter opens its connection.
        Friend Function ouverte() As DAO.Database
            If base Is Nothing Then Open()
            Return base
        End Function

        Public Sub Close()
            If base IsNot Nothing Then base.Close()
            base = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly requete As String
        Private ReadOnly connexion As OleDbConnection
        Friend modifiable As Boolean

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            requete = selectCommandText
            connexion = selectConnection
        End Sub

        ' The adapter holds no connection of its own: the caller's connection is closed by the caller.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' The rows of the query added to the table, with a column for each field; the number of rows added.
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim rs As DAO.Recordset = connexion.ouverte().OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Try
                For Each f As DAO.Field In rs.Fields
                    If Not dataTable.Columns.Contains(f.Name) Then dataTable.Columns.Add(f.Name, GetType(Object))
                Next
                Dim n As Integer = 0
                While Not rs.EOF
                    Dim ligne As DataRow = dataTable.NewRow()
                    For Each f As DAO.Field In rs.Fields
                        ligne(f.Name) = If(f.Value Is Nothing, DBNull.Value, f.Value)
                    Next
                    dataTable.Rows.Add(ligne)
                    ligne.AcceptChanges()
                    n += 1
                    rs.MoveNext()
                End While
                Return n
            Finally
                rs.Close()
            End Try
        End Function

        ' The changes of a table filled by Fill written back through its query, row for record in the same order:
        ' changed rows edited, deleted rows deleted, added rows appended; the number of rows written.
        Public Function Update(ByVal dataTable As DataTable) As Integer
            If Not modifiable Then Throw New InvalidOperationException("Update requires a valid UpdateCommand.")
            Dim rs As DAO.Recordset = connexion.ouverte().OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim n As Integer = 0
            Try
                For Each ligne As DataRow In dataTable.Rows
                    If ligne.RowState = DataRowState.Added Then Continue For
                    If ligne.RowState = DataRowState.Modified Then
                        rs.Edit()
                        ecrire(rs, ligne)
                        rs.Update()
                        n += 1
                    ElseIf ligne.RowState = DataRowState.Deleted Then
                        rs.Delete()
                        n += 1
                    End If
                    rs.MoveNext()
                Next
                For Each ligne As DataRow In dataTable.Rows
                    If ligne.RowState <> DataRowState.Added Then Continue For
                    rs.AddNew()
                    ecrire(rs, ligne)
                    rs.Update()
                    n += 1
                Next
            Finally
                rs.Close()
            End Try
            dataTable.AcceptChanges()
            Return n
        End Function

        Private Shared Sub ecrire(ByVal rs As DAO.Recordset, ByVal ligne As DataRow)
            For Each c As DataColumn In ligne.Table.Columns
                If Not Equals(ligne(c, DataRowVersion.Current), If(ligne.HasVersion(DataRowVersion.Original), ligne(c, DataRowVersion.Original), DBNull.Value)) Then
                    rs.Fields(c.ColumnName).Value = If(IsDBNull(ligne(c)), Nothing, ligne(c))
                End If
            Next
        End Sub
    End Class

    ' Makes an adapter able to write its table's changes back (Update).
    Public Class OleDbCommandBuilder
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            adapter.modifiable = True
        End Sub
    End Class

End Namespace
