' Stand-in for DAO's Recordset, Field and Property objects (Data Access Objects, the Jet engine's
' object library): the members the program calls. A recordset reads the rows of a table or of a
' Jet SELECT from the SQLite file, and AddNew/Edit/Update/Delete write them back by rowid (or by
' the primary key of the table a column comes from).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DAO

    Friend Class Ligne
        Friend Valeurs() As Object
        Friend RowId As Object
        Friend Supprimee As Boolean
        Friend Version As Long
    End Class

    Public Class Recordset
        Private Const ColRowId As String = "__rid__"

        Private _db As Database
        Private ReadOnly _nom As String
        Private ReadOnly _source As String
        Private ReadOnly _parametres As Dictionary(Of String, Object)
        Private ReadOnly _type As Integer
        Private ReadOnly _options As Integer
        Private _table As String          ' table the rows are written back to by rowid
        Private _sql As String
        Friend Cols As List(Of ColonneInfo)
        Private _lignes As List(Of Ligne)
        Private _pos As Integer
        Private _mode As Integer          ' 0 none, 1 Edit, 2 AddNew
        Private _tampon() As Object
        Private _modifie() As Boolean
        Private _fields As Fields
        Private _index As String = ""
        Private _colsIndex As List(Of Integer)
        Private _noMatch As Boolean
        Private _lectureSeule As Boolean

        ''' <summary>
        ''' Kept and reported through Properties, but no lock is ever taken in this stub. In DAO, a
        ''' True value locks the record's page from Edit until Update.
        ''' </summary>
        Public Property LockEdits As Boolean

        Friend Sub New(db As Database, source As String, type As Object, options As Object, lockEdit As Object, parametres As Dictionary(Of String, Object))
            _db = db
            _source = If(source, "")
            _parametres = parametres
            Dim requete As Boolean = JetSql.EstSelect(_source)
            _type = If(Absent(type), If(requete, RecordsetTypeEnum.dbOpenDynaset, RecordsetTypeEnum.dbOpenTable), CInt(type))
            ' Only dbReadOnly and dbAppendOnly are read from the options here. dbSeeChanges has no
            ' effect, while in DAO it raises a run-time error when another user changes a record
            ' being edited.
            _options = If(Absent(options), 0, CInt(options))
            ' Jet locks pessimistically unless asked for optimistic locking (dbOptimistic...).
            LockEdits = Absent(lockEdit) OrElse CInt(lockEdit) = 2
            _lectureSeule = db.LectureSeule OrElse _type = RecordsetTypeEnum.dbOpenSnapshot OrElse _type = RecordsetTypeEnum.dbOpenForwardOnly OrElse (_options And RecordsetOptionEnum.dbReadOnly) <> 0
            If requete Then
                _nom = _source
                _sql = JetSql.Traduire(_source, AddressOf NomParametre)
                Dim t As String = JetSql.TableUnique(_sql)
                If t IsNot Nothing Then t = db.Base.NomTable(t)
                If t IsNot Nothing Then
                    _table = t
                    _sql = Regex.Replace(_sql, "^\s*select\s+", "SELECT " & SqlBase.Quote(t) & ".rowid AS " & ColRowId & ", ", RegexOptions.IgnoreCase)
                End If
            Else
                Dim t As String = db.Base.NomTable(_source)
                If t Is Nothing Then Lever(If(_type = RecordsetTypeEnum.dbOpenTable, 3011, 3078), _source)
                _nom = t
                _table = t
                _sql = "SELECT rowid AS " & ColRowId & ", * FROM " & SqlBase.Quote(t)
            End If
            Charger()
            db.Recordsets.Elements.Add(Me)
        End Sub

        Private Function NomParametre(mot As String) As String
            If _parametres Is Nothing Then Return Nothing
            Return If(_parametres.ContainsKey(mot), "@" & mot.ToLowerInvariant(), Nothing)
        End Function

        Private Function Valeurs() As List(Of KeyValuePair(Of String, Object))
            If _parametres Is Nothing Then Return Nothing
            Dim l As New List(Of KeyValuePair(Of String, Object))
            For Each kv As KeyValuePair(Of String, Object) In _parametres
                l.Add(New KeyValuePair(Of String, Object)("@" & kv.Key.ToLowerInvariant(), kv.Value))
            Next
            Return l
        End Function

        Private Shared Function Lire(r As SqliteDataReader, i As Integer) As Object
            Try
                Return r.GetValue(i)
            Catch ex As Exception
                Try
                    Return r.GetString(i)
                Catch ex2 As Exception
                    Return DBNull.Value
                End Try
            End Try
        End Function

        ''' <summary>Reads the rows; with a rowid the columns map onto the table's columns.</summary>
        Private Sub Charger()
            SyncLock Verrou
                Dim b As SqlBase = _db.Base
                Dim colsTable As List(Of ColonneInfo) = If(_table Is Nothing, Nothing, b.Colonnes(_table))
                Dim cmd As SqliteCommand = b.Commande(_sql, Valeurs())
                Dim r As SqliteDataReader = Nothing
                Try
                    r = cmd.ExecuteReader()
                Catch ex As SqliteException
                    cmd.Dispose()
                    If _table IsNot Nothing AndAlso ex.Message.IndexOf("rowid", StringComparison.OrdinalIgnoreCase) >= 0 Then
                        ' a view or a table without rowid: read only
                        _sql = Regex.Replace(_sql, "^SELECT .*?\.rowid AS " & ColRowId & ", |^SELECT rowid AS " & ColRowId & ", ", "SELECT ")
                        _table = Nothing
                        _lectureSeule = True
                        Charger()
                        Exit Sub
                    End If
                    LeverSqlite(ex, _source)
                End Try
                Try
                    Dim decal As Integer = If(_table Is Nothing, 0, 1)
                    Dim schema As DataTable = Nothing
                    Try
                        schema = r.GetSchemaTable()
                    Catch ex As Exception
                    End Try
                    Cols = New List(Of ColonneInfo)
                    For i As Integer = decal To r.FieldCount - 1
                        Dim nom As String = r.GetName(i)
                        Dim ci As ColonneInfo = Nothing
                        Dim baseTable As String = Nothing, baseCol As String = Nothing
                        If schema IsNot Nothing AndAlso i < schema.Rows.Count Then
                            If schema.Columns.Contains("BaseTableName") Then baseTable = TryCast(schema.Rows(i)("BaseTableName"), String)
                            If schema.Columns.Contains("BaseColumnName") Then baseCol = TryCast(schema.Rows(i)("BaseColumnName"), String)
                        End If
                        If colsTable IsNot Nothing Then
                            Dim cherche As String = If(Not String.IsNullOrEmpty(baseCol) AndAlso (String.IsNullOrEmpty(baseTable) OrElse String.Equals(baseTable, _table, StringComparison.OrdinalIgnoreCase)), baseCol, nom)
                            For Each c As ColonneInfo In colsTable
                                If String.Equals(c.Nom, cherche, StringComparison.OrdinalIgnoreCase) Then ci = Copie(c, nom, _table) : Exit For
                            Next
                        ElseIf Not String.IsNullOrEmpty(baseTable) AndAlso Not String.IsNullOrEmpty(baseCol) Then
                            Dim t As String = b.NomTable(baseTable)
                            If t IsNot Nothing Then
                                For Each c As ColonneInfo In b.Colonnes(t)
                                    If String.Equals(c.Nom, baseCol, StringComparison.OrdinalIgnoreCase) Then ci = Copie(c, nom, t) : Exit For
                                Next
                            End If
                        End If
                        If ci Is Nothing Then
                            ci = New ColonneInfo()
                            ci.Nom = nom
                            Dim decl As String = ""
                            Try
                                decl = r.GetDataTypeName(i)
                            Catch ex As Exception
                            End Try
                            ci.Decl = If(decl, "")
                            ci.Type = -1
                            If ci.Decl <> "" Then TypeMap.DepuisDeclare(ci.Decl, ci.Type, ci.Taille)
                        End If
                        Cols.Add(ci)
                    Next
                    ' Jet names a column that two tables give "table.column".
                    Dim doubles As New List(Of Integer)
                    For i As Integer = 0 To Cols.Count - 1
                        If Cols(i).Table Is Nothing Then Continue For
                        For k As Integer = 0 To Cols.Count - 1
                            If k <> i AndAlso String.Equals(Cols(k).Nom, Cols(i).Nom, StringComparison.OrdinalIgnoreCase) AndAlso Cols(k).Table IsNot Nothing AndAlso Not String.Equals(Cols(k).Table, Cols(i).Table, StringComparison.OrdinalIgnoreCase) Then
                                doubles.Add(i)
                                Exit For
                            End If
                        Next
                    Next
                    For Each i As Integer In doubles
                        Cols(i).Nom = Cols(i).Table & "." & Cols(i).ColonneTable
                    Next
                    _lignes = New List(Of Ligne)
                    If (_options And RecordsetOptionEnum.dbAppendOnly) = 0 Then
                        While r.Read()
                            Dim l As New Ligne()
                            l.Version = b.Version
                            If decal = 1 Then l.RowId = Lire(r, 0)
                            ReDim l.Valeurs(Cols.Count - 1)
                            For i As Integer = 0 To Cols.Count - 1
                                Dim ci As ColonneInfo = Cols(i)
                                l.Valeurs(i) = TypeMap.DepuisSqlite(Lire(r, i + decal), ci.Type, ci.Table IsNot Nothing AndAlso ci.Type <> -1)
                            Next
                            _lignes.Add(l)
                        End While
                    End If
                    ' A computed column takes the type of the values it gives.
                    For i As Integer = 0 To Cols.Count - 1
                        If Cols(i).Type = -1 Then
                            Cols(i).Type = DataTypeEnum.dbText
                            For Each l As Ligne In _lignes
                                Dim v As Object = l.Valeurs(i)
                                If TypeOf v Is DBNull Then Continue For
                                If TypeOf v Is Integer Then
                                    Cols(i).Type = DataTypeEnum.dbLong
                                ElseIf TypeOf v Is Double Then
                                    Cols(i).Type = DataTypeEnum.dbDouble
                                ElseIf TypeOf v Is Date Then
                                    Cols(i).Type = DataTypeEnum.dbDate
                                ElseIf TypeOf v Is Byte() Then
                                    Cols(i).Type = DataTypeEnum.dbLongBinary
                                End If
                                Exit For
                            Next
                        End If
                    Next
                Finally
                    r.Dispose()
                    cmd.Dispose()
                End Try
                _fields = New Fields(Me)
                _mode = EditModeEnum.dbEditNone
                If _colsIndex IsNot Nothing Then Trier()
                _pos = Premier()
            End SyncLock
        End Sub

        Private Shared Function Copie(c As ColonneInfo, nom As String, table As String) As ColonneInfo
            Dim ci As New ColonneInfo()
            ci.Nom = nom
            ci.Decl = c.Decl
            ci.Type = c.Type
            ci.Taille = c.Taille
            ci.NonNul = c.NonNul
            ci.Defaut = c.Defaut
            ci.Cle = c.Cle
            ci.Compteur = c.Compteur
            ci.Table = table
            ci.ColonneTable = c.Nom
            Return ci
        End Function


        ''' <summary>One thread at a time on the file's connection.</summary>
        Private ReadOnly Property Verrou As Object
            Get
                Verifier()
                Return _db.Base.Conn
            End Get
        End Property

        Private Sub Verifier()
            If _db Is Nothing Then Lever(3420)
        End Sub

        Private Function Premier() As Integer
            For i As Integer = 0 To _lignes.Count - 1
                If Not _lignes(i).Supprimee Then Return i
            Next
            Return _lignes.Count
        End Function

        Private Function Dernier() As Integer
            For i As Integer = _lignes.Count - 1 To 0 Step -1
                If Not _lignes(i).Supprimee Then Return i
            Next
            Return -1
        End Function

        Private ReadOnly Property Vide As Boolean
            Get
                Return Premier() >= _lignes.Count
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                ' Name, NoMatch and LockEdits stay readable after Close in this stub because they
                ' skip Verifier, while DAO raises error 3420 for any use of a closed recordset.
                Return _nom
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Verifier()
                Return Vide OrElse _pos >= _lignes.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Verifier()
                Return Vide OrElse _pos < 0
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Verifier()
                ' Every loaded row that is not deleted is counted at once. In DAO, a dynaset's or
                ' snapshot's RecordCount gives only the records accessed so far, until MoveLast
                ' has been called.
                Dim n As Integer = 0
                For Each l As Ligne In _lignes
                    If Not l.Supprimee Then n += 1
                Next
                Return n
            End Get
        End Property

        ''' <summary>dbEditNone, dbEditInProgress (after Edit) or dbEditAdd (after AddNew).</summary>
        Public ReadOnly Property EditMode As Integer
            Get
                Verifier()
                Return _mode
            End Get
        End Property

        Friend ReadOnly Property EnEdition As Boolean
            Get
                Return _mode <> EditModeEnum.dbEditNone
            End Get
        End Property

        Public ReadOnly Property NoMatch As Boolean
            Get
                Return _noMatch
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Verifier()
                Return _fields
            End Get
        End Property

        ''' <summary>rs("name") and rs!name: the field of that name.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public ReadOnly Property Properties As Properties
            Get
                Verifier()
                ' Only these five properties are listed, built afresh on each read. DAO's
                ' Recordset.Properties holds many more built-in properties, and any other name
                ' here ends in error 3270.
                Dim p As New Properties()
                p.Elements.Add(New [Property]("Name", _nom))
                p.Elements.Add(New [Property]("RecordCount", RecordCount))
                p.Elements.Add(New [Property]("Type", _type))
                p.Elements.Add(New [Property]("Updatable", Not _lectureSeule))
                p.Elements.Add(New [Property]("LockEdits", LockEdits))
                Return p
            End Get
        End Property

        ' ---- values of the current row ----

        Friend Function LireValeur(i As Integer) As Object
            Verifier()
            If _mode <> EditModeEnum.dbEditNone Then Return _tampon(i)
            If Vide OrElse _pos < 0 OrElse _pos >= _lignes.Count Then Lever(3021)
            Actualiser(_lignes(_pos))
            If _lignes(_pos).Supprimee Then Lever(3167)
            Return _lignes(_pos).Valeurs(i)
        End Function

        ''' <summary>A dynaset shows the row as it is now in the table (after writes made through
        ''' other recordsets or queries); a row deleted meanwhile is a deleted record.</summary>
        Private Sub Actualiser(l As Ligne)
            SyncLock Verrou
                Dim b As SqlBase = _db.Base
                If l.Version = b.Version OrElse l.RowId Is Nothing OrElse l.Supprimee OrElse _table Is Nothing Then Exit Sub
                If _type = RecordsetTypeEnum.dbOpenSnapshot OrElse _type = RecordsetTypeEnum.dbOpenForwardOnly Then Exit Sub
                l.Version = b.Version
                Using c As SqliteCommand = b.Commande("SELECT * FROM " & SqlBase.Quote(_table) & " WHERE rowid = @r", {New KeyValuePair(Of String, Object)("@r", l.RowId)})
                    Using r As SqliteDataReader = c.ExecuteReader()
                        If Not r.Read() Then
                            l.Supprimee = True
                            Exit Sub
                        End If
                        For k As Integer = 0 To r.FieldCount - 1
                            Dim nom As String = r.GetName(k)
                            For i As Integer = 0 To Cols.Count - 1
                                If String.Equals(Cols(i).Table, _table, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(Cols(i).ColonneTable, nom, StringComparison.OrdinalIgnoreCase) Then
                                    l.Valeurs(i) = TypeMap.DepuisSqlite(Lire(r, k), Cols(i).Type, True)
                                End If
                            Next
                        Next
                    End Using
                End Using
            End SyncLock
        End Sub

        Friend Sub EcrireValeur(i As Integer, v As Object)
            Verifier()
            If _mode = EditModeEnum.dbEditNone Then Lever(3020)
            Dim ci As ColonneInfo = Cols(i)
            If ci.Table Is Nothing Then Lever(3164, description:="Le champ '" & ci.Nom & "' ne peut pas être mis à jour.")
            _tampon(i) = TypeMap.VersType(v, ci.Type)
            If ci.Type = DataTypeEnum.dbText AndAlso TypeOf _tampon(i) Is String AndAlso CStr(_tampon(i)).Length > ci.Taille AndAlso ci.Decl.Contains("(") Then Lever(3163)
            _modifie(i) = True
        End Sub

        ' ---- moving ----

        Public Sub MoveFirst()
            ' This runs on forward-only recordsets as well. In DAO, a forward-only recordset can
            ' only move forward, so MoveFirst raises an error there.
            Verifier()
            Annuler()
            If Vide Then Lever(3021)
            _pos = Premier()
        End Sub

        ''' <summary>
        ''' Options is ignored here. In DAO it can ask for an asynchronous move.
        ''' </summary>
        Public Sub MoveLast(Optional Options As Integer = 0)
            Verifier()
            Annuler()
            If Vide Then Lever(3021)
            _pos = Dernier()
        End Sub

        Public Sub MoveNext()
            Verifier()
            Annuler()
            ' As in DAO, a recordset whose rows were all deleted still moves on from the deleted current row (to EOF).
            If _pos >= _lignes.Count OrElse (Vide AndAlso _pos < 0) Then Lever(3021)
            _pos += 1
            While _pos < _lignes.Count AndAlso _lignes(_pos).Supprimee
                _pos += 1
            End While
        End Sub

        ''' <summary>
        ''' StartBookmark is ignored, so the move always starts from the current row; in DAO the
        ''' move counts from that bookmark. A negative Rows also works on a forward-only recordset
        ''' here, unlike DAO.
        ''' </summary>
        Public Sub Move(Rows As Integer, Optional StartBookmark As Object = Nothing)
            Verifier()
            Annuler()
            If Vide OrElse (Rows > 0 AndAlso EOF) OrElse (Rows < 0 AndAlso BOF) Then Lever(3021)
            Dim pas As Integer = Math.Sign(Rows)
            For k As Integer = 1 To Math.Abs(Rows)
                _pos += pas
                While _pos >= 0 AndAlso _pos < _lignes.Count AndAlso _lignes(_pos).Supprimee
                    _pos += pas
                End While
                If _pos < 0 OrElse _pos >= _lignes.Count Then Exit For
            Next
            If _pos < 0 Then _pos = -1
            If _pos > _lignes.Count Then _pos = _lignes.Count
        End Sub

        Private Sub Annuler()
            _mode = EditModeEnum.dbEditNone
        End Sub

        ''' <summary>
        ''' NewQueryDef is ignored and the recordset's own SQL is read again. In DAO, a QueryDef
        ''' passed here replaces the recordset's query.
        ''' </summary>
        Public Sub Requery(Optional NewQueryDef As Object = Nothing)
            Verifier()
            Charger()
        End Sub

        ''' <summary>A second recordset on the same rows, with its own current record.</summary>
        Public Function Clone() As Recordset
            Verifier()
            Dim c As Recordset = DirectCast(MemberwiseClone(), Recordset)
            c._fields = New Fields(c)
            c._mode = EditModeEnum.dbEditNone
            ' The clone is placed on the first row that is not deleted. In DAO, a new clone has no
            ' current record until a Move method or Bookmark sets one.
            c._pos = c.Premier()
            _db.Recordsets.Elements.Add(c)
            Return c
        End Function

        ' ---- writing ----

        Friend Function Ecrivable(i As Integer) As Boolean
            Return _db IsNot Nothing AndAlso Not _lectureSeule AndAlso Cols(i).Table IsNot Nothing
        End Function

        Private Sub Modifiable()
            If _lectureSeule Then Lever(3027)
            For Each c As ColonneInfo In Cols
                If c.Table IsNot Nothing Then Exit Sub
            Next
            Lever(3027)
        End Sub

        Public Sub AddNew()
            Verifier()
            Modifiable()
            ReDim _tampon(Cols.Count - 1)
            ReDim _modifie(Cols.Count - 1)
            For i As Integer = 0 To Cols.Count - 1
                Dim ci As ColonneInfo = Cols(i)
                _tampon(i) = DBNull.Value
                If ci.Table Is Nothing Then Continue For
                If ci.Compteur Then
                    ' Jet numbers the new record as soon as AddNew is called.
                    Dim b As SqlBase = _db.Base
                    Dim max As Object = b.Scalaire("SELECT max(" & SqlBase.Quote(ci.ColonneTable) & ") FROM " & SqlBase.Quote(ci.Table))
                    Dim suivant As Long = If(TypeOf max Is DBNull OrElse max Is Nothing, 0L, Convert.ToInt64(max))
                    Try
                        Dim seq As Object = b.Scalaire("SELECT seq FROM sqlite_sequence WHERE name = @n", {New KeyValuePair(Of String, Object)("@n", ci.Table)})
                        If seq IsNot Nothing AndAlso Not TypeOf seq Is DBNull Then suivant = Math.Max(suivant, Convert.ToInt64(seq))
                    Catch ex As Exception
                    End Try
                    _tampon(i) = TypeMap.VersType(suivant + 1, ci.Type)
                    _modifie(i) = True
                ElseIf ci.Defaut IsNot Nothing AndAlso Not TypeOf ci.Defaut Is DBNull Then
                    _tampon(i) = ValeurDefaut(CStr(ci.Defaut), ci.Type)
                ElseIf ci.Type = DataTypeEnum.dbBoolean Then
                    ' a Yes/No field is never Null in Jet
                    _tampon(i) = False
                    _modifie(i) = True
                End If
            Next
            _mode = EditModeEnum.dbEditAdd
        End Sub

        Private Shared Function ValeurDefaut(defaut As String, type As Integer) As Object
            Dim d As String = defaut.Trim()
            If d.StartsWith("'") AndAlso d.EndsWith("'") AndAlso d.Length >= 2 Then
                Return TypeMap.VersType(d.Substring(1, d.Length - 2).Replace("''", "'"), type)
            End If
            Dim n As Double
            If Double.TryParse(d, NumberStyles.Float, CultureInfo.InvariantCulture, n) Then Return TypeMap.VersType(n, type)
            Return DBNull.Value
        End Function

        Public Sub Edit()
            Verifier()
            Modifiable()
            If Vide OrElse _pos < 0 OrElse _pos >= _lignes.Count Then Lever(3021)
            Actualiser(_lignes(_pos))
            If _lignes(_pos).Supprimee Then Lever(3167)
            _tampon = DirectCast(_lignes(_pos).Valeurs.Clone(), Object())
            ReDim _modifie(Cols.Count - 1)
            _mode = EditModeEnum.dbEditInProgress
        End Sub

        ''' <summary>Drops the record being added or edited; without AddNew or Edit it is error 3020, as in DAO.</summary>
        Public Sub CancelUpdate()
            Verifier()
            If _mode = EditModeEnum.dbEditNone Then Lever(3020)
            Annuler()
        End Sub

        ''' <summary>Writes the record being added or edited.</summary>
        Public Sub Update(Optional UpdateType As Integer = UpdateTypeEnum.dbUpdateRegular, Optional Force As Boolean = False)
            ' UpdateType and Force are both ignored. In DAO, Force writes the changes even when
            ' another user has changed the record since Edit or AddNew, and UpdateType can ask for
            ' a batch update.
            SyncLock Verrou
                Verifier()
                If _mode = EditModeEnum.dbEditNone Then Lever(3020)
                Dim b As SqlBase = _db.Base
                ' columns to write, by table
                Dim parTable As New Dictionary(Of String, List(Of Integer))(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To Cols.Count - 1
                    If _modifie(i) AndAlso Cols(i).Table IsNot Nothing Then
                        If Not parTable.ContainsKey(Cols(i).Table) Then parTable(Cols(i).Table) = New List(Of Integer)
                        parTable(Cols(i).Table).Add(i)
                    End If
                Next
                If _mode = EditModeEnum.dbEditAdd Then
                    Dim table As String = _table
                    If table Is Nothing Then
                        If parTable.Count <> 1 Then Lever(3027)
                        table = parTable.Keys.First()
                    End If
                    Dim noms As New List(Of String), params As New List(Of String)
                    Dim valeurs As New List(Of KeyValuePair(Of String, Object))
                    If parTable.ContainsKey(table) Then
                        For Each i As Integer In parTable(table)
                            noms.Add(SqlBase.Quote(Cols(i).ColonneTable))
                            params.Add("@v" & i)
                            valeurs.Add(New KeyValuePair(Of String, Object)("@v" & i, _tampon(i)))
                        Next
                    End If
                    Dim sql As String = If(noms.Count = 0, "INSERT INTO " & SqlBase.Quote(table) & " DEFAULT VALUES",
                        "INSERT INTO " & SqlBase.Quote(table) & " (" & String.Join(", ", noms) & ") VALUES (" & String.Join(", ", params) & ")")
                    b.Executer(sql, valeurs)
                    Dim rowid As Object = b.Scalaire("SELECT last_insert_rowid()")
                    Dim l As New Ligne()
                    l.RowId = If(_table Is Nothing, Nothing, rowid)
                    l.Valeurs = _tampon
                    ' read back what the base filled in (defaults)
                    Using c As SqliteCommand = b.Commande("SELECT * FROM " & SqlBase.Quote(table) & " WHERE rowid = @r", {New KeyValuePair(Of String, Object)("@r", rowid)})
                        Using r As SqliteDataReader = c.ExecuteReader()
                            If r.Read() Then
                                For k As Integer = 0 To r.FieldCount - 1
                                    For i As Integer = 0 To Cols.Count - 1
                                        If String.Equals(Cols(i).Table, table, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(Cols(i).ColonneTable, r.GetName(k), StringComparison.OrdinalIgnoreCase) Then
                                            l.Valeurs(i) = TypeMap.DepuisSqlite(Lire(r, k), Cols(i).Type, True)
                                        End If
                                    Next
                                Next
                            End If
                        End Using
                    End Using
                    l.Version = b.Version
                    Dim finDeListe As Boolean = _pos >= _lignes.Count
                    ' The new row goes at the end of the list even while an Index is set, because
                    ' Trier is not called again. In a DAO table-type recordset, the new record
                    ' takes its place in index order.
                    _lignes.Add(l)
                    If finDeListe Then _pos = _lignes.Count
                Else
                    Dim ligne As Ligne = _lignes(_pos)
                    For Each kv As KeyValuePair(Of String, List(Of Integer)) In parTable
                        Dim sets As New List(Of String)
                        Dim valeurs As New List(Of KeyValuePair(Of String, Object))
                        For Each i As Integer In kv.Value
                            sets.Add(SqlBase.Quote(Cols(i).ColonneTable) & " = @v" & i)
                            valeurs.Add(New KeyValuePair(Of String, Object)("@v" & i, _tampon(i)))
                        Next
                        b.Executer("UPDATE " & SqlBase.Quote(kv.Key) & " SET " & String.Join(", ", sets) & " WHERE " & Critere(kv.Key, ligne, valeurs), valeurs)
                    Next
                    ligne.Valeurs = _tampon
                    ligne.Version = b.Version
                End If
                _mode = EditModeEnum.dbEditNone
            End SyncLock
        End Sub

        ''' <summary>The row of a table: by rowid, or by the table's primary key columns.</summary>
        Private Function Critere(table As String, ligne As Ligne, valeurs As List(Of KeyValuePair(Of String, Object))) As String
            If ligne.RowId IsNot Nothing AndAlso String.Equals(table, _table, StringComparison.OrdinalIgnoreCase) Then
                valeurs.Add(New KeyValuePair(Of String, Object)("@rid", ligne.RowId))
                Return "rowid = @rid"
            End If
            Dim conditions As New List(Of String)
            For Each c As ColonneInfo In _db.Base.Colonnes(table)
                If Not c.Cle Then Continue For
                Dim trouve As Boolean = False
                For i As Integer = 0 To Cols.Count - 1
                    If String.Equals(Cols(i).Table, table, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(Cols(i).ColonneTable, c.Nom, StringComparison.OrdinalIgnoreCase) Then
                        conditions.Add(SqlBase.Quote(c.Nom) & " = @k" & i)
                        valeurs.Add(New KeyValuePair(Of String, Object)("@k" & i, ligne.Valeurs(i)))
                        trouve = True
                        Exit For
                    End If
                Next
                If Not trouve Then Lever(3027)
            Next
            If conditions.Count = 0 Then Lever(3027)
            Return String.Join(" AND ", conditions)
        End Function

        Public Sub Delete()
            Verifier()
            Modifiable()
            If Vide OrElse _pos < 0 OrElse _pos >= _lignes.Count Then Lever(3021)
            Dim ligne As Ligne = _lignes(_pos)
            If ligne.Supprimee Then Lever(3167)
            Dim table As String = _table
            If table Is Nothing Then
                For Each c As ColonneInfo In Cols
                    If c.Table IsNot Nothing Then table = c.Table : Exit For
                Next
            End If
            Dim valeurs As New List(Of KeyValuePair(Of String, Object))
            _db.Base.Executer("DELETE FROM " & SqlBase.Quote(table) & " WHERE " & Critere(table, ligne, valeurs), valeurs)
            ligne.Supprimee = True
        End Sub

        ' ---- Seek on an index, Find on a criterion ----

        ''' <summary>The index Seek uses; the rows follow its order. A name that is no index but
        ''' a column of the table is taken as an index on that column.</summary>
        Public Property Index As String
            Get
                Return _index
            End Get
            Set(value As String)
                Verifier()
                ' Any recordset whose rows come from one table gets an index here, dynasets and
                ' snapshots included, so Seek works on them. In DAO, Index and Seek belong only to
                ' table-type recordsets, and others raise error 3251.
                If _table Is Nothing Then Lever(3251)
                Dim noms As List(Of String) = Nothing
                For Each i As Index In Indexation.IndexDe(_db.Base, _table)
                    If String.Equals(i.Name, value, StringComparison.OrdinalIgnoreCase) Then noms = i.NomsChamps() : Exit For
                Next
                If noms Is Nothing Then
                    For Each c As ColonneInfo In Cols
                        If String.Equals(c.Nom, value, StringComparison.OrdinalIgnoreCase) Then noms = New List(Of String) From {c.Nom} : Exit For
                    Next
                End If
                If noms Is Nothing Then Lever(3800, description:="'" & value & "' n'est pas un index de cette table.")
                Dim positions As New List(Of Integer)
                For Each n As String In noms
                    For i As Integer = 0 To Cols.Count - 1
                        If String.Equals(Cols(i).ColonneTable, n, StringComparison.OrdinalIgnoreCase) Then positions.Add(i) : Exit For
                    Next
                Next
                _index = value
                _colsIndex = positions
                Annuler()
                Trier()
                _pos = Premier()
            End Set
        End Property

        Private Sub Trier()
            Dim ordre As New List(Of KeyValuePair(Of Integer, Ligne))
            For k As Integer = 0 To _lignes.Count - 1
                ordre.Add(New KeyValuePair(Of Integer, Ligne)(k, _lignes(k)))
            Next
            ordre.Sort(Function(a, b)
                           Dim c As Integer = ComparerCles(a.Value.Valeurs, b.Value.Valeurs)
                           Return If(c <> 0, c, a.Key.CompareTo(b.Key))
                       End Function)
            _lignes = ordre.Select(Function(kv) kv.Value).ToList()
        End Sub

        Private Function ComparerCles(a() As Object, b() As Object) As Integer
            For Each i As Integer In _colsIndex
                Dim c As Integer = Comparer(a(i), b(i))
                If c <> 0 Then Return c
            Next
            Return 0
        End Function

        ''' <summary>Jet's order: Null first, numbers and dates by value, text without regard to case.</summary>
        Friend Shared Function Comparer(a As Object, b As Object) As Integer
            Dim na As Boolean = a Is Nothing OrElse TypeOf a Is DBNull
            Dim nb As Boolean = b Is Nothing OrElse TypeOf b Is DBNull
            If na OrElse nb Then Return If(na AndAlso nb, 0, If(na, -1, 1))
            If TypeOf a Is Date OrElse TypeOf b Is Date Then
                Try
                    Return CDate(a).CompareTo(CDate(b))
                Catch ex As Exception
                End Try
            End If
            If TypeOf a Is String OrElse TypeOf b Is String Then
                If Not (IsNumeric(a) AndAlso IsNumeric(b) AndAlso Not (TypeOf a Is String AndAlso TypeOf b Is String)) Then
                    Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCultureIgnoreCase)
                End If
            End If
            Try
                Return CDbl(a).CompareTo(CDbl(b))
            Catch ex As Exception
                Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCultureIgnoreCase)
            End Try
        End Function

        Public Sub Seek(Comparison As String, ParamArray Keys() As Object)
            Verifier()
            If _colsIndex Is Nothing Then Lever(3019, description:="Opération non valide sans index en cours.")
            Annuler()
            Dim n As Integer = Math.Min(Keys.Length, _colsIndex.Count)
            Dim cmp As Func(Of Ligne, Integer) = Function(l)
                                                     For k As Integer = 0 To n - 1
                                                         Dim c As Integer = Comparer(l.Valeurs(_colsIndex(k)), Keys(k))
                                                         If c <> 0 Then Return c
                                                     Next
                                                     Return 0
                                                 End Function
            Dim op As String = Comparison.Trim()
            _noMatch = True
            If op = "<" OrElse op = "<=" Then
                For i As Integer = _lignes.Count - 1 To 0 Step -1
                    If _lignes(i).Supprimee Then Continue For
                    Dim c As Integer = cmp(_lignes(i))
                    If c < 0 OrElse (op = "<=" AndAlso c = 0) Then _pos = i : _noMatch = False : Exit For
                Next
            Else
                For i As Integer = 0 To _lignes.Count - 1
                    If _lignes(i).Supprimee Then Continue For
                    Dim c As Integer = cmp(_lignes(i))
                    If (op = "=" AndAlso c = 0) OrElse (op = ">=" AndAlso c >= 0) OrElse (op = ">" AndAlso c > 0) Then _pos = i : _noMatch = False : Exit For
                Next
            End If
        End Sub

        Public Sub FindFirst(Criteria As String)
            ' Find runs here on every recordset type, table-type included. In DAO, the Find
            ' methods are not available on a table-type recordset and raise error 3251.
            Chercher(Criteria, 0)
        End Sub

        Public Sub FindNext(Criteria As String)
            Chercher(Criteria, _pos + 1)
        End Sub

        ''' <summary>The criterion (a Jet WHERE clause) is evaluated by SQLite on each row's values.</summary>
        Private Sub Chercher(critere As String, depart As Integer)
            SyncLock Verrou
                Verifier()
                Annuler()
                ' "table.column" names the column of the recordset
                Dim c As String = Regex.Replace(critere, "(\[[^\]]+\]|\b[\p{L}_][\p{L}\p{N}_]*)\.(?=[\[\p{L}_])", "")
                Dim sql As String = "SELECT CASE WHEN (" & JetSql.Traduire(c, AddressOf NomColonne) & ") THEN 1 ELSE 0 END"
                _noMatch = True
                Using cmd As SqliteCommand = _db.Base.Commande(sql)
                    Dim params(Cols.Count - 1) As SqliteParameter
                    For i As Integer = 0 To Cols.Count - 1
                        params(i) = New SqliteParameter("@c" & i, DBNull.Value)
                        cmd.Parameters.Add(params(i))
                    Next
                    For k As Integer = Math.Max(depart, 0) To _lignes.Count - 1
                        If _lignes(k).Supprimee Then Continue For
                        For i As Integer = 0 To Cols.Count - 1
                            params(i).Value = TypeMap.PourSqlite(_lignes(k).Valeurs(i))
                        Next
                        Dim r As Object
                        Try
                            r = cmd.ExecuteScalar()
                        Catch ex As SqliteException
                            If ex.Message.IndexOf("no such column", StringComparison.OrdinalIgnoreCase) >= 0 Then
                                Lever(3070, description:="Le moteur de base de données ne reconnaît pas '" & ex.Message.Substring(ex.Message.LastIndexOf(":"c) + 1).Trim() & "' en tant que nom de champ ou expression correct.")
                            End If
                            LeverSqlite(ex, critere)
                            Exit Sub
                        End Try
                        If r IsNot Nothing AndAlso Not TypeOf r Is DBNull AndAlso Convert.ToInt64(r) <> 0 Then
                            _pos = k
                            _noMatch = False
                            Exit For
                        End If
                    Next
                End Using
            End SyncLock
        End Sub

        Private Function NomColonne(mot As String) As String
            For i As Integer = 0 To Cols.Count - 1
                ' Jet compares text without regard to case
                If String.Equals(Cols(i).Nom, mot, StringComparison.OrdinalIgnoreCase) Then Return "(@c" & i & " COLLATE NOCASE)"
            Next
            For i As Integer = 0 To Cols.Count - 1
                If String.Equals(Cols(i).ColonneTable, mot, StringComparison.OrdinalIgnoreCase) Then Return "(@c" & i & " COLLATE NOCASE)"
            Next
            Return Nothing
        End Function

        ''' <summary>Closes the recordset; closing it again is error 3420, as in DAO.</summary>
        Public Sub Close()
            Verifier()
            _db.Recordsets.Elements.Remove(Me)
            _db = Nothing
        End Sub
    End Class

    ''' <summary>The fields of a recordset, of a table, or of an index.</summary>
    Public Class Fields
        Inherits DaoCollection(Of Field)
        Private ReadOnly _rs As Recordset
        Private ReadOnly _table As TableDef
        Private ReadOnly _liste As List(Of Field)

        Friend Sub New(rs As Recordset)
            _rs = rs
            _liste = New List(Of Field)
            For i As Integer = 0 To rs.Cols.Count - 1
                _liste.Add(New Field(rs, i))
            Next
        End Sub

        Friend Sub New(table As TableDef)
            _table = table
        End Sub

        Friend Sub New(table As TableDef, liste As List(Of Field))
            _table = table
            _liste = liste
        End Sub

        Friend Overrides Function Contenu() As List(Of Field)
            If _liste IsNot Nothing Then Return _liste
            Return _table.Champs()
        End Function

        Friend Overrides Function NomDe(e As Field) As String
            Return e.Name
        End Function

        ''' <summary>"table.column" names the column of that table in a recordset.</summary>
        Friend Overrides Function Trouver(nom As String, ByRef element As Field) As Boolean
            If _rs Is Nothing OrElse nom.IndexOf("."c) < 0 Then Return False
            Dim t As String = nom.Substring(0, nom.IndexOf("."c)).Trim("["c, "]"c)
            Dim c As String = nom.Substring(nom.IndexOf("."c) + 1).Trim("["c, "]"c)
            For i As Integer = 0 To _rs.Cols.Count - 1
                If String.Equals(_rs.Cols(i).Table, t, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(_rs.Cols(i).ColonneTable, c, StringComparison.OrdinalIgnoreCase) Then
                    element = _liste(i)
                    Return True
                End If
            Next
            Return False
        End Function

        Public Sub Append([Object] As Field)
            If _rs IsNot Nothing Then Lever(3219)
            If _table IsNot Nothing Then
                _table.AjouterChamp([Object])
            Else
                _liste.Add([Object])
            End If
        End Sub

        ''' <summary>
        ''' Does nothing in this stub. DAO's Fields.Refresh reads the collection's objects again
        ''' from the database.
        ''' </summary>
        Public Sub Refresh()
        End Sub
    End Class

    ''' <summary>The interface behind DAO's Field (CType(x, _Field).Value).</summary>
    Public Interface _Field
        Property Value As Object
    End Interface

    ''' <summary>A field: of a recordset (Value reads and writes the current record), or of a
    ''' table or index (its definition).</summary>
    Public Class Field
        Implements _Field, IConvertible

        Private ReadOnly _rs As Recordset
        Private ReadOnly _i As Integer
        Private _nom As String = ""
        Private _type As Short = DataTypeEnum.dbText
        Private _taille As Integer
        Private _attributs As Integer
        Private _requis As Boolean

        Public Sub New()
        End Sub

        Friend Sub New(rs As Recordset, i As Integer)
            _rs = rs
            _i = i
        End Sub

        Friend Sub New(c As ColonneInfo)
            _nom = c.Nom
            _type = CShort(If(c.Type = -1, DataTypeEnum.dbText, c.Type))
            _taille = c.Taille
            _requis = c.NonNul
            If c.Compteur Then _attributs = FieldAttributeEnum.dbAutoIncrField
            If c.Defaut IsNot Nothing AndAlso Not TypeOf c.Defaut Is DBNull Then DefaultValue = CStr(c.Defaut)
        End Sub

        Private ReadOnly Property Colonne As ColonneInfo
            Get
                Return _rs.Cols(_i)
            End Get
        End Property

        Public Property Name As String
            Get
                Return If(_rs Is Nothing, _nom, Colonne.Nom)
            End Get
            Set(value As String)
                _nom = value
            End Set
        End Property

        Public Property Type As Short
            Get
                Return If(_rs Is Nothing, _type, CShort(Colonne.Type))
            End Get
            Set(value As Short)
                _type = value
            End Set
        End Property

        Public Property Size As Integer
            Get
                If _rs IsNot Nothing Then Return Colonne.Taille
                If _taille = 0 Then
                    Select Case _type
                        Case DataTypeEnum.dbText : Return 255
                        Case DataTypeEnum.dbBoolean, DataTypeEnum.dbByte : Return 1
                        Case DataTypeEnum.dbInteger : Return 2
                        Case DataTypeEnum.dbLong, DataTypeEnum.dbSingle : Return 4
                        Case DataTypeEnum.dbDouble, DataTypeEnum.dbDate, DataTypeEnum.dbCurrency : Return 8
                    End Select
                End If
                Return _taille
            End Get
            Set(value As Integer)
                _taille = value
            End Set
        End Property

        Public Property Attributes As Integer
            Get
                If _rs IsNot Nothing Then Return If(Colonne.Compteur, CInt(FieldAttributeEnum.dbAutoIncrField), 0)
                Return _attributs
            End Get
            Set(value As Integer)
                _attributs = value
            End Set
        End Property

        Public Property Required As Boolean
            Get
                Return If(_rs Is Nothing, _requis, Colonne.NonNul)
            End Get
            Set(value As Boolean)
                _requis = value
            End Set
        End Property

        ''' <summary>True when the field's value can be written (a column of a table, in a
        ''' recordset that may be updated).</summary>
        Public ReadOnly Property DataUpdatable As Boolean
            Get
                Return _rs IsNot Nothing AndAlso _rs.Ecrivable(_i)
            End Get
        End Property

        Public Property AllowZeroLength As Boolean = True

        ''' <summary>Jet's default value expression ("" for none).</summary>
        Public Property DefaultValue As Object = ""

        Friend Function ClauseDefaut() As String
            Dim d As Object = DefaultValue
            If d Is Nothing OrElse TypeOf d Is DBNull Then Return ""
            If TypeOf d Is Boolean Then Return " DEFAULT " & If(CBool(d), "-1", "0")
            ' Jet's Yes/No fields are No unless set
            If _type = DataTypeEnum.dbBoolean AndAlso TypeOf d Is String AndAlso CStr(d).Trim() = "" Then Return " DEFAULT 0"
            If TypeOf d Is String Then
                Dim s As String = CStr(d).Trim()
                If s = "" Then Return ""
                If s.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("Yes", StringComparison.OrdinalIgnoreCase) Then Return " DEFAULT -1"
                If s.Equals("False", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("No", StringComparison.OrdinalIgnoreCase) Then Return " DEFAULT 0"
                Dim n As Double
                If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, n) Then Return " DEFAULT " & n.ToString(CultureInfo.InvariantCulture)
                If s.StartsWith("""") AndAlso s.EndsWith("""") AndAlso s.Length >= 2 Then s = s.Substring(1, s.Length - 2)
                Return " DEFAULT '" & s.Replace("'", "''") & "'"
            End If
            If IsNumeric(d) Then Return " DEFAULT " & CDbl(d).ToString(CultureInfo.InvariantCulture)
            Return ""
        End Function

        ''' <summary>The value in the current record (the field's default member in DAO).</summary>
        Public Property Value As Object Implements _Field.Value
            Get
                If _rs Is Nothing Then Lever(3219)
                Return _rs.LireValeur(_i)
            End Get
            Set(value As Object)
                If _rs Is Nothing Then Lever(3219)
                _rs.EcrireValeur(_i, value)
            End Set
        End Property

        ' A field read where a value is wanted gives its value, as DAO's default member does.
        Public Overrides Function ToString() As String
            If _rs Is Nothing Then Return _nom
            Return Convert.ToString(Value)
        End Function

        Private Function V() As IConvertible
            Dim x As Object = Value
            If TypeOf x Is DBNull Then Return DBNull.Value
            Return DirectCast(x, IConvertible)
        End Function

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Dim x As Object = Value
            If TypeOf x Is IConvertible Then Return DirectCast(x, IConvertible).GetTypeCode()
            Return TypeCode.Object
        End Function
        Private Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return V().ToBoolean(p)
        End Function
        Private Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return V().ToChar(p)
        End Function
        Private Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return V().ToSByte(p)
        End Function
        Private Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return V().ToByte(p)
        End Function
        Private Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return V().ToInt16(p)
        End Function
        Private Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return V().ToUInt16(p)
        End Function
        Private Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return V().ToInt32(p)
        End Function
        Private Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return V().ToUInt32(p)
        End Function
        Private Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return V().ToInt64(p)
        End Function
        Private Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return V().ToUInt64(p)
        End Function
        Private Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return V().ToSingle(p)
        End Function
        Private Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return V().ToDouble(p)
        End Function
        Private Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return V().ToDecimal(p)
        End Function
        Private Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return V().ToDateTime(p)
        End Function
        Private Function ToString1(p As IFormatProvider) As String Implements IConvertible.ToString
            Return V().ToString(p)
        End Function
        Private Function ToType(t As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return V().ToType(t, p)
        End Function
    End Class

    Public Class [Property]
        Private ReadOnly _nom As String
        Private ReadOnly _valeur As Object

        Friend Sub New(nom As String, valeur As Object)
            _nom = nom
            _valeur = valeur
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _nom
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return _valeur
            End Get
        End Property
    End Class

    Public Class Properties
        Inherits DaoCollection(Of [Property])
        Friend ReadOnly Elements As New List(Of [Property])
        Friend Overrides Function Contenu() As List(Of [Property])
            Return Elements
        End Function
        Friend Overrides Function NomDe(e As [Property]) As String
            Return e.Name
        End Function
        ' DAO says "property not found" rather than "item not found" here.
        Default Public Overloads ReadOnly Property Item(index As Object) As [Property]
            Get
                If TypeOf index Is String Then
                    For Each p As [Property] In Elements
                        If String.Equals(p.Name, CStr(index), StringComparison.OrdinalIgnoreCase) Then Return p
                    Next
                    Lever(3270)
                End If
                Return MyBase.Item(index)
            End Get
        End Property
    End Class

End Namespace
