' Stand-in for ADODB (ActiveX Data Objects) over the Jet OLE DB provider: the Connection,
' Recordset and Field members and the enumeration values the program calls. It runs on the same
' engine as the DAO stand-in (an SQLite file for the .mdb the connection string names).
Imports System.Text.RegularExpressions

Namespace ADODB

    Public Enum CursorTypeEnum
        ''' <summary>
        ''' Only adOpenKeyset exists in this stub and Recordset.Open ignores the cursor type, unlike
        ''' ADO with its four cursor types.
        ''' </summary>
        adOpenKeyset = 1
    End Enum

    Public Enum LockTypeEnum
        ''' <summary>
        ''' ADO also has adLockReadOnly, adLockPessimistic and adLockBatchOptimistic.
        ''' </summary>
        adLockOptimistic = 3
    End Enum

    ''' <summary>A connection: "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=file.mdb".</summary>
    Public Class Connection
        Private _db As DAO.Database

        Public Property ConnectionString As String = ""

        ''' <summary>0 closed (adStateClosed), 1 open (adStateOpen).</summary>
        Public ReadOnly Property State As Integer
            Get
                Return If(_db Is Nothing, 0, 1)
            End Get
        End Property

        Friend ReadOnly Property Database As DAO.Database
            Get
                If _db Is Nothing Then Err.Raise(3709, "ADODB.Connection", "La connexion ne peut pas être utilisée pour effectuer cette opération. Elle est fermée ou non valide dans ce contexte.")
                Return _db
            End Get
        End Property

        ''' <summary>
        ''' Only the Data Source path is used here; ADO also passes the provider, user, password and
        ''' options on.
        ''' </summary>
        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = -1)
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Dim m As Match = Regex.Match(Me.ConnectionString, "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase)
            Dim chemin As String = If(m.Success, m.Groups(1).Value.Trim().Trim(""""c), Me.ConnectionString)
            _db = New DAO.DBEngine().OpenDatabase(chemin)
        End Sub

        Public Sub Close()
            If _db Is Nothing Then Err.Raise(3704, "ADODB.Connection", "Opération non autorisée si l'objet est fermé.")
            _db.Close()
            _db = Nothing
        End Sub
    End Class

    ''' <summary>A recordset, read through a DAO recordset of the same engine. As in ADO, setting
    ''' a field's value starts the edit that Update writes.</summary>
    Public Class Recordset
        Private _rs As DAO.Recordset

        ''' <summary>A DAO recordset used where the program holds an ADO one.</summary>
        Public Shared Narrowing Operator CType(rs As DAO.Recordset) As Recordset
            If rs Is Nothing Then Return Nothing
            Dim r As New Recordset()
            r._rs = rs
            Return r
        End Operator

        Private ReadOnly Property Interne As DAO.Recordset
            Get
                If _rs Is Nothing Then Err.Raise(3704, "ADODB.Recordset", "Opération non autorisée si l'objet est fermé.")
                Return _rs
            End Get
        End Property

        Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = -1, Optional LockType As LockTypeEnum = -1, Optional Options As Integer = -1)
            ' Unlike ADO, a connection string given as ActiveConnection raises 3001 here.
            Dim cn As Connection = TryCast(ActiveConnection, Connection)
            If cn Is Nothing Then Err.Raise(3001, "ADODB.Recordset", "Les arguments sont de type incorrect, en dehors des limites autorisées ou en conflit.")
            ' adLockReadOnly (the default) gives a read-only recordset
            Dim type As DAO.RecordsetTypeEnum = If(LockType = LockTypeEnum.adLockOptimistic, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            _rs = cn.Database.OpenRecordset(CStr(Source), type)
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return Interne.EOF
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Interne.BOF
            End Get
        End Property

        Public Sub MoveFirst()
            Interne.MoveFirst()
        End Sub

        Public Sub MoveNext()
            Interne.MoveNext()
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Interne)
            End Get
        End Property

        ''' <summary>
        ''' Fields and Values are ignored here, where ADO first writes those values into those
        ''' fields.
        ''' </summary>
        Public Sub Update(Optional Fields As Object = Nothing, Optional Values As Object = Nothing)
            If Interne.EnEdition Then Interne.Update()
        End Sub

        Public Sub Close()
            Interne.Close()
            _rs = Nothing
        End Sub

        ''' <summary>0 closed (adStateClosed), 1 open (adStateOpen).</summary>
        Public ReadOnly Property State As Integer
            Get
                Return If(_rs Is Nothing, 0, 1)
            End Get
        End Property
    End Class

    Public Class Fields
        Private ReadOnly _rs As DAO.Recordset

        Friend Sub New(rs As DAO.Recordset)
            _rs = rs
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim f As DAO.Field
                Try
                    f = _rs.Fields(Index)
                Catch ex As Exception
                    Err.Raise(3265, "ADODB.Fields", "Impossible de trouver l'objet dans la collection correspondant au nom ou à la référence ordinale demandé.")
                    Return Nothing
                End Try
                Return New Field(_rs, f)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly _rs As DAO.Recordset
        Private ReadOnly _f As DAO.Field

        Friend Sub New(rs As DAO.Recordset, f As DAO.Field)
            _rs = rs
            _f = f
        End Sub

        Public Property Value As Object
            Get
                Return _f.Value
            End Get
            Set(value As Object)
                If Not _rs.EnEdition Then _rs.Edit()
                _f.Value = value
            End Set
        End Property
    End Class

End Namespace
