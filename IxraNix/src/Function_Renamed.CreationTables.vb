' Brings the shared DAO database mydb up to the schema the program expects: one routine adds any
' missing columns to S_LigneOrdo, and three routines each create a new table and then index it.
' Each table is created inside a DBEngine transaction that is committed before indexing starts, so
' a failure while indexing leaves the table in place. The index step branches on
' structures_publiques_generales.g_SQL. When it is set, a CREATE NONCLUSTERED INDEX statement is
' sent through ADO.NET using the connection string that getSqlBaseConnectionString cuts out of
' g_SQL_path; otherwise a DAO primary index is built on the table definition. Errors in the
' creation routines are caught, reported with a message box and not rethrown.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports DMPa
Imports System.Data.SqlClient
Imports System


Partial Module Function_Renamed

    ''' <summary>
    ''' Adds each listed column to S_LigneOrdo only when checkFieldExist returns False, so running
    ''' the routine again adds nothing twice. Each block fetches the TableDef from mydb again, so
    ''' the blocks do not depend on one another.
    ''' </summary>
    Private Sub Ajout_champs_LigneOrdo()

        Dim TD As DAO.TableDef
        Dim FDn As DAO.Field

        ' Three-character text column. Required = False keeps rows already in the table valid even
        ' though they get no value for the new column.
        If Not checkFieldExist("motifnonsubstitution", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("motifnonsubstitution")
            FDn.Type = DAO.DataTypeEnum.dbText
            FDn.Size = 3
            FDn.Required = False
            FDn.DefaultValue = ""
            ' Refreshing Fields first makes Append work against the table's current column list.
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            ' Refreshing TableDefs makes the new column visible to later reads of mydb.TableDefs,
            ' including the next existence check in this routine.
            mydb.TableDefs.Refresh()

        End If

        If Not checkFieldExist("RTU", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("RTU")
            ' This and the following Boolean flag blocks differ only in the column name: optional,
            ' with a default of False. Copy one of them to add another flag.
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        If Not checkFieldExist("PosoManu", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("PosoManu")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        If Not checkFieldExist("TrtAntiBio", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("TrtAntiBio")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        If Not checkFieldExist("HAMM", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("HAMM")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        If Not checkFieldExist("MEX", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("MEX")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        If Not checkFieldExist("PR", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("PR")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        If Not checkFieldExist("NonRemb", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("NonRemb")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        If Not checkFieldExist("HN", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("HN")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        ' codeLPP is capped at seven characters, so longer codes will not fit this column.
        If Not checkFieldExist("codeLPP", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("codeLPP")
            FDn.Type = DAO.DataTypeEnum.dbText
            FDn.Size = 7
            FDn.Required = False
            FDn.DefaultValue = ""
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        ' libelleLPP is a Memo column, so unlike the text columns it takes no Size.
        If Not checkFieldExist("libelleLPP", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("libelleLPP")
            FDn.Type = DAO.DataTypeEnum.dbMemo
            FDn.Required = False
            FDn.DefaultValue = ""
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        ' HN is tested a second time. Once the earlier block has added it, this test finds it and
        ' the block is skipped.
        If Not checkFieldExist("HN", "S_LigneOrdo", mydb) Then

            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("HN")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()

        End If

        ' From here the blocks use the same flag pattern without blank lines; the behaviour is
        ' identical.
        If Not checkFieldExist("AAC", "S_LigneOrdo", mydb) Then
            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("AAC")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()
        End If

        If Not checkFieldExist("BIO", "S_LigneOrdo", mydb) Then
            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("BIO")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()
        End If

        If Not checkFieldExist("PRO", "S_LigneOrdo", mydb) Then
            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("PRO")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()
        End If

        If Not checkFieldExist("AAP", "S_LigneOrdo", mydb) Then
            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("AAP")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()
        End If

        If Not checkFieldExist("ABS", "S_LigneOrdo", mydb) Then
            TD = mydb.TableDefs("S_LigneOrdo")
            FDn = TD.CreateField("ABS")
            FDn.Type = DAO.DataTypeEnum.dbBoolean
            FDn.Required = False
            FDn.DefaultValue = False
            TD.Fields.Refresh()
            TD.Fields.Append(FDn)

            mydb.TableDefs.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Returns the part of g_SQL_path after the first closing brace, minus its first character. For
    ''' example, "{abc};Data Source=srv" splits into "{abc" and ";Data Source=srv", and Substring(1)
    ''' gives "Data Source=srv". Text after a second brace is dropped.
    ''' </summary>
    Public Function getSqlBaseConnectionString() As String

        Dim arr() As String = g_SQL_path.Split("}")
        ' With no brace in g_SQL_path the split gives one element, and an empty string is
        ' returned.
        If (arr.Length < 2) Then
            Return ""
        Else
            ' If g_SQL_path ends with the brace, arr(1) is empty and Substring(1) throws.
            Return arr(1).Substring(1)
        End If

    End Function

    ''' <summary>
    ''' Creates DocumentsInvisibles with id_table (16-bit Integer), index_dans_table (Long) and
    ''' consultant (text, 20), then indexes the pair id_table and index_dans_table.
    ''' </summary>
    Private Sub CreerTableDocumentsInvisibles()
        ' Records whether the transaction is still open, so the Catch block rolls back only before
        ' CommitTrans. After the commit, a failure while indexing leaves the table committed.
        Dim l_transactionOuverte As Boolean = False
        Try

            Dim l_db As DAO.Database
            Dim l_tableDef As DAO.TableDef
            Dim l_fieldDef As DAO.Field
            l_tableDef = New DAO.TableDef
            l_fieldDef = New DAO.Field

            ' BeginTrans, CommitTrans and Rollback all go through the same default DBEngine object
            ' and must stay paired on it.
            Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
            l_transactionOuverte = True
            l_db = mydb

            ' Création de la structure de la table
            l_tableDef = l_db.CreateTableDef("DocumentsInvisibles")

            l_fieldDef = l_tableDef.CreateField("id_table", DAO.DataTypeEnum.dbInteger)
            l_tableDef.Fields.Append(l_fieldDef)
            l_fieldDef = l_tableDef.CreateField("index_dans_table", DAO.DataTypeEnum.dbLong)
            l_tableDef.Fields.Append(l_fieldDef)
            l_fieldDef = l_tableDef.CreateField("consultant", DAO.DataTypeEnum.dbText, 20)
            l_tableDef.Fields.Append(l_fieldDef)

            ' Appending the TableDef is what creates the table in mydb. If a table with this name
            ' already exists, DAO raises an error, which reaches the Catch block while the
            ' transaction is still open.
            l_db.TableDefs.Append(l_tableDef)

            Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            l_transactionOuverte = False

            If structures_publiques_generales.g_SQL Then

                ' The connection opens just before the command runs, and Using disposes both even
                ' if ExecuteNonQuery throws.
                Using connection As New SqlConnection(getSqlBaseConnectionString())
                ' The embedded "], [" makes one bracketed name expand into two columns: the
                ' statement reads ([id_table], [index_dans_table] ASC), which is a composite index
                ' on both.
                Dim FieldName = "id_table], [index_dans_table"
                Dim IndexName = "idx_composite"
                Dim TableName = "DocumentsInvisibles"
                ' Every creation routine uses the name idx_composite. SQL Server scopes index
                ' names to their table, so the routines do not clash. The statement builds a plain
                ' nonclustered index, not a unique index or primary key.
                Dim strSQL = "CREATE NONCLUSTERED INDEX [" & IndexName & "] ON " & TableName & " ([" & FieldName & "] ASC) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                Using cmd As SqlCommand = New SqlCommand(strSQL, connection)

                connection.Open()
                cmd.ExecuteNonQuery()
                End Using
                End Using
            Else

                ' On the DAO path the pair id_table and index_dans_table becomes the primary key,
                ' so duplicate pairs and nulls in either column are refused. The index itself is
                ' named id_table.
                Dim l_Index As DAO.Index
                l_Index = l_tableDef.CreateIndex("id_table")
                l_Index.Primary = True
                l_Index.Fields.Append(l_Index.CreateField("id_table"))
                l_Index.Fields.Append(l_Index.CreateField("index_dans_table"))
                l_tableDef.Indexes.Append(l_Index)

            End If

        Catch ex As Exception

            ' The message replaces the exception, which is not rethrown, so a caller cannot tell
            ' whether the table or only its index failed.
            If l_transactionOuverte Then Teleservices.UpgradeSupport.DAODBEngine_definst.Rollback()
            MsgBox("Impossible de créer table DocumentsInvisibles.")

        End Try

    End Sub


    ''' <summary>
    ''' Follows the same steps as CreerTableDocumentsInvisibles for TypeProtocole, which holds a
    ''' 100-character name and a Memo text.
    ''' </summary>
    Private Sub CreerTableTypeProtocole()
        Dim l_transactionOuverte As Boolean = False
        Try

            Dim l_db As DAO.Database
            Dim l_tableDef As DAO.TableDef
            Dim l_fieldDef As DAO.Field
            l_tableDef = New DAO.TableDef
            l_fieldDef = New DAO.Field

            Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
            l_transactionOuverte = True
            l_db = mydb

            ' Création de la structure de la table
            l_tableDef = l_db.CreateTableDef("TypeProtocole")

            l_fieldDef = l_tableDef.CreateField("nom", DAO.DataTypeEnum.dbText, 100)
            ' AllowZeroLength lets a blank value be stored as an empty string rather than only as
            ' Null.
            l_fieldDef.AllowZeroLength = True : l_tableDef.Fields.Append(l_fieldDef)
            l_fieldDef = l_tableDef.CreateField("TexteProtocole", DAO.DataTypeEnum.dbMemo)
            l_fieldDef.AllowZeroLength = True : l_tableDef.Fields.Append(l_fieldDef)

            l_db.TableDefs.Append(l_tableDef)

            Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            l_transactionOuverte = False

            If structures_publiques_generales.g_SQL Then

                Using connection As New SqlConnection(getSqlBaseConnectionString())
                Dim FieldName = "nom"
                Dim IndexName = "idx_composite"
                Dim TableName = "TypeProtocole"
                ' The SQL path indexes nom without uniqueness, while the DAO path below makes nom
                ' the primary key, so duplicate names are accepted on one path and refused on the
                ' other.
                Dim strSQL = "CREATE NONCLUSTERED INDEX [" & IndexName & "] ON " & TableName & " ([" & FieldName & "] ASC) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                Using cmd As SqlCommand = New SqlCommand(strSQL, connection)

                connection.Open()
                cmd.ExecuteNonQuery()
                End Using
                End Using

            Else

                Dim l_Index As DAO.Index
                ' The primary index is named id_table but covers only nom.
                l_Index = l_tableDef.CreateIndex("id_table")
                l_Index.Primary = True
                l_Index.Fields.Append(l_Index.CreateField("nom"))
                l_tableDef.Indexes.Append(l_Index)

            End If


        Catch ex As Exception

            If l_transactionOuverte Then Teleservices.UpgradeSupport.DAODBEngine_definst.Rollback()
            MsgBox("Impossible de créer table TypeProtocole.")

        End Try

    End Sub

    ''' <summary>
    ''' Creates Protocoles with an auto-numbered id, a Double identifiant, a name, an inclusion
    ''' date, a coordinator and a Memo text, then indexes it.
    ''' </summary>
    Private Sub CreerTableProtocoles()
        Dim l_transactionOuverte As Boolean = False
        Try

            Dim l_db As DAO.Database
            Dim l_tableDef As DAO.TableDef
            Dim l_fieldDef As DAO.Field
            l_tableDef = New DAO.TableDef
            l_fieldDef = New DAO.Field

            Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
            l_transactionOuverte = True
            l_db = mydb

            ' Création de la structure de la table
            l_tableDef = l_db.CreateTableDef("Protocoles")

            l_fieldDef = l_tableDef.CreateField("id", DAO.DataTypeEnum.dbLong)
            ' dbAutoIncrField makes id a counter that the engine fills in, so inserts leave it
            ' out.
            l_fieldDef.Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
            l_tableDef.Fields.Append(l_fieldDef)
            l_fieldDef = l_tableDef.CreateField("identifiant", DAO.DataTypeEnum.dbDouble)
            l_tableDef.Fields.Append(l_fieldDef)
            l_fieldDef = l_tableDef.CreateField("NomProtocole", DAO.DataTypeEnum.dbText, 100)
            l_tableDef.Fields.Append(l_fieldDef)
            l_fieldDef = l_tableDef.CreateField("DateInclusion", DAO.DataTypeEnum.dbDate)
            l_tableDef.Fields.Append(l_fieldDef)
            l_fieldDef = l_tableDef.CreateField("Coordinateur", DAO.DataTypeEnum.dbText, 100)
            ' Only Coordinateur and TexteProtocole accept empty strings; NomProtocole keeps the
            ' default setting.
            l_fieldDef.AllowZeroLength = True : l_tableDef.Fields.Append(l_fieldDef)
            l_fieldDef = l_tableDef.CreateField("TexteProtocole", DAO.DataTypeEnum.dbMemo)
            l_fieldDef.AllowZeroLength = True : l_tableDef.Fields.Append(l_fieldDef)

            l_db.TableDefs.Append(l_tableDef)

            Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            l_transactionOuverte = False

            If structures_publiques_generales.g_SQL Then

                Using connection As New SqlConnection(getSqlBaseConnectionString())
                ' Only id is indexed on the SQL path. The NomProtocole and identifiant indexes
                ' exist only on the DAO path.
                Dim FieldName = "id"
                Dim IndexName = "idx_composite"
                Dim TableName = "Protocoles"
                Dim strSQL = "CREATE NONCLUSTERED INDEX [" & IndexName & "] ON " & TableName & " ([" & FieldName & "] ASC) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                Using cmd As SqlCommand = New SqlCommand(strSQL, connection)

                connection.Open()
                cmd.ExecuteNonQuery()
                End Using
                End Using

            Else

                Dim l_Index As DAO.Index
                ' id is the primary key. NomProtocole and identifiant get ordinary non-unique
                ' indexes, so repeated names or identifiers are allowed.
                l_Index = l_tableDef.CreateIndex("id")
                l_Index.Primary = True
                l_Index.Fields.Append(l_Index.CreateField("id"))
                l_tableDef.Indexes.Append(l_Index)
                l_Index = l_tableDef.CreateIndex("NomProtocole")
                l_Index.Fields.Append(l_Index.CreateField("NomProtocole"))
                l_tableDef.Indexes.Append(l_Index)
                l_Index = l_tableDef.CreateIndex("identifiant")
                l_Index.Fields.Append(l_Index.CreateField("identifiant"))
                l_tableDef.Indexes.Append(l_Index)

            End If


        Catch ex As Exception

            ' The rollback applies only when the error came before the commit. Afterwards the
            ' table stays and only the message is shown.
            If l_transactionOuverte Then Teleservices.UpgradeSupport.DAODBEngine_definst.Rollback()
            MsgBox("Impossible de créer table Protocoles.")

        End Try

    End Sub

End Module
