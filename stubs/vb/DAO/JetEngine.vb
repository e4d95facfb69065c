' Stand-in for the Jet database engine that sits under DAO (and under ADODB's Jet provider):
' the engine the program's .mdb files need. Here a base is an SQLite file opened through
' Mono.Data.Sqlite; the Jet SQL the program holds is translated when it runs (JetSql), Jet's
' functions and LIKE patterns are SQLite functions (JetFunction, JetLike), dates are stored as
' ISO text "yyyy-MM-dd HH:mm:ss", Yes/No as -1/0, and Jet's error numbers are raised through Err.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DAO

    ''' <summary>Raises the engine's errors with Jet's numbers, and records them in DBEngine.Errors.</summary>
    Friend Module JetErr
        Friend LastErrors As New List(Of [Error])

        Friend Function Texte(numero As Integer, Optional objet As String = "") As String
            Select Case numero
                Case 3011 : Return "Le moteur de base de données n'a pas pu trouver l'objet '" & objet & "'."
                Case 3020 : Return "Mise à jour ou Annuler sans AddNew ou Edit."
                Case 3021 : Return "Aucun enregistrement en cours."
                Case 3022 : Return "Les modifications n'ont pas été effectuées car elles créeraient des doublons dans l'index, la clé primaire ou la relation."
                Case 3024 : Return "Fichier '" & objet & "' introuvable."
                Case 3027 : Return "Impossible de mettre à jour. Base de données ou objet en lecture seule."
                Case 3034 : Return "Vous avez tenté de valider ou d'annuler une transaction sans l'avoir commencée."
                Case 3044 : Return "'" & objet & "' n'est pas un chemin d'accès valide."
                Case 3051 : Return "Le moteur de base de données ne peut pas ouvrir le fichier '" & objet & "'."
                Case 3061 : Return "Trop peu de paramètres."
                Case 3078 : Return "Le moteur de base de données ne peut pas trouver la table source ou la requête '" & objet & "'."
                Case 3151 : Return "Échec de la connexion ODBC à '" & objet & "'."
                Case 3163 : Return "Le champ est trop petit pour accepter la quantité de données que vous avez tenté d'ajouter."
                Case 3167 : Return "Enregistrement supprimé."
                Case 3191 : Return "Impossible de définir un champ plusieurs fois."
                Case 3219 : Return "Opération non valide."
                Case 3251 : Return "L'opération n'est pas prise en charge pour ce type d'objet."
                Case 3265 : Return "Élément non trouvé dans cette collection."
                Case 3270 : Return "Propriété non trouvée."
                Case 3314 : Return "Le champ '" & objet & "' ne peut pas contenir une valeur Null."
                Case 3343 : Return "Format de base de données '" & objet & "' non reconnu."
                Case 3420 : Return "Objet non valide ou qui n'est plus défini."
                Case 3421 : Return "Erreur de conversion du type de données."
                Case Else : Return "Erreur de syntaxe ou d'exécution : " & objet
            End Select
        End Function

        ''' <summary>An optional argument left out (Nothing, Null or Missing.Value).</summary>
        Friend Function Absent(o As Object) As Boolean
            Return o Is Nothing OrElse TypeOf o Is DBNull OrElse TypeOf o Is System.Reflection.Missing
        End Function

        Friend Sub Lever(numero As Integer, Optional objet As String = "", Optional description As String = Nothing)
            If description Is Nothing Then description = Texte(numero, objet)
            ' DBEngine.Errors here keeps only the newest error, cleared before each raise, and its
            ' source is always "DAO.Database", whatever object failed; in DAO, one failing
            ' operation can leave several Error objects in the collection, and the source names
            ' the object that raised it.
            LastErrors.Clear()
            LastErrors.Add(New [Error](numero, description, "DAO.Database"))
            Err.Raise(numero, "DAO.Database", description)
        End Sub

        ''' <summary>Turns an SQLite failure into the Jet error the program tests for.</summary>
        Friend Sub LeverSqlite(ex As Exception, sql As String)
            Dim m As String = ex.Message
            If m.IndexOf("no such table", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Dim nom As String = m.Substring(m.IndexOf("no such table", StringComparison.OrdinalIgnoreCase) + 13).Trim(" "c, ":"c, vbCr, vbLf)
                Lever(3078, nom)
            ElseIf m.IndexOf("UNIQUE constraint", StringComparison.OrdinalIgnoreCase) >= 0 OrElse m.IndexOf("PRIMARY KEY", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Lever(3022)
            ElseIf m.IndexOf("NOT NULL constraint", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Lever(3314, m.Substring(m.LastIndexOf(":"c) + 1).Trim())
            ElseIf m.IndexOf("no such column", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Lever(3061, description:=Texte(3061) & " (" & m.Trim() & ")")
            ElseIf m.IndexOf("database is locked", StringComparison.OrdinalIgnoreCase) >= 0 OrElse m.IndexOf("busy", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Lever(3260, description:="Mise à jour impossible ; verrouillé par un autre utilisateur.")
            ElseIf m.IndexOf("not a database", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Lever(3343)
            Else
                ' Every other SQLite failure becomes 3075 here, including those Jet reports under
                ' their own numbers, such as 3134 for a faulty INSERT INTO statement or 3131 for a
                ' faulty FROM clause.
                Lever(3075, description:="Erreur de syntaxe dans l'expression de requête '" & sql & "' (" & m.Trim() & ").")
            End If
        End Sub
    End Module

    ''' <summary>One shared SQLite connection per file, with Jet's nested transactions.</summary>
    Friend Class SqlBase
        Private Shared ReadOnly Ouvertes As New Dictionary(Of String, SqlBase)(StringComparer.Ordinal)
        Private Shared Enregistre As Boolean

        Friend ReadOnly Chemin As String
        Friend ReadOnly Conn As SqliteConnection
        Private Utilisateurs As Integer
        Friend Profondeur As Integer
        ''' <summary>Counts the writes to the file, so that dynasets know when to read a row again.</summary>
        Friend Version As Long

        Private Sub New(chemin As String)
            Me.Chemin = chemin
            Conn = New SqliteConnection("Data Source=" & chemin & ";Version=3;FailIfMissing=True;")
            Conn.Open()
            Using c As SqliteCommand = Conn.CreateCommand()
                c.CommandText = "PRAGMA busy_timeout = 5000"
                c.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>The file a Windows path names here: backslashes become slashes, and a
        ''' component that differs only in case from an existing one is taken as that one.</summary>
        Friend Shared Function CheminLocal(nom As String) As String
            Dim p As String = nom.Trim().Replace("\"c, "/"c)
            If File.Exists(p) OrElse p = "" Then Return p
            Dim parties() As String = p.Split("/"c)
            Dim courant As String = If(p.StartsWith("/"), "/", Directory.GetCurrentDirectory())
            For i As Integer = 0 To parties.Length - 1
                Dim partie As String = parties(i)
                If partie = "" Then Continue For
                Dim essai As String = Path.Combine(courant, partie)
                If Not File.Exists(essai) AndAlso Not Directory.Exists(essai) AndAlso Directory.Exists(courant) Then
                    For Each e As String In Directory.GetFileSystemEntries(courant)
                        If String.Equals(Path.GetFileName(e), partie, StringComparison.OrdinalIgnoreCase) Then essai = e : Exit For
                    Next
                End If
                courant = essai
            Next
            Return If(File.Exists(courant), courant, p)
        End Function

        Friend Shared Function Prendre(nom As String) As SqlBase
            If Not Enregistre Then
                SqliteFunction.RegisterFunction(GetType(JetFunction))
                SqliteFunction.RegisterFunction(GetType(JetLike))
                Enregistre = True
            End If
            Dim chemin As String = CheminLocal(nom)
            If chemin = "" OrElse Not Directory.Exists(If(Path.GetDirectoryName(Path.GetFullPath(chemin)), "/")) Then Lever(3044, nom)
            If Not File.Exists(chemin) Then Lever(3024, nom)
            chemin = Path.GetFullPath(chemin)
            SyncLock Ouvertes
                Dim b As SqlBase = Nothing
                If Not Ouvertes.TryGetValue(chemin, b) Then
                    Try
                        b = New SqlBase(chemin)
                        b.Scalaire("SELECT count(*) FROM sqlite_master")
                    Catch ex As Exception
                        If b IsNot Nothing Then b.Conn.Dispose()
                        Lever(3343, nom)
                    End Try
                    Ouvertes(chemin) = b
                End If
                b.Utilisateurs += 1
                Return b
            End SyncLock
        End Function

        Friend Sub Rendre()
            SyncLock Ouvertes
                Utilisateurs -= 1
                If Utilisateurs <= 0 Then
                    While Profondeur > 0
                        Annuler()
                    End While
                    Ouvertes.Remove(Chemin)
                    Conn.Dispose()
                End If
            End SyncLock
        End Sub

        Friend Function Commande(sql As String, Optional valeurs As IList(Of KeyValuePair(Of String, Object)) = Nothing) As SqliteCommand
            Dim c As SqliteCommand = Conn.CreateCommand()
            c.CommandText = sql
            If valeurs IsNot Nothing Then
                For Each kv As KeyValuePair(Of String, Object) In valeurs
                    c.Parameters.Add(New SqliteParameter(kv.Key, PourSqlite(kv.Value)))
                Next
            End If
            Return c
        End Function

        Friend Function Executer(sql As String, Optional valeurs As IList(Of KeyValuePair(Of String, Object)) = Nothing) As Integer
            SyncLock Conn
                Try
                    Using c As SqliteCommand = Commande(sql, valeurs)
                        Version += 1
                        Return c.ExecuteNonQuery()
                    End Using
                Catch ex As SqliteException
                    LeverSqlite(ex, sql)
                End Try
                Return 0
            End SyncLock
        End Function

        Friend Function Scalaire(sql As String, Optional valeurs As IList(Of KeyValuePair(Of String, Object)) = Nothing) As Object
            SyncLock Conn
                Using c As SqliteCommand = Commande(sql, valeurs)
                    Return c.ExecuteScalar()
                End Using
            End SyncLock
        End Function

        Friend Sub Commencer()
            Executer(If(Profondeur = 0, "BEGIN", "SAVEPOINT jet" & Profondeur))
            Profondeur += 1
        End Sub

        Friend Sub Valider()
            If Profondeur = 0 Then Lever(3034)
            Profondeur -= 1
            Executer(If(Profondeur = 0, "COMMIT", "RELEASE jet" & Profondeur))
        End Sub

        Friend Sub Annuler()
            If Profondeur = 0 Then Lever(3034)
            Profondeur -= 1
            If Profondeur = 0 Then
                Executer("ROLLBACK")
            Else
                Executer("ROLLBACK TO jet" & Profondeur)
                Executer("RELEASE jet" & Profondeur)
            End If
        End Sub

        ''' <summary>Table names of the base, as written in the file.</summary>
        Friend Function Tables() As List(Of String)
            SyncLock Conn
                Dim l As New List(Of String)
                Using c As SqliteCommand = Commande("SELECT name FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite_%' ORDER BY rowid")
                    Using r As SqliteDataReader = c.ExecuteReader()
                        While r.Read()
                            l.Add(r.GetString(0))
                        End While
                    End Using
                End Using
                Return l
            End SyncLock
        End Function

        ''' <summary>The name the table has in the file (Jet names ignore case), or Nothing.</summary>
        Friend Function NomTable(nom As String) As String
            Dim n As String = nom.Trim()
            If n.StartsWith("[") AndAlso n.EndsWith("]") Then n = n.Substring(1, n.Length - 2)
            For Each t As String In Tables()
                If String.Equals(t, n, StringComparison.OrdinalIgnoreCase) Then Return t
            Next
            Return Nothing
        End Function

        ''' <summary>Columns of a table: name, declared type, NOT NULL, default, primary key.</summary>
        Friend Function Colonnes(table As String) As List(Of ColonneInfo)
            SyncLock Conn
                Dim l As New List(Of ColonneInfo)
                Dim sqlTable As String = Convert.ToString(Scalaire("SELECT sql FROM sqlite_master WHERE name = @n", {New KeyValuePair(Of String, Object)("@n", table)}))
                Using c As SqliteCommand = Commande("PRAGMA table_info(" & Quote(table) & ")")
                    Using r As SqliteDataReader = c.ExecuteReader()
                        While r.Read()
                            Dim ci As New ColonneInfo
                            ci.Nom = Convert.ToString(r.GetValue(1))
                            ci.Decl = Convert.ToString(r.GetValue(2))
                            ci.NonNul = Convert.ToInt64(r.GetValue(3)) <> 0
                            ci.Defaut = r.GetValue(4)
                            ci.Cle = Convert.ToInt64(r.GetValue(5)) <> 0
                            TypeMap.DepuisDeclare(ci.Decl, ci.Type, ci.Taille)
                            If ci.Cle AndAlso ci.Decl.ToUpperInvariant() = "INTEGER" Then
                                ' Only an INTEGER PRIMARY KEY numbers itself: Jet's AutoNumber.
                                ci.Compteur = True
                            End If
                            l.Add(ci)
                        End While
                    End Using
                End Using
                Dim auto As Integer = 0
                For Each ci As ColonneInfo In l
                    If ci.Cle Then auto += 1
                Next
                If auto > 1 Then
                    For Each ci As ColonneInfo In l
                        ci.Compteur = False
                    Next
                End If
                Return l
            End SyncLock
        End Function

        Friend Shared Function Quote(nom As String) As String
            Return """" & nom.Replace("""", """""") & """"
        End Function
    End Class

    Friend Class ColonneInfo
        Friend Nom As String
        Friend Decl As String = ""
        Friend Type As Integer = DataTypeEnum.dbText
        Friend Taille As Integer = 255
        Friend NonNul As Boolean
        Friend Defaut As Object
        Friend Cle As Boolean
        Friend Compteur As Boolean
        Friend Table As String        ' base table of a recordset column (Nothing if computed)
        Friend ColonneTable As String ' name of the column in that table
    End Class

    ''' <summary>DAO field types and the SQLite declared types that stand for them.</summary>
    Friend Module TypeMap
        Friend Function VersDeclare(type As Integer, taille As Integer) As String
            Select Case type
                Case DataTypeEnum.dbText : Return "TEXT(" & If(taille > 0, taille, 255) & ")"
                Case DataTypeEnum.dbMemo : Return "LONGTEXT"
                Case DataTypeEnum.dbLong : Return "INTEGER"
                Case DataTypeEnum.dbInteger : Return "SMALLINT"
                Case DataTypeEnum.dbByte : Return "TINYINT"
                Case DataTypeEnum.dbBoolean : Return "BOOLEAN"
                Case DataTypeEnum.dbDate : Return "DATETIME"
                Case DataTypeEnum.dbDouble : Return "DOUBLE"
                Case DataTypeEnum.dbSingle : Return "SINGLE"
                Case DataTypeEnum.dbCurrency : Return "CURRENCY"
                Case DataTypeEnum.dbLongBinary : Return "LONGBINARY"
                ' Types not listed above, such as dbGUID or dbDecimal, are declared as TEXT(255)
                ' here. A column created with one of them therefore reads back through
                ' DepuisDeclare as a Text field of 255, not as the type asked for.
                Case Else : Return "TEXT(255)"
            End Select
        End Function

        Friend Sub DepuisDeclare(decl As String, ByRef type As Integer, ByRef taille As Integer)
            Dim d As String = decl.ToUpperInvariant()
            Dim m As Match = Regex.Match(d, "\(\s*(\d+)")
            taille = 0
            If d = "" Then
                ' no declared type (a table made elsewhere): the values tell (-1)
                type = -1 : taille = 255
            ElseIf d.Contains("LONGTEXT") OrElse d.Contains("MEMO") OrElse d.Contains("CLOB") OrElse d.Contains("NOTE") Then
                type = DataTypeEnum.dbMemo
            ElseIf d.Contains("CHAR") OrElse d.Contains("TEXT") OrElse d.Contains("STRING") Then
                type = DataTypeEnum.dbText
                taille = If(m.Success, CInt(m.Groups(1).Value), 255)
            ElseIf d.Contains("BOOL") OrElse d.Contains("BIT") OrElse d.Contains("YESNO") OrElse d.Contains("LOGICAL") Then
                type = DataTypeEnum.dbBoolean : taille = 1
            ElseIf d.Contains("DATE") OrElse d.Contains("TIME") Then
                type = DataTypeEnum.dbDate : taille = 8
            ElseIf d.Contains("TINYINT") OrElse d = "BYTE" Then
                type = DataTypeEnum.dbByte : taille = 1
            ElseIf d.Contains("SMALLINT") OrElse d = "SHORT" Then
                type = DataTypeEnum.dbInteger : taille = 2
            ElseIf d.Contains("INT") OrElse d.Contains("LONG") AndAlso Not d.Contains("BINARY") OrElse d.Contains("COUNTER") Then
                type = DataTypeEnum.dbLong : taille = 4
            ElseIf d.Contains("CURRENCY") OrElse d.Contains("MONEY") Then
                type = DataTypeEnum.dbCurrency : taille = 8
            ElseIf d.Contains("SINGLE") Then
                type = DataTypeEnum.dbSingle : taille = 4
            ElseIf d.Contains("DOUB") OrElse d.Contains("REAL") OrElse d.Contains("FLOA") OrElse d.Contains("NUM") OrElse d.Contains("DEC") Then
                type = DataTypeEnum.dbDouble : taille = 8
            ElseIf d.Contains("BLOB") OrElse d.Contains("BINARY") OrElse d.Contains("OLE") OrElse d.Contains("IMAGE") Then
                type = DataTypeEnum.dbLongBinary
            Else
                type = DataTypeEnum.dbText : taille = 255
            End If
        End Sub

        Private ReadOnly FormatsIso() As String = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm"}

        Friend Function Iso(d As Date) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Friend Function LireIso(s As String, ByRef d As Date) As Boolean
            Return Date.TryParseExact(s.Trim(), FormatsIso, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
        End Function

        ''' <summary>A date as Jet stores it: a time alone (a string such as "00:00:00", read in the
        ''' program's locale, or a date of day 0001-01-01) falls on Jet's day zero, 1899-12-30.</summary>
        Friend Function DateJet(d As Date) As Date
            If d.Date = Date.MinValue Then Return New Date(1899, 12, 30) + d.TimeOfDay
            Return d
        End Function

        ''' <summary>A string written into a date column, as Jet converts it (Nothing when it is no date).</summary>
        Friend Function TexteEnDate(s As String) As Object
            Dim d As Date
            If LireIso(s, d) Then Return d
            If IsDate(s) Then Return DateJet(CDate(s))
            Return Nothing
        End Function

        ''' <summary>A value as SQLite stores it: dates as ISO text, True as -1, decimals as reals.</summary>
        Friend Function PourSqlite(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Field Then v = DirectCast(v, Field).Value
            If TypeOf v Is Date Then Return Iso(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
            If TypeOf v Is Char Then Return CStr(v)
            If TypeOf v Is Char() Then Return New String(DirectCast(v, Char()))
            Return v
        End Function

        ''' <summary>The value a field of that type holds (what Jet would store), or error 3421.</summary>
        Friend Function VersType(v As Object, type As Integer) As Object
            ' Nothing (an Empty variant in DAO) is No in a Yes/No field, Null elsewhere
            If v Is Nothing AndAlso type = DataTypeEnum.dbBoolean Then Return False
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Field Then v = DirectCast(v, Field).Value
            Try
                Select Case type
                    Case DataTypeEnum.dbText, DataTypeEnum.dbMemo
                        If TypeOf v Is Byte() Then Return Encoding.Unicode.GetString(DirectCast(v, Byte()))
                        If TypeOf v Is Char() Then Return New String(DirectCast(v, Char()))
                        Return CStr(v)
                    Case DataTypeEnum.dbBoolean
                        If TypeOf v Is String AndAlso Trim(CStr(v)) = "" Then Lever(3421)
                        Return CBool(v)
                    Case DataTypeEnum.dbByte : Return CByte(Nombre(v))
                    Case DataTypeEnum.dbInteger : Return CShort(Nombre(v))
                    Case DataTypeEnum.dbLong : Return CInt(Nombre(v))
                    Case DataTypeEnum.dbSingle : Return CSng(Nombre(v))
                    Case DataTypeEnum.dbDouble : Return CDbl(Nombre(v))
                    ' Currency is not rounded here, and PourSqlite later stores the Decimal as a
                    ' Double. Jet keeps a Currency value to four decimal places, so 1.23456
                    ' becomes 1.2346 there but stays as given here.
                    Case DataTypeEnum.dbCurrency : Return CDec(Nombre(v))
                    Case DataTypeEnum.dbDate
                        If TypeOf v Is Date Then Return DateJet(CDate(v))
                        If TypeOf v Is String Then
                            Dim d As Date
                            If LireIso(CStr(v), d) Then Return d
                            Return DateJet(CDate(v))
                        End If
                        If TypeOf v Is Double OrElse TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal Then Return Date.FromOADate(CDbl(v))
                        Return DateJet(CDate(v))
                    Case DataTypeEnum.dbLongBinary
                        If TypeOf v Is String Then Return Encoding.Unicode.GetBytes(CStr(v))
                        Return v
                End Select
            Catch ex As InvalidCastException
                Lever(3421)
            Catch ex As OverflowException
                Lever(3421)
            Catch ex As FormatException
                Lever(3421)
            End Try
            Return v
        End Function

        Private Function Nombre(v As Object) As Object
            If TypeOf v Is String Then
                Dim s As String = Trim(CStr(v))
                If s = "" Then Lever(3421)
                If IsNumeric(s) Then Return CDbl(s)
                Dim d As Double
                If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
                Lever(3421)
            End If
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            Return v
        End Function

        ''' <summary>A value read from SQLite, as the DAO field type gives it.</summary>
        Friend Function DepuisSqlite(v As Object, type As Integer, typee As Boolean) As Object
            ' A Yes/No field is never Null in Jet: Null reads No.
            If typee AndAlso type = DataTypeEnum.dbBoolean AndAlso (v Is Nothing OrElse TypeOf v Is DBNull) Then Return False
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If Not typee Then
                ' A computed column: integers as Long when they fit, ISO text as a date.
                If TypeOf v Is Long Then
                    Dim l As Long = CLng(v)
                    If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
                    Return CDbl(l)
                End If
                If TypeOf v Is String Then
                    Dim d As Date
                    Dim s As String = CStr(v)
                    If s.Length >= 19 AndAlso s.Length <= 27 AndAlso s(4) = "-"c AndAlso s(10) = " "c AndAlso LireIso(s, d) Then Return d
                End If
                Return v
            End If
            Try
                Return VersType(v, type)
            Catch ex As Exception
                Return v
            End Try
        End Function
    End Module

    ''' <summary>Jet SQL made to run on SQLite: the text stays as written in the program and is
    ''' translated here when it runs.</summary>
    Friend Module JetSql
        ' Jet's functions, run by JetFunction under their VB meaning.
        Private ReadOnly Fonctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "iif", "nz", "format", "ucase", "lcase", "mid", "left", "right", "len", "val", "datevalue", "timevalue",
            "cstr", "clng", "cint", "cdbl", "csng", "cdate", "cbool", "ccur", "year", "month", "day", "hour", "minute", "second",
            "instr", "space", "str", "datediff", "dateadd", "datepart", "dateserial", "now", "date", "time", "isnull",
            "int", "fix", "weekday", "isnumeric", "isdate", "string", "sgn", "strcomp", "lcase$", "ucase$", "left$", "right$", "mid$", "trim$"}

        Private Enum Sorte
            Blanc
            Mot
            Chaine
            Crochet
            Nombre
            Autre
        End Enum

        Private Structure Jeton
            Dim S As Sorte
            Dim T As String
            Sub New(s As Sorte, t As String)
                Me.S = s
                Me.T = t
            End Sub
        End Structure

        Private Function Decouper(sql As String) As List(Of Jeton)
            Dim l As New List(Of Jeton)
            Dim i As Integer = 0
            Dim n As Integer = sql.Length
            While i < n
                Dim c As Char = sql(i)
                If Char.IsWhiteSpace(c) Then
                    Dim j As Integer = i
                    While j < n AndAlso Char.IsWhiteSpace(sql(j))
                        j += 1
                    End While
                    l.Add(New Jeton(Sorte.Blanc, sql.Substring(i, j - i)))
                    i = j
                ElseIf c = "'"c OrElse c = """"c Then
                    Dim sb As New StringBuilder
                    Dim j As Integer = i + 1
                    While j < n
                        If sql(j) = c Then
                            If j + 1 < n AndAlso sql(j + 1) = c Then
                                sb.Append(c) : j += 2 : Continue While
                            End If
                            Exit While
                        End If
                        sb.Append(sql(j))
                        j += 1
                    End While
                    l.Add(New Jeton(Sorte.Chaine, sb.ToString()))
                    i = j + 1
                ElseIf c = "["c Then
                    Dim j As Integer = sql.IndexOf("]"c, i)
                    If j < 0 Then j = n - 1
                    l.Add(New Jeton(Sorte.Crochet, sql.Substring(i, j - i + 1)))
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j As Integer = sql.IndexOf("#"c, i + 1)
                    Dim d As Date
                    If j > i AndAlso j - i < 40 AndAlso LireDateJet(sql.Substring(i + 1, j - i - 1), d) Then
                        l.Add(New Jeton(Sorte.Chaine, Iso(d)))
                        i = j + 1
                    Else
                        l.Add(New Jeton(Sorte.Autre, "#"))
                        i += 1
                    End If
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    Dim j As Integer = i
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "."c OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    l.Add(New Jeton(Sorte.Nombre, sql.Substring(i, j - i)))
                    i = j
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c Then
                    Dim j As Integer = i + 1
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "$"c)
                        j += 1
                    End While
                    l.Add(New Jeton(Sorte.Mot, sql.Substring(i, j - i)))
                    i = j
                ElseIf c = "<"c AndAlso i + 1 < n AndAlso (sql(i + 1) = ">"c OrElse sql(i + 1) = "="c) Then
                    l.Add(New Jeton(Sorte.Autre, sql.Substring(i, 2))) : i += 2
                ElseIf c = ">"c AndAlso i + 1 < n AndAlso sql(i + 1) = "="c Then
                    l.Add(New Jeton(Sorte.Autre, ">=")) : i += 2
                Else
                    l.Add(New Jeton(Sorte.Autre, c.ToString()))
                    i += 1
                End If
            End While
            Return l
        End Function

        ''' <summary>A #...# literal: Jet reads it month first (US), or year first; a day past 12
        ''' in first place is read day first; a time alone is on 1899-12-30.</summary>
        Friend Function LireDateJet(s As String, ByRef d As Date) As Boolean
            Dim t As String = s.Trim()
            If t = "" Then Return False
            Dim formats() As String = {"M/d/yyyy", "M/d/yyyy H:m:s", "M/d/yyyy H:m", "M/d/yyyy h:m:s tt", "M/d/yy", "M-d-yyyy",
                "yyyy-M-d", "yyyy-M-d H:m:s", "yyyy-M-d H:m", "yyyy/M/d", "yyyy/M/d H:m:s", "yyyy-MM-ddTHH:mm:ss"}
            If Date.TryParseExact(t, formats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            Dim jourPremier() As String = {"d/M/yyyy", "d/M/yyyy H:m:s", "d/M/yyyy H:m", "d/M/yy", "d-M-yyyy", "d.M.yyyy"}
            If Date.TryParseExact(t, jourPremier, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            Dim heures() As String = {"H:m:s", "H:m", "h:m:s tt", "h:m tt"}
            If Date.TryParseExact(t, heures, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then
                d = New Date(1899, 12, 30) + d.TimeOfDay
                Return True
            End If
            Return False
        End Function

        Private Function Litteral(s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Private Function Suivant(l As List(Of Jeton), i As Integer) As Integer
            Dim j As Integer = i + 1
            While j < l.Count AndAlso l(j).S = Sorte.Blanc
                j += 1
            End While
            Return j
        End Function

        Private Function Precedent(l As List(Of Jeton), i As Integer) As Integer
            Dim j As Integer = i - 1
            While j >= 0 AndAlso l(j).S = Sorte.Blanc
                j -= 1
            End While
            Return j
        End Function

        Private Function EstMot(l As List(Of Jeton), i As Integer, mot As String) As Boolean
            Return i >= 0 AndAlso i < l.Count AndAlso l(i).S = Sorte.Mot AndAlso String.Equals(l(i).T, mot, StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Jet's "&" takes Null as "": each side goes into ifnull(x, '').</summary>
        Private Function Concatenations(l As List(Of Jeton)) As List(Of Jeton)
            Dim k As Integer = 0
            While k < l.Count
                If l(k).S = Sorte.Autre AndAlso l(k).T = "&" Then
                    Dim fin As Integer = Precedent(l, k)
                    Dim debut As Integer = DebutOperande(l, fin)
                    Dim apres As Integer = Suivant(l, k)
                    Dim finApres As Integer = FinOperande(l, apres)
                    If debut >= 0 AndAlso finApres < l.Count AndAlso finApres >= apres Then
                        l.Insert(finApres + 1, New Jeton(Sorte.Autre, ", '')"))
                        l.Insert(apres, New Jeton(Sorte.Autre, "ifnull("))
                        l.Insert(fin + 1, New Jeton(Sorte.Autre, ", '')"))
                        l.Insert(debut, New Jeton(Sorte.Autre, "ifnull("))
                        k += 3
                    End If
                End If
                k += 1
            End While
            Return l
        End Function

        Private Function DebutOperande(l As List(Of Jeton), fin As Integer) As Integer
            If fin < 0 Then Return -1
            Dim i As Integer = fin
            If l(i).T = ")" OrElse l(i).T = ", '')" Then
                Dim niveau As Integer = 0
                While i >= 0
                    If l(i).T = ")" OrElse l(i).T = ", '')" Then niveau += 1
                    If l(i).T = "(" OrElse l(i).T = "ifnull(" Then niveau -= 1
                    If niveau = 0 Then Exit While
                    i -= 1
                End While
                If i < 0 Then Return -1
                If l(i).T = "(" Then
                    Dim p As Integer = Precedent(l, i)
                    If p >= 0 AndAlso l(p).S = Sorte.Mot AndAlso Not l(p).T.Equals("in", StringComparison.OrdinalIgnoreCase) Then i = p
                End If
            End If
            ' qualified names: a.b
            While True
                Dim p As Integer = Precedent(l, i)
                If p >= 1 AndAlso l(p).T = "." Then
                    i = Precedent(l, p)
                    If i < 0 Then Return -1
                Else
                    Exit While
                End If
            End While
            Return i
        End Function

        Private Function FinOperande(l As List(Of Jeton), debut As Integer) As Integer
            If debut >= l.Count Then Return l.Count
            Dim i As Integer = debut
            If l(i).S = Sorte.Mot OrElse l(i).S = Sorte.Crochet Then
                While True
                    Dim s As Integer = Suivant(l, i)
                    If s < l.Count AndAlso l(s).T = "." Then
                        i = Suivant(l, s)
                        If i >= l.Count Then Return l.Count
                    Else
                        Exit While
                    End If
                End While
                Dim s2 As Integer = Suivant(l, i)
                If s2 < l.Count AndAlso l(s2).T = "(" Then i = s2 Else Return i
            End If
            If l(i).T = "(" OrElse l(i).T = "ifnull(" Then
                Dim niveau As Integer = 0
                While i < l.Count
                    If l(i).T = "(" OrElse l(i).T = "ifnull(" Then niveau += 1
                    If l(i).T = ")" OrElse l(i).T = ", '')" Then niveau -= 1
                    If niveau = 0 Then Return i
                    i += 1
                End While
                Return l.Count
            End If
            Return i
        End Function

        ''' <summary>Jet SQL to SQLite SQL. Parameters named in the query become @names.
        ''' With the base's columns, a string set into a date column (UPDATE t SET col = "12/03/1970") is
        ''' stored as the date Jet makes of it, an empty one as Null.</summary>
        Friend Function Traduire(sql As String, Optional noms As Func(Of String, String) = Nothing, Optional colonnes As Func(Of String, List(Of ColonneInfo)) = Nothing) As String
            Dim l As List(Of Jeton) = Concatenations(Decouper(sql))
            Dim colonnesMaj As List(Of ColonneInfo) = Nothing
            Dim sb As New StringBuilder
            Dim limite As String = Nothing
            Dim tableMaj As String = Nothing
            Dim dansSet As Boolean = False
            Dim i As Integer = 0
            While i < l.Count
                Dim j As Jeton = l(i)
                Dim p As Integer = Precedent(l, i)
                Dim apresPoint As Boolean = p >= 0 AndAlso l(p).T = "." AndAlso Not (dansSet AndAlso p >= 1 AndAlso String.Equals(l(Precedent(l, p)).T.Trim("["c, "]"c), tableMaj, StringComparison.OrdinalIgnoreCase))
                ' UPDATE t SET t.col = ...: SQLite wants the bare column name after SET.
                If EstMot(l, i, "UPDATE") Then
                    Dim s As Integer = Suivant(l, i)
                    If EstMot(l, s, "DISTINCTROW") Then s = Suivant(l, s)
                    If s < l.Count Then tableMaj = l(s).T.Trim("["c, "]"c)
                ElseIf EstMot(l, i, "SET") AndAlso tableMaj IsNot Nothing Then
                    dansSet = True
                ElseIf EstMot(l, i, "WHERE") Then
                    dansSet = False
                ElseIf dansSet AndAlso (j.S = Sorte.Mot OrElse j.S = Sorte.Crochet) AndAlso String.Equals(j.T.Trim("["c, "]"c), tableMaj, StringComparison.OrdinalIgnoreCase) Then
                    Dim s As Integer = Suivant(l, i)
                    If s < l.Count AndAlso l(s).T = "." Then
                        i = s + 1
                        Continue While
                    End If
                End If
                Select Case j.S
                    Case Sorte.Chaine
                        Dim valeur As String = Litteral(j.T)
                        Dim s As Integer = Suivant(l, i)
                        If dansSet AndAlso colonnes IsNot Nothing AndAlso p >= 1 AndAlso l(p).T = "=" AndAlso (s >= l.Count OrElse l(s).T = "," OrElse l(s).T = ";" OrElse EstMot(l, s, "WHERE")) Then
                            If colonnesMaj Is Nothing Then colonnesMaj = colonnes(tableMaj)
                            Dim nom As String = l(Precedent(l, p)).T.Trim("["c, "]"c)
                            If colonnesMaj.Exists(Function(c) c.Type = DataTypeEnum.dbDate AndAlso String.Equals(c.Nom, nom, StringComparison.OrdinalIgnoreCase)) Then
                                Dim d As Object = TexteEnDate(j.T)
                                If d IsNot Nothing Then valeur = Litteral(Iso(CDate(d))) Else If Trim(j.T) = "" Then valeur = "NULL"
                            End If
                        End If
                        sb.Append(valeur)
                    Case Sorte.Mot
                        Dim mot As String = j.T
                        Dim s As Integer = Suivant(l, i)
                        If apresPoint Then
                            sb.Append(mot)
                        ElseIf mot.Equals("DISTINCTROW", StringComparison.OrdinalIgnoreCase) Then
                            ' Jet's DISTINCTROW over whole rows: every row is distinct already.
                        ElseIf mot.Equals("WITH", StringComparison.OrdinalIgnoreCase) AndAlso EstMot(l, s, "OWNERACCESS") Then
                            ' WITH OWNERACCESS OPTION: Jet's permission clause, no meaning in a file with no owner.
                            i = Suivant(l, Suivant(l, s))
                        ElseIf mot.Equals("TOP", StringComparison.OrdinalIgnoreCase) AndAlso (EstMot(l, p, "SELECT") OrElse EstMot(l, p, "DISTINCT") OrElse EstMot(l, p, "DISTINCTROW")) AndAlso s < l.Count AndAlso l(s).S = Sorte.Nombre Then
                            limite = l(s).T
                            i = s
                            Dim s2 As Integer = Suivant(l, i)
                            ' PERCENT is dropped and the number is kept as a row count, so TOP 10
                            ' PERCENT gives at most 10 rows here, where Jet gives the top tenth of
                            ' the rows. LIMIT also cuts ties at the last place, while Jet's TOP
                            ' returns all rows equal to the last one.
                            If EstMot(l, s2, "PERCENT") Then i = s2
                        ElseIf mot.Equals("DELETE", StringComparison.OrdinalIgnoreCase) AndAlso s < l.Count AndAlso Not EstMot(l, s, "FROM") Then
                            ' DELETE * FROM t / DELETE t.* FROM t: SQLite wants DELETE FROM t.
                            sb.Append(mot)
                            Dim k As Integer = s
                            While k < l.Count AndAlso Not EstMot(l, k, "FROM")
                                k += 1
                            End While
                            If k < l.Count Then
                                sb.Append(" ")
                                i = k - 1
                            End If
                        ElseIf mot.Equals("True", StringComparison.OrdinalIgnoreCase) Then
                            sb.Append("-1")
                        ElseIf mot.Equals("False", StringComparison.OrdinalIgnoreCase) Then
                            sb.Append("0")
                        ElseIf mot.Equals("Mod", StringComparison.OrdinalIgnoreCase) Then
                            ' Jet's Mod rounds both operands to whole numbers first: 5.7 Mod 2 is
                            ' 6 Mod 2, which gives 0. SQLite's % casts them to integers by
                            ' truncation, so 5.7 % 2 gives 1. Results differ here for operands
                            ' that are not whole.
                            sb.Append("%")
                        ElseIf noms IsNot Nothing AndAlso noms(mot) IsNot Nothing AndAlso Not (s < l.Count AndAlso l(s).T = "(" AndAlso Fonctions.Contains(mot)) Then
                            sb.Append(noms(mot))
                        ElseIf s < l.Count AndAlso l(s).T = "(" AndAlso Fonctions.Contains(mot) Then
                            ' Jet function: jetf('name', args...)
                            Dim s2 As Integer = Suivant(l, s)
                            sb.Append("jetf(" & Litteral(mot.TrimEnd("$"c).ToLowerInvariant()))
                            If s2 < l.Count AndAlso l(s2).T = ")" Then
                                sb.Append(")")
                                i = s2
                            Else
                                sb.Append(", ")
                                i = s
                            End If
                        Else
                            sb.Append(mot)
                        End If
                    Case Sorte.Crochet
                        Dim nom As String = j.T.Substring(1, j.T.Length - 2)
                        If noms IsNot Nothing AndAlso noms(nom) IsNot Nothing Then
                            sb.Append(noms(nom))
                        Else
                            sb.Append(SqlBase.Quote(nom))
                        End If
                    Case Sorte.Autre
                        If j.T = "&" Then
                            ' SQLite's || writes a real value with its decimal part even when it
                            ' is whole, so 1.0 becomes "1.0". Jet's & turns the same Double into
                            ' "1".
                            sb.Append("||")
                        ElseIf j.T = ";" Then
                            ' the statement ends here (TOP goes before it)
                            If limite IsNot Nothing Then sb.Append(" LIMIT " & limite) : limite = Nothing
                            sb.Append(";")
                        Else
                            sb.Append(j.T)
                        End If
                    Case Else
                        sb.Append(j.T)
                End Select
                i += 1
            End While
            If limite IsNot Nothing Then sb.Append(" LIMIT " & limite)
            Return sb.ToString()
        End Function

        ''' <summary>A query that returns rows (else a table name).</summary>
        Friend Function EstSelect(sql As String) As Boolean
            Dim t As String = sql.TrimStart(" "c, vbTab, vbCr, vbLf, "("c)
            Return t.StartsWith("select", StringComparison.OrdinalIgnoreCase) OrElse t.StartsWith("transform", StringComparison.OrdinalIgnoreCase) OrElse t.StartsWith("parameters", StringComparison.OrdinalIgnoreCase) OrElse t.StartsWith("with", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>For a query over one table (no join, no grouping), the table name: its rows
        ''' can then be written back by rowid.</summary>
        Friend Function TableUnique(sqlite As String) As String
            Dim m As Match = Regex.Match(sqlite, "^\s*select\s+(.*?)\s+from\s+(""(?:[^""]|"""")+""|[\p{L}_][\p{L}\p{N}_]*)\s*(where\b|order\b|limit\b|;|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Return Nothing
            Dim reste As String = sqlite.Substring(m.Groups(2).Index + m.Groups(2).Length)
            If Regex.IsMatch(reste, "\b(join|group\s+by|union|having)\b", RegexOptions.IgnoreCase) Then Return Nothing
            Dim cols As String = m.Groups(1).Value
            If Regex.IsMatch(cols, "^\s*distinct\b", RegexOptions.IgnoreCase) Then Return Nothing
            If Regex.IsMatch(cols, "\b(count|sum|max|min|avg|total|group_concat)\s*\(", RegexOptions.IgnoreCase) Then Return Nothing
            If Regex.IsMatch(reste, "^\s*,", RegexOptions.IgnoreCase) Then Return Nothing
            Dim t As String = m.Groups(2).Value
            If t.StartsWith("""") Then t = t.Substring(1, t.Length - 2).Replace("""""", """")
            Return t
        End Function
    End Module

    ''' <summary>Jet's functions in SQL, called as jetf('name', args...).</summary>
    <SqliteFunction(Name:="jetf", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class JetFunction
        Inherits SqliteFunction

        Private Shared Function Nul(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Private Shared Function EnDate(v As Object) As Object
            If TypeOf v Is String Then
                Dim d As Date
                If LireIso(CStr(v), d) Then Return d
            End If
            Return v
        End Function

        Private Shared Function Rendu(v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Date Then Return Iso(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
            If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
            Return v
        End Function

        Private Shared Function Vrai(v As Object) As Boolean
            If Nul(v) Then Return False
            If TypeOf v Is String Then
                Dim d As Double
                If Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d <> 0
                Return CStr(v) <> ""
            End If
            Return CDbl(v) <> 0
        End Function

        Private Shared Function Intervalle(s As String) As DateInterval
            Select Case s.ToLowerInvariant()
                Case "yyyy" : Return DateInterval.Year
                Case "q" : Return DateInterval.Quarter
                Case "m" : Return DateInterval.Month
                Case "y" : Return DateInterval.DayOfYear
                Case "d" : Return DateInterval.Day
                Case "w" : Return DateInterval.Weekday
                Case "ww" : Return DateInterval.WeekOfYear
                Case "h" : Return DateInterval.Hour
                Case "n" : Return DateInterval.Minute
                Case "s" : Return DateInterval.Second
                ' An unknown interval string is taken as days here. VBA's DateAdd, DateDiff and
                ' DatePart raise an error for it instead.
                Case Else : Return DateInterval.Day
            End Select
        End Function

        ''' <summary>A VBA date format ("dd/mm/yyyy hh:nn") as .NET writes it: m is the month
        ''' except after h (minutes), n the minutes.</summary>
        Private Shared Function FormatDateVba(f As String) As String
            Select Case f.ToLowerInvariant()
                Case "short date" : Return "d"
                Case "long date" : Return "D"
                Case "general date", "" : Return "G"
                Case "short time" : Return "HH:mm"
                Case "long time" : Return "T"
            End Select
            Dim sb As New StringBuilder
            Dim apresHeure As Boolean = False
            Dim i As Integer = 0
            While i < f.Length
                Dim c As Char = f(i)
                Dim n As Integer = 1
                While i + n < f.Length AndAlso Char.ToLowerInvariant(f(i + n)) = Char.ToLowerInvariant(c)
                    n += 1
                End While
                Dim bloc As String = f.Substring(i, n)
                Select Case Char.ToLowerInvariant(c)
                    Case "m"c
                        sb.Append(If(apresHeure, New String("m"c, Math.Min(n, 2)), New String("M"c, n)))
                        apresHeure = False
                    Case "n"c : sb.Append(New String("m"c, Math.Min(n, 2)))
                    Case "h"c : sb.Append(New String("H"c, Math.Min(n, 2))) : apresHeure = True
                    Case "y"c : sb.Append(bloc.ToLowerInvariant())
                    Case "d"c : sb.Append(bloc.ToLowerInvariant())
                    Case "s"c : sb.Append(New String("s"c, Math.Min(n, 2)))
                    Case "/"c, ":"c : sb.Append("\" & bloc)
                    Case Else
                        sb.Append(bloc)
                        If Char.IsLetter(c) Then apresHeure = False
                End Select
                i += n
            End While
            Return sb.ToString()
        End Function

        Public Overrides Function Invoke(args() As Object) As Object
            Dim nom As String = CStr(args(0))
            Dim a(args.Length - 2) As Object
            Array.Copy(args, 1, a, 0, a.Length)
            For k As Integer = 0 To a.Length - 1
                ' Text arguments are read as ISO dates first, so a text value shaped like
                ' "2020-01-31" reaches every function below as a Date. UCase, Len, Mid and the
                ' like then see the date's string in the current locale, not the stored text,
                ' unlike Jet, where text stays text.
                a(k) = EnDate(a(k))
            Next
            Try
                Select Case nom
                    Case "iif" : Return Rendu(If(Vrai(a(0)), a(1), a(2)))
                    Case "nz" : Return Rendu(If(Nul(a(0)), If(a.Length > 1, a(1), ""), a(0)))
                    Case "isnull" : Return Rendu(Nul(a(0)))
                    Case "now" : Return Iso(Now)
                    Case "date" : Return Iso(Today)
                    Case "time" : Return Iso(New Date(1899, 12, 30) + Now.TimeOfDay)
                End Select
                If a.Length > 0 AndAlso Nul(a(0)) AndAlso nom <> "format" Then Return DBNull.Value
                Select Case nom
                    Case "format"
                        If Nul(a(0)) Then Return ""
                        Dim fmt As String = If(a.Length > 1, CStr(a(1)), "")
                        If TypeOf a(0) Is Date Then fmt = FormatDateVba(fmt)
                        Return Microsoft.VisualBasic.Format(a(0), fmt)
                    Case "ucase" : Return UCase(CStr(a(0)))
                    Case "lcase" : Return LCase(CStr(a(0)))
                    Case "mid" : Return If(a.Length > 2, Mid(CStr(a(0)), CInt(a(1)), CInt(a(2))), Mid(CStr(a(0)), CInt(a(1))))
                    Case "left" : Return Microsoft.VisualBasic.Left(CStr(a(0)), CInt(a(1)))
                    Case "right" : Return Microsoft.VisualBasic.Right(CStr(a(0)), CInt(a(1)))
                    Case "len" : Return CLng(Len(CStr(a(0))))
                    Case "trim" : Return Trim(CStr(a(0)))
                    Case "val" : Return Val(CStr(a(0)))
                    Case "space" : Return Space(CInt(a(0)))
                    ' The character argument is taken as text, so a numeric code gives its first
                    ' digit: String(3, 65) yields "666" here. VBA's String reads a number as a
                    ' character code and gives "AAA".
                    Case "string" : Return StrDup(CInt(a(0)), CStr(a(1)))
                    Case "str" : Return Str(a(0))
                    Case "cstr" : Return CStr(a(0))
                    ' Both round half to even, as VBA does, but both accept the whole Integer
                    ' range of -2147483648 to 2147483647. Jet's CInt overflows past 32767.
                    Case "clng", "cint" : Return Rendu(CInt(Math.Round(CDbl(a(0)), MidpointRounding.ToEven)))
                    ' All three return an unrounded Double. Jet's CSng gives single precision, and
                    ' its CCur rounds to four decimal places (CCur(1.23456) is 1.2346); neither
                    ' happens here.
                    Case "cdbl", "csng", "ccur" : Return CDbl(a(0))
                    Case "cbool" : Return Rendu(Vrai(a(0)))
                    Case "int" : Return Rendu(Int(CDbl(a(0))))
                    Case "fix" : Return Rendu(Fix(CDbl(a(0))))
                    Case "sgn" : Return CLng(Math.Sign(CDbl(a(0))))
                    Case "isnumeric" : Return Rendu(IsNumeric(a(0)))
                    Case "isdate" : Return Rendu(TypeOf a(0) Is Date OrElse IsDate(a(0)))
                    Case "cdate", "datevalue", "timevalue"
                        Dim d As Date = If(TypeOf a(0) Is Date, CDate(a(0)), If(TypeOf a(0) Is String, CDate(a(0)), Date.FromOADate(CDbl(a(0)))))
                        If nom = "datevalue" Then d = d.Date
                        If nom = "timevalue" Then d = New Date(1899, 12, 30) + d.TimeOfDay
                        Return Iso(d)
                    Case "year" : Return CLng(CDate(a(0)).Year)
                    Case "month" : Return CLng(CDate(a(0)).Month)
                    Case "day" : Return CLng(CDate(a(0)).Day)
                    Case "hour" : Return CLng(CDate(a(0)).Hour)
                    Case "minute" : Return CLng(CDate(a(0)).Minute)
                    Case "second" : Return CLng(CDate(a(0)).Second)
                    ' Weekday's optional first-day-of-week argument is ignored, so the week always
                    ' starts on Sunday, Weekday's default. Jet passes that argument on.
                    Case "weekday" : Return CLng(Weekday(CDate(a(0))))
                    Case "dateserial" : Return Iso(DateSerial(CInt(a(0)), CInt(a(1)), CInt(a(2))))
                    Case "instr"
                        If a.Length >= 3 Then Return CLng(InStr(CInt(a(0)), CStr(a(1)), CStr(a(2)), CompareMethod.Text))
                        Return CLng(InStr(CStr(a(0)), CStr(a(1)), CompareMethod.Text))
                    Case "strcomp" : Return CLng(StrComp(CStr(a(0)), CStr(a(1)), CompareMethod.Text))
                    Case "datediff"
                        If Nul(a(1)) OrElse Nul(a(2)) Then Return DBNull.Value
                        ' DateDiff's optional first-day-of-week and first-week-of-year arguments,
                        ' a(3) and a(4), are ignored here, unlike Jet, which passes them on. Week
                        ' counts with "ww" therefore always start on Sunday.
                        Return CLng(DateDiff(Intervalle(CStr(a(0))), CDate(a(1)), CDate(a(2))))
                    Case "dateadd"
                        If Nul(a(1)) OrElse Nul(a(2)) Then Return DBNull.Value
                        Return Iso(DateAdd(Intervalle(CStr(a(0))), CDbl(a(1)), CDate(a(2))))
                    Case "datepart"
                        If Nul(a(1)) Then Return DBNull.Value
                        ' DatePart's optional first-day-of-week and first-week-of-year arguments
                        ' are ignored here as well. "w" and "ww" are always counted from Sunday
                        ' and from the week holding January 1.
                        Return CLng(DatePart(Intervalle(CStr(a(0))), CDate(a(1))))
                End Select
            Catch ex As Exception
                Return DBNull.Value
            End Try
            Return DBNull.Value
        End Function
    End Class

    ''' <summary>Jet's LIKE: * any text, ? one character, # one digit, [list] / [!list] one
    ''' character of (not of) a list, without regard to case.</summary>
    <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetLike
        Inherits SqliteFunction

        Private Shared ReadOnly Modeles As New Dictionary(Of String, Regex)

        Friend Shared Function Modele(motif As String) As Regex
            Dim r As Regex = Nothing
            SyncLock Modeles
                If Modeles.TryGetValue(motif, r) Then Return r
            End SyncLock
            Dim sb As New StringBuilder("^")
            Dim i As Integer = 0
            While i < motif.Length
                Dim c As Char = motif(i)
                Select Case c
                    Case "*"c : sb.Append(".*")
                    Case "?"c : sb.Append(".")
                    Case "#"c : sb.Append("[0-9]")
                    Case "["c
                        Dim f As Integer = motif.IndexOf("]"c, i + 1)
                        If f < 0 Then
                            sb.Append("\[")
                        Else
                            Dim liste As String = motif.Substring(i + 1, f - i - 1)
                            If liste.StartsWith("!") AndAlso liste.Length > 1 Then
                                sb.Append("[^" & liste.Substring(1).Replace("\", "\\").Replace("^", "\^").Replace("[", "\[") & "]")
                            ElseIf liste = "" Then
                                ' [] matches nothing in Jet: the empty string
                            Else
                                sb.Append("[" & liste.Replace("\", "\\").Replace("^", "\^").Replace("[", "\[") & "]")
                            End If
                            i = f
                        End If
                    Case Else : sb.Append(Regex.Escape(c.ToString()))
                End Select
                i += 1
            End While
            sb.Append("$")
            r = New Regex(sb.ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
            SyncLock Modeles
                If Modeles.Count > 500 Then Modeles.Clear()
                Modeles(motif) = r
            End SyncLock
            Return r
        End Function

        ' SQLite calls like(pattern, text) for "text LIKE pattern".
        Public Overrides Function Invoke(args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull OrElse args(1) Is Nothing OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
            Return If(Modele(Convert.ToString(args(0), CultureInfo.InvariantCulture)).IsMatch(Convert.ToString(args(1), CultureInfo.InvariantCulture)), 1L, 0L)
        End Function
    End Class

End Namespace
