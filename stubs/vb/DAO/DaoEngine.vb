' Stand-in for DAO's DBEngine, Workspace and Error objects and DAO's collections (Data Access
' Objects, the Jet engine's object library): the members the program calls, over SQLite files
' (see JetEngine.vb).
Imports System.Collections

Namespace DAO

    ''' <summary>DAO's collections: Count, Item by position or by name (error 3265 if absent).</summary>
    Public MustInherit Class DaoCollection(Of T)
        Implements IEnumerable

        Friend Function Liste() As List(Of T)
            Return Contenu()
        End Function

        Friend MustOverride Function Contenu() As List(Of T)
        Friend MustOverride Function NomDe(element As T) As String

        ''' <summary>Another way a collection finds an element by name.</summary>
        Friend Overridable Function Trouver(nom As String, ByRef element As T) As Boolean
            Return False
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Contenu().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Object) As T
            Get
                Dim l As List(Of T) = Contenu()
                If TypeOf index Is String Then
                    For Each e As T In l
                        If String.Equals(NomDe(e), CStr(index), StringComparison.OrdinalIgnoreCase) Then Return e
                    Next
                    Dim autre As T = Nothing
                    If Trouver(CStr(index), autre) Then Return autre
                    Lever(3265)
                Else
                    Dim i As Integer = CInt(index)
                    If i < 0 OrElse i >= l.Count Then Lever(3265)
                    Return l(i)
                End If
                Return Nothing
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Contenu().ToArray().GetEnumerator()
        End Function
    End Class

    ''' <summary>A DAO error, as listed in DBEngine.Errors.</summary>
    Public Class [Error]
        Private ReadOnly _numero As Integer
        Private ReadOnly _description As String
        Private ReadOnly _source As String

        Friend Sub New(numero As Integer, description As String, source As String)
            _numero = numero
            _description = description
            _source = source
        End Sub

        Public ReadOnly Property Number As Integer
            Get
                Return _numero
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return _description
            End Get
        End Property

    End Class

    Public Class Errors
        Inherits DaoCollection(Of [Error])
        Friend Overrides Function Contenu() As List(Of [Error])
            Return LastErrors
        End Function
        Friend Overrides Function NomDe(e As [Error]) As String
            Return CStr(e.Number)
        End Function
    End Class

    ''' <summary>The engine: its workspaces (the first one is the default workspace) and the
    ''' settings the program gives it.</summary>
    Public Class DBEngine
        Private ReadOnly _workspaces As New Workspaces()

        Public Property IniPath As String = ""
        Public Property DefaultUser As String = "admin"
        Public Property DefaultPassword As String = ""
        ''' <summary>The workgroup file (.mda) of Jet's user-level security: kept, not read here.</summary>
        Public Property SystemDB As String = ""

        Public ReadOnly Property Version As String
            Get
                Return "3.6"
            End Get
        End Property

        Public ReadOnly Property Workspaces As Workspaces
            Get
                If _workspaces.Elements.Count = 0 Then
                    _workspaces.Elements.Add(New Workspace(Me, "#Default Workspace#", DefaultUser, True))
                End If
                Return _workspaces
            End Get
        End Property

        Public ReadOnly Property Errors As Errors
            Get
                Return New Errors()
            End Get
        End Property

        Public Function CreateWorkspace(Name As String, UserName As String, Password As String, Optional UseType As Object = Nothing) As Workspace
            ' As in DAO, the new workspace is not appended to Workspaces.
            Return New Workspace(Me, If(Name, ""), If(UserName, ""), False)
        End Function

        Public Function OpenDatabase(Name As String, Optional Options As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Connect As Object = Nothing) As Database
            Return Workspaces(0).OpenDatabase(Name, Options, [ReadOnly], Connect)
        End Function

        Public Sub BeginTrans()
            Workspaces(0).BeginTrans()
        End Sub

        Public Sub CommitTrans(Optional [Option] As Integer = 0)
            Workspaces(0).CommitTrans()
        End Sub

        Public Sub Rollback()
            Workspaces(0).Rollback()
        End Sub

        ''' <summary>Jet's tuning options (lock counts...): SQLite has no such limits.</summary>
        Public Sub SetOption([Option] As Integer, Value As Object)
        End Sub

        ''' <summary>Jet's background work (lock release, cache refresh): SQLite needs none.</summary>
        Public Sub Idle(Optional Action As Object = Nothing)
        End Sub
    End Class

    ''' <summary>The engine class under its COM class name (New DAO.DBEngineClass()).</summary>
    Public Class DBEngineClass
        Inherits DBEngine
    End Class

    Public Class Workspaces
        Inherits DaoCollection(Of Workspace)
        Friend ReadOnly Elements As New List(Of Workspace)
        Friend Overrides Function Contenu() As List(Of Workspace)
            Return Elements
        End Function
        Friend Overrides Function NomDe(e As Workspace) As String
            Return e.Name
        End Function
    End Class

    Public Class Databases
        Inherits DaoCollection(Of Database)
        Friend ReadOnly Elements As New List(Of Database)
        Friend Overrides Function Contenu() As List(Of Database)
            Return Elements
        End Function
        Friend Overrides Function NomDe(e As Database) As String
            Return e.Name
        End Function
    End Class

    ''' <summary>A session of the engine: its open databases, and the transactions that span them.</summary>
    Public Class Workspace
        Private ReadOnly _moteur As DBEngine
        Private ReadOnly _nom As String
        Private ReadOnly _utilisateur As String
        Private ReadOnly _defaut As Boolean
        Private ReadOnly _databases As New Databases()
        ' The bases each open transaction level began on.
        Private ReadOnly _niveaux As New Stack(Of List(Of SqlBase))

        Friend Sub New(moteur As DBEngine, nom As String, utilisateur As String, defaut As Boolean)
            _moteur = moteur
            _nom = nom
            _utilisateur = utilisateur
            _defaut = defaut
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _nom
            End Get
        End Property

        ''' <summary>An ODBC setting, kept: no ODBC source is reached here.</summary>
        Public Property IsolateODBCTrans As Short

        Public ReadOnly Property Databases As Databases
            Get
                Return _databases
            End Get
        End Property

        ''' <summary>Opens a base. The connect string (";pwd=...", "MS Access;PWD=...", "ODBC;...")
        ''' is accepted; an ODBC string opens the file its DBQ= names. No password is read.</summary>
        Public Function OpenDatabase(Name As String, Optional Options As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Connect As Object = Nothing) As Database
            Dim chemin As String = If(Name, "")
            Dim connexion As String = If(Absent(Connect), "", CStr(Connect))
            If chemin.Trim() = "" AndAlso connexion <> "" Then
                ' An Access ODBC source names its file (DBQ=); a server's database (DATABASE=) is
                ' opened only where a file of that name is at hand: no server is reached here.
                Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(connexion, "(?:DBQ|Data Source)\s*=\s*([^;]+)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                If Not m.Success Then
                    m = System.Text.RegularExpressions.Regex.Match(connexion, "DATABASE\s*=\s*([^;]+)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    If Not m.Success OrElse Not System.IO.File.Exists(SqlBase.CheminLocal(m.Groups(1).Value)) Then Lever(3151, "ODBC")
                End If
                chemin = m.Groups(1).Value.Trim()
            End If
            Dim lecture As Boolean = False
            If Not Absent([ReadOnly]) Then lecture = CBool([ReadOnly])
            Dim db As New Database(Me, chemin, connexion, SqlBase.Prendre(chemin), lecture)
            _databases.Elements.Add(db)
            ' A base opened inside a transaction takes part in it.
            For Each niveau As List(Of SqlBase) In _niveaux.Reverse()
                If Not niveau.Contains(db.Base) Then
                    db.Base.Commencer()
                    niveau.Add(db.Base)
                End If
            Next
            Return db
        End Function

        Friend Sub Oublier(db As Database)
            _databases.Elements.Remove(db)
        End Sub

        Public Sub BeginTrans()
            Dim niveau As New List(Of SqlBase)
            For Each db As Database In _databases.Elements
                If Not niveau.Contains(db.Base) Then
                    db.Base.Commencer()
                    niveau.Add(db.Base)
                End If
            Next
            _niveaux.Push(niveau)
        End Sub

        Public Sub CommitTrans(Optional [Option] As Integer = 0)
            If _niveaux.Count = 0 Then Lever(3034)
            For Each b As SqlBase In _niveaux.Pop()
                If b.Profondeur > 0 Then b.Valider()
            Next
        End Sub

        Public Sub Rollback()
            If _niveaux.Count = 0 Then Lever(3034)
            For Each b As SqlBase In _niveaux.Pop()
                If b.Profondeur > 0 Then b.Annuler()
            Next
        End Sub

        ''' <summary>Closes the workspace and its databases. As in DAO, closing the default
        ''' workspace does nothing.</summary>
        Public Sub Close()
            If _defaut Then Exit Sub
            While _niveaux.Count > 0
                Rollback()
            End While
            For Each db As Database In _databases.Elements.ToArray()
                db.Close()
            Next
            _moteur.Workspaces.Elements.Remove(Me)
        End Sub
    End Class

End Namespace
