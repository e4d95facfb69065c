' Stand-in for DAO's Database, TableDef, Index and QueryDef objects (Data Access Objects, the Jet
' engine's object library): the members the program calls, over an SQLite file (see
' JetEngine.vb). TableDefs.Append creates the table, Fields.Append on a stored table adds the
' column (ALTER TABLE), Indexes.Append creates the index.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace DAO

    Public Class Recordsets
        Inherits DaoCollection(Of Recordset)
        Friend ReadOnly Elements As New List(Of Recordset)
        Friend Overrides Function Contenu() As List(Of Recordset)
            Return Elements
        End Function
        Friend Overrides Function NomDe(e As Recordset) As String
            Return e.Name
        End Function
    End Class

    ''' <summary>An open base (an SQLite file).</summary>
    Public Class Database
        Private ReadOnly _workspace As Workspace
        Private ReadOnly _nom As String
        Private ReadOnly _connect As String
        Private _base As SqlBase
        Private ReadOnly _lectureSeule As Boolean
        Private ReadOnly _recordsets As New Recordsets()

        Friend Sub New(ws As Workspace, nom As String, connect As String, base As SqlBase, lectureSeule As Boolean)
            _workspace = ws
            _nom = nom
            _connect = connect
            _base = base
            _lectureSeule = lectureSeule
        End Sub

        Friend ReadOnly Property Base As SqlBase
            Get
                If _base Is Nothing Then Lever(3420)
                Return _base
            End Get
        End Property

        Friend ReadOnly Property LectureSeule As Boolean
            Get
                Return _lectureSeule
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return _nom
            End Get
        End Property

        Public ReadOnly Property Recordsets As Recordsets
            Get
                Return _recordsets
            End Get
        End Property

        Public ReadOnly Property TableDefs As TableDefs
            Get
                Return New TableDefs(Me)
            End Get
        End Property

        ''' <summary>Opens a recordset on a table name or on a Jet SELECT.</summary>
        Public Function OpenRecordset(Name As String, Optional Type As Object = Nothing, Optional Options As Object = Nothing, Optional LockEdit As Object = Nothing) As Recordset
            Return New Recordset(Me, Name, Type, Options, LockEdit, Nothing)
        End Function

        ''' <summary>Runs an action query (INSERT, UPDATE, DELETE...) written in Jet SQL.</summary>
        Public Sub Execute(Query As String, Optional Options As Object = Nothing)
            ' Options is never read, here or in QueryDef.Execute. In DAO, dbFailOnError makes a
            ' failing action query raise an error and roll back its changes, and without it Jet
            ' skips the rows it cannot change.
            If _lectureSeule Then Lever(3027)
            Base.Executer(JetSql.Traduire(Query, Nothing, AddressOf Base.Colonnes))
        End Sub

        ''' <summary>Jet's database password: an SQLite file here has none, so nothing changes.</summary>
        Public Sub NewPassword(bstrOld As String, bstrNew As String)
            Verifier()
        End Sub

        Private Sub Verifier()
            If _base Is Nothing Then Lever(3420)
        End Sub

        ''' <summary>An action query with its parameters (QueryDef.Execute).</summary>
        Friend Sub Executer(requete As String, parametres As Dictionary(Of String, Object))
            If _lectureSeule Then Lever(3027)
            Dim valeurs As New List(Of KeyValuePair(Of String, Object))
            For Each kv As KeyValuePair(Of String, Object) In parametres
                valeurs.Add(New KeyValuePair(Of String, Object)("@" & kv.Key.ToLowerInvariant(), kv.Value))
            Next
            Dim sql As String = JetSql.Traduire(requete, Function(mot) If(parametres.ContainsKey(mot), "@" & mot.ToLowerInvariant(), Nothing), AddressOf Base.Colonnes)
            Base.Executer(sql, valeurs)
        End Sub

        Public Function CreateTableDef(Optional Name As Object = Nothing, Optional Attributes As Object = Nothing, Optional SourceTableName As Object = Nothing, Optional Connect As Object = Nothing) As TableDef
            ' Only Name is used. Attributes, SourceTableName and Connect are ignored, so this stub
            ' cannot make a linked table, while DAO links an external table through Connect and
            ' SourceTableName.
            Return New TableDef(Me, If(Absent(Name), "", CStr(Name)), False)
        End Function

        ''' <summary>A query; a name of "" makes a temporary one, as the program uses.</summary>
        Public Function CreateQueryDef(Optional Name As Object = Nothing, Optional SQLText As Object = Nothing) As QueryDef
            ' The name is passed on but never kept or stored, so a named query is not saved in the
            ' base. DAO appends a QueryDef with a non-empty name to the base's QueryDefs as soon
            ' as it is created.
            Return New QueryDef(Me, If(Absent(Name), "", CStr(Name)), If(Absent(SQLText), "", CStr(SQLText)))
        End Function


        Public Sub Close()
            Verifier()
            For Each r As Recordset In _recordsets.Elements.ToArray()
                r.Close()
            Next
            _workspace.Oublier(Me)
            _base.Rendre()
            _base = Nothing
        End Sub
    End Class

    ''' <summary>The tables of the base, read from the file each time.</summary>
    Public Class TableDefs
        Inherits DaoCollection(Of TableDef)
        Private ReadOnly _db As Database

        Friend Sub New(db As Database)
            _db = db
        End Sub

        Friend Overrides Function Contenu() As List(Of TableDef)
            Dim l As New List(Of TableDef)
            For Each t As String In _db.Base.Tables()
                l.Add(New TableDef(_db, t, True))
            Next
            Return l
        End Function

        Friend Overrides Function NomDe(e As TableDef) As String
            Return e.Name
        End Function

        Public Sub Refresh()
        End Sub

        ''' <summary>Creates the table with its fields, then its indexes.</summary>
        Public Sub Append([Object] As TableDef)
            Dim td As TableDef = [Object]
            If _db.Base.NomTable(td.Name) IsNot Nothing Then Lever(3010, description:="La table '" & td.Name & "' existe déjà.")
            Dim colonnes As New List(Of String)
            Dim compteur As Boolean = False
            For Each f As Field In td.FieldsEnAttente
                Dim def As String = SqlBase.Quote(f.Name) & " "
                If (f.Attributes And FieldAttributeEnum.dbAutoIncrField) <> 0 AndAlso Not compteur Then
                    def &= "INTEGER PRIMARY KEY AUTOINCREMENT"
                    compteur = True
                Else
                    def &= TypeMap.VersDeclare(f.Type, f.Size)
                    If f.Type = DataTypeEnum.dbText OrElse f.Type = DataTypeEnum.dbMemo Then def &= " COLLATE NOCASE"
                    If f.Required OrElse f.Type = DataTypeEnum.dbBoolean Then def &= " NOT NULL"
                    def &= f.ClauseDefaut()
                End If
                colonnes.Add(def)
            Next
            If colonnes.Count = 0 Then Lever(3264, description:="Aucun champ défini - impossible d'ajouter un objet TableDef ou Index.")
            _db.Base.Executer("CREATE TABLE " & SqlBase.Quote(td.Name) & " (" & String.Join(", ", colonnes) & ")")
            td.Stocker(_db)
            For Each i As Index In td.IndexEnAttente
                td.Indexes.Append(i)
            Next
        End Sub

    End Class

    ''' <summary>A table: stored in the base, or being built before TableDefs.Append.</summary>
    Public Class TableDef
        Private _db As Database
        Private _nom As String
        Private _stockee As Boolean
        Friend ReadOnly FieldsEnAttente As New List(Of Field)
        Friend ReadOnly IndexEnAttente As New List(Of Index)

        ''' <summary>A table definition not yet tied to a base (New DAO.TableDef).</summary>
        Public Sub New()
            _nom = ""
        End Sub

        Friend Sub New(db As Database, nom As String, stockee As Boolean)
            _db = db
            _nom = nom
            _stockee = stockee
        End Sub

        Friend ReadOnly Property Db As Database
            Get
                Return _db
            End Get
        End Property

        Friend ReadOnly Property Stockee As Boolean
            Get
                Return _stockee
            End Get
        End Property

        Friend Sub Stocker(db As Database)
            _db = db
            _stockee = True
            FieldsEnAttente.Clear()
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _nom
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Public ReadOnly Property Indexes As Indexes
            Get
                Return New Indexes(Me)
            End Get
        End Property

        Public Function CreateField(Optional Name As Object = Nothing, Optional Type As Object = Nothing, Optional Size As Object = Nothing) As Field
            Dim f As New Field()
            If Not Absent(Name) Then f.Name = CStr(Name)
            If Not Absent(Type) Then f.Type = CShort(Type)
            If Not Absent(Size) Then f.Size = CInt(Size)
            Return f
        End Function

        Public Function CreateIndex(Optional Name As Object = Nothing) As Index
            Dim i As New Index()
            If Not Absent(Name) Then i.Name = CStr(Name)
            Return i
        End Function

        ''' <summary>Adds a field: kept until the table is created, or added to the stored table.</summary>
        Friend Sub AjouterChamp(f As Field)
            If Not _stockee Then
                For Each g As Field In FieldsEnAttente
                    If String.Equals(g.Name, f.Name, StringComparison.OrdinalIgnoreCase) Then Lever(3191)
                Next
                FieldsEnAttente.Add(f)
                Exit Sub
            End If
            Dim t As String = _db.Base.NomTable(_nom)
            If t Is Nothing Then Lever(3011, _nom)
            For Each c As ColonneInfo In _db.Base.Colonnes(t)
                If String.Equals(c.Nom, f.Name, StringComparison.OrdinalIgnoreCase) Then Lever(3191)
            Next
            Dim def As String = SqlBase.Quote(f.Name) & " " & TypeMap.VersDeclare(f.Type, f.Size)
            If f.Type = DataTypeEnum.dbText OrElse f.Type = DataTypeEnum.dbMemo Then def &= " COLLATE NOCASE"
            def &= f.ClauseDefaut()
            ' A Yes/No field is never Null in Jet: existing rows read No.
            If f.Type = DataTypeEnum.dbBoolean Then def &= " NOT NULL"
            _db.Base.Executer("ALTER TABLE " & SqlBase.Quote(t) & " ADD COLUMN " & def)
        End Sub

        ''' <summary>Fields of the stored table, or the ones appended so far.</summary>
        Friend Function Champs() As List(Of Field)
            If Not _stockee Then Return FieldsEnAttente
            Dim t As String = _db.Base.NomTable(_nom)
            If t Is Nothing Then Lever(3011, _nom)
            Dim l As New List(Of Field)
            For Each c As ColonneInfo In _db.Base.Colonnes(t)
                l.Add(New Field(c))
            Next
            Return l
        End Function

        ''' <summary>Indexes of the stored table (PrimaryKey for its primary key).</summary>
        Friend Function Index() As List(Of Index)
            If Not _stockee Then Return IndexEnAttente
            Dim t As String = _db.Base.NomTable(_nom)
            If t Is Nothing Then Lever(3011, _nom)
            Return Indexation.IndexDe(_db.Base, t)
        End Function

        Friend Sub AjouterIndex(i As Index)
            If Not _stockee Then
                IndexEnAttente.Add(i)
                Exit Sub
            End If
            Dim t As String = _db.Base.NomTable(_nom)
            If t Is Nothing Then Lever(3011, _nom)
            Dim cols As List(Of String) = i.NomsChamps()
            If cols.Count = 0 Then Lever(3264, description:="Aucun champ défini - impossible d'ajouter un objet TableDef ou Index.")
            ' The counter column is the table's primary key already.
            If i.Primary AndAlso cols.Count = 1 Then
                For Each c As ColonneInfo In _db.Base.Colonnes(t)
                    If c.Compteur AndAlso String.Equals(c.Nom, cols(0), StringComparison.OrdinalIgnoreCase) Then Exit Sub
                Next
            End If
            Dim q As New List(Of String)
            For Each c As String In cols
                q.Add(SqlBase.Quote(c))
            Next
            ' A primary key over ordinary columns becomes only a UNIQUE index here. SQLite lets
            ' such an index hold any number of Null rows, while Jet refuses Null in any field of a
            ' primary key.
            _db.Base.Executer("CREATE " & If(i.Primary OrElse i.Unique, "UNIQUE ", "") & "INDEX " & SqlBase.Quote(Indexation.NomSqlite(t, i.Name, i.Primary)) & " ON " & SqlBase.Quote(t) & " (" & String.Join(", ", q) & ")")
        End Sub
    End Class

    ''' <summary>Index names: SQLite's are per base, Jet's per table, so the file holds
    ''' "table.name" ("table.PrimaryKey" for a primary key).</summary>
    Friend Module Indexation
        Friend Function NomSqlite(table As String, nom As String, primaire As Boolean) As String
            ' A primary index is always stored, and read back by IndexDe, under the name
            ' PrimaryKey, whatever Name the Index was given. DAO keeps the name set on the Index.
            Return table & "." & If(primaire, "PrimaryKey", nom)
        End Function

        Friend Function IndexDe(b As SqlBase, table As String) As List(Of Index)
            Dim l As New List(Of Index)
            Dim cle As New List(Of String)
            For Each c As ColonneInfo In b.Colonnes(table)
                If c.Cle Then cle.Add(c.Nom)
            Next
            If cle.Count > 0 Then
                Dim p As New Index()
                p.Name = "PrimaryKey" : p.Primary = True : p.Unique = True
                p.Fields = String.Join(";", cle)
                l.Add(p)
            End If
            Dim noms As New List(Of KeyValuePair(Of String, Boolean))
            Using c As Mono.Data.Sqlite.SqliteCommand = b.Commande("PRAGMA index_list(" & SqlBase.Quote(table) & ")")
                Using r As Mono.Data.Sqlite.SqliteDataReader = c.ExecuteReader()
                    While r.Read()
                        Dim n As String = Convert.ToString(r.GetValue(1))
                        If Not n.StartsWith("sqlite_autoindex", StringComparison.OrdinalIgnoreCase) Then noms.Add(New KeyValuePair(Of String, Boolean)(n, Convert.ToInt64(r.GetValue(2)) <> 0))
                    End While
                End Using
            End Using
            For Each kv As KeyValuePair(Of String, Boolean) In noms
                Dim i As New Index()
                Dim n As String = kv.Key
                If n.StartsWith(table & ".", StringComparison.OrdinalIgnoreCase) Then n = n.Substring(table.Length + 1)
                i.Name = n
                i.Unique = kv.Value
                i.Primary = n = "PrimaryKey"
                Dim cols As New List(Of String)
                Using c As Mono.Data.Sqlite.SqliteCommand = b.Commande("PRAGMA index_info(" & SqlBase.Quote(kv.Key) & ")")
                    Using r As Mono.Data.Sqlite.SqliteDataReader = c.ExecuteReader()
                        While r.Read()
                            cols.Add(Convert.ToString(r.GetValue(2)))
                        End While
                    End Using
                End Using
                i.Fields = String.Join(";", cols)
                If i.Primary AndAlso l.Count > 0 AndAlso l(0).Primary Then Continue For
                l.Add(i)
            Next
            Return l
        End Function
    End Module

    Public Class Indexes
        Inherits DaoCollection(Of Index)
        Private ReadOnly _table As TableDef

        Friend Sub New(table As TableDef)
            _table = table
        End Sub

        Friend Overrides Function Contenu() As List(Of Index)
            Return _table.Index()
        End Function

        Friend Overrides Function NomDe(e As Index) As String
            Return e.Name
        End Function

        Public Sub Append([Object] As Index)
            _table.AjouterIndex([Object])
        End Sub
    End Class

    ''' <summary>An index. Fields reads as the index's field collection and takes a list of
    ''' names "a;b" too, as in DAO.</summary>
    Public Class Index
        Private ReadOnly _champs As New Fields(Nothing, New List(Of Field))

        Public Property Name As String = ""
        Public Property Primary As Boolean
        Public Property Unique As Boolean

        Public Property Fields As Object
            Get
                Return _champs
            End Get
            Set(value As Object)
                _champs.Liste().Clear()
                If TypeOf value Is String Then
                    For Each n As String In CStr(value).Split(";"c)
                        ' The + and - marks are stripped and their order is lost, so every column
                        ' of the created index sorts ascending. In DAO, "-Name" in Fields makes
                        ' that field of the index descending.
                        Dim nom As String = n.Trim().TrimStart("+"c, "-"c)
                        If nom <> "" Then _champs.Append(CreateField(nom))
                    Next
                ElseIf TypeOf value Is Fields Then
                    For Each f As Field In DirectCast(value, Fields).Liste()
                        _champs.Append(f)
                    Next
                End If
            End Set
        End Property

        Public Function CreateField(Optional Name As Object = Nothing, Optional Type As Object = Nothing, Optional Size As Object = Nothing) As Field
            Dim f As New Field()
            If Not Absent(Name) Then f.Name = CStr(Name)
            Return f
        End Function

        Friend Function NomsChamps() As List(Of String)
            Dim l As New List(Of String)
            For Each f As Field In _champs.Liste()
                l.Add(f.Name)
            Next
            Return l
        End Function
    End Class

    Public Class Parameter
        Public Property Name As String = ""
        Public Property Value As Object = DBNull.Value
    End Class

    Public Class Parameters
        Inherits DaoCollection(Of Parameter)
        Friend ReadOnly Elements As New List(Of Parameter)
        Friend Overrides Function Contenu() As List(Of Parameter)
            Return Elements
        End Function
        Friend Overrides Function NomDe(e As Parameter) As String
            Return e.Name
        End Function
    End Class

    ''' <summary>A query with parameters: "PARAMETERS p Text (255), q Long; SELECT ...".</summary>
    Public Class QueryDef
        Private ReadOnly _db As Database
        Private ReadOnly _sql As String
        Private ReadOnly _parametres As New Parameters()

        Friend Sub New(db As Database, nom As String, sql As String)
            _db = db
            Dim m As Match = Regex.Match(sql, "^\s*PARAMETERS\s+([^;]*);", RegexOptions.IgnoreCase)
            If m.Success Then
                For Each decl As String In Regex.Split(m.Groups(1).Value, ",(?![^(]*\))")
                    Dim n As Match = Regex.Match(decl, "^\s*(\[[^\]]+\]|\S+)")
                    If n.Success Then
                        Dim p As New Parameter()
                        p.Name = n.Groups(1).Value.Trim("["c, "]"c)
                        _parametres.Elements.Add(p)
                    End If
                Next
                sql = sql.Substring(m.Length)
            End If
            _sql = sql
        End Sub

        Public ReadOnly Property Parameters As Parameters
            Get
                Return _parametres
            End Get
        End Property

        Friend Function Valeurs() As Dictionary(Of String, Object)
            Dim d As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each p As Parameter In _parametres.Elements
                d(p.Name) = p.Value
            Next
            Return d
        End Function

        Public Function OpenRecordset(Optional Type As Object = Nothing, Optional Options As Object = Nothing, Optional LockEdit As Object = Nothing) As Recordset
            Return New Recordset(_db, _sql, Type, Options, LockEdit, Valeurs())
        End Function

        Public Sub Execute(Optional Options As Object = Nothing)
            _db.Executer(_sql, Valeurs())
        End Sub

        ' A query holds no open cursor of its own, so closing it frees nothing.
        Public Sub Close()
        End Sub
    End Class

End Namespace
