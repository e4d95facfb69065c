' Maps Access-style database paths and names onto databases on a SQL Server instance, opens them
' through DAO over ODBC, and administers them (backup, restore, drop, rename) with an
' administrator account read from the user ini. verifierSQLServer must run first: it fills
' dictDrives from c:\FISI\sqlServerConfig.ini and sets serverFISI. chargerCheminsBaseFISI then
' loads cheminsBases from the FISI database. getConnectionSqlDatabaseString combines both maps to
' turn a file path into a database name of the form prefix_file. Option Compare Text makes the =
' and <> string tests case-insensitive, but not the Dictionary key lookups.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.IO

Public Module gereBaseSqlFISIModule

    Public listeBasesFISI As Generic.List(Of String)

    ''' <summary>
    ''' Maps a drive letter as stored in the ini (for example "Z") to the server root that replaces
    ''' it, or to "." meaning the letter is kept. It is rebuilt by verifierSQLServer, and
    ''' getConnectionSqlDatabaseString indexes it directly, so a drive path fails until that has run
    ''' and the letter is present.
    ''' </summary>
    Private dictDrives As Dictionary(Of String, String)

    ''' <summary>
    ''' lpReturnedString is ByRef so the caller's space-filled buffer receives the value; callers
    ''' treat the return as the count of characters written and cut the buffer with Left.
    ''' </summary>
    Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Return DeclareCS32.GetPrivateProfileString(lpApplicationName, lpKeyName, lpDefault, lpReturnedString, nSize, lpFileName)
    End Function
    Function WritePrivateProfileString(lpApplicationName As String, lpKeyName As String, lpString As String, lpFileName As String) As Integer
        Return DeclareCS32.WritePrivateProfileString(lpApplicationName, lpKeyName, lpString, lpFileName)
    End Function


    ' The SQL Server accounts are read from the user ini's [path] section, beside UseSQL and connectmdb.
    Private Function lireCompteSQL(cle As String, defaut As String) As String
        ' A 255-space buffer is needed for the value; when the key is absent the default comes
        ' back, e.g. sqlSaUser missing gives "sa".
        Dim valeur As String = Space(255)
        Dim nbCar As Integer = GetPrivateProfileString("path", cle, defaut, valeur, 255, Filenameini)
        Return Left(valeur, nbCar)
    End Function

    ''' <summary>
    ''' saUser and saPwd are used only for connections to master, which list, back up, restore, drop
    ''' and rename databases.
    ''' </summary>
    Private Function saUser() As String
        Return lireCompteSQL("sqlSaUser", "sa")
    End Function
    Private Function saPwd() As String
        Return lireCompteSQL("sqlSaPwd", "")
    End Function

    ''' <summary>
    ''' Appended to the host root in verifierSQLServer to form serverFISI.
    ''' </summary>
    Public sqlServerInstanceName As String = "SQLEXPRESSFisi"

    ''' <summary>
    ''' Stays empty unless verifierSQLServer takes the UseSQL/sqlServer.ini branch; every connection
    ''' string in the module uses it.
    ''' </summary>
    Public serverFISI As String = ""

    ''' <summary>
    ''' Keys are upper-cased share directories and values are database name prefixes, filled by
    ''' chargerCheminsBaseFISI.
    ''' </summary>
    Public cheminsBases As New Dictionary(Of String, String)

    Public Function getUserConnectionString() As String
        ' Defaults to user "dbuser" and an empty password when the [path] keys are absent.
        Dim user = lireCompteSQL("sqlUser", "dbuser")
        Dim pwd = lireCompteSQL("sqlPwd", "")
        Return $"UID={user};PWD={pwd}"
    End Function

    ''' <summary>
    ''' With odbc True the ODBC driver prefix is added for DAO's OpenDatabase; with False the
    ''' keywords alone suit SqlConnection. Example: serverFISI "SRV\SQLEXPRESSFisi", database "FISI"
    ''' gives "SERVER=SRV\SQLEXPRESSFisi;database=FISI;UID=dbuser;PWD=…".
    ''' </summary>
    Public Function getSqlConnectionString(database As String, Optional odbc As Boolean = True) As String
        Dim connectionODBCString = $"SERVER={serverFISI};database={database};{getUserConnectionString()}"
        If odbc Then connectionODBCString = "ODBC;DRIVER={SQL Server Native Client 11.0};" & connectionODBCString
        Return connectionODBCString
    End Function

    Public Function getConnectionSqlDatabaseString(database As String, Optional odbc As Boolean = True) As String
        Dim connectionString As String = ""
        Log("ouvre database = " & database)
        ' Anything containing ".mdb" or a slash is taken as a file path, otherwise as a database
        ' name. Trace: "Z:\Data\Compta\clients.mdb" with dictDrives("Z") = "\\SRV" gives
        ' "\\SRV\DATA\COMPTA"; if cheminsBases maps that to "CPT", the database is "CPT_clients".
        If database.Contains(".mdb") Or database.Contains("/") Or database.Contains("\") Then
            Dim chemin As String = Path.GetDirectoryName(database).Replace("/", "\")
            ' Only drive-letter paths are translated; UNC paths keep their server part as written.
            If chemin.Substring(1, 1) = ":" Then
                If dictDrives(chemin.Substring(0, 1)) <> "." Then
                    chemin = dictDrives(chemin.Substring(0, 1)) & chemin.Substring(2)
                End If
            End If
            ' Upper-casing matches the upper-cased keys stored by chargerCheminsBaseFISI.
            chemin = chemin.ToUpper()
            Log("ouvre chemin = " & chemin)
            If Not cheminsBases.ContainsKey(chemin) Then
                Log("chemin non trouve")
                ' An unregistered directory yields Nothing; through testerSqlDatabase the open
                ' then fails inside its Try and gives False.
                Return Nothing
            End If
            Dim prefix As String = cheminsBases(chemin)
            Log("prefix = " & prefix)
            connectionString = getSqlConnectionString(prefix & "_" & Path.GetFileNameWithoutExtension(database), odbc)
        Else
            connectionString = getSqlConnectionString(database, odbc)
        End If
        Return connectionString
    End Function

    Function connecterSQL(database As String, Optional woptions As Boolean = False, Optional wreadonly As Boolean = False) As DAO.Database

        Dim connectionString As String = ""

        Try
            ' Probing first with a plain SqlClient connection makes an unreachable or unmapped
            ' database return Nothing before DAO is involved.
            If testerSqlDatabase(database) = False Then Return Nothing

            connectionString = getConnectionSqlDatabaseString(database)
            ' woptions and wreadonly are passed straight to the DAO workspace's OpenDatabase.
            Return g_WS.OpenDatabase("", woptions, wreadonly, connectionString)

        Catch ex As Exception
            Dim msg As String = ex.Message
            If ex.InnerException IsNot Nothing Then
                ' The inner exception is appended because DAO/ODBC errors often carry the useful
                ' detail there.
                msg &= vbCrLf & ex.InnerException.Message
            End If

            Log("Erreur connecter SQL : " & database & vbCrLf & msg)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Opens and immediately closes a connection; any exception, including one from a Nothing
    ''' connection string, gives False.
    ''' </summary>
    Public Function testerSqlDatabase(database As String) As Boolean
        Try
            Dim connectionString As String = getConnectionSqlDatabaseString(database, False)
            Using cnx As SqlClient.SqlConnection = New SqlConnection(connectionString)
                cnx.Open()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' On any failure the list comes back empty, so an unreachable server looks the same as one
    ''' with no user databases.
    ''' </summary>
    Public Function testerSqlServerFISI(serverFISILoc As String) As List(Of String)
        Dim bases As New List(Of String)
        Try
            Dim connectionString As String = $"Server={serverFISILoc};Database=master;User Id={saUser};Password={saPwd};"

            Using connection As New SqlConnection(connectionString)
                connection.Open()

                ' Récupérer la liste des bases de données
                Using command As New SqlCommand("Select name FROM sys.databases ORDER BY name;", connection)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        While reader.Read()
                            Dim dbName As String = reader.GetString(0)
                            ' Under Option Compare Text the four system names are excluded in any
                            ' letter case.
                            If dbName <> "master" And dbName <> "model" And dbName <> "msdb" And dbName <> "tempdb" Then
                                bases.Add(dbName)
                            End If
                        End While
                    End Using
                End Using

            End Using
        Catch ex As Exception
            bases = New List(Of String)
        End Try
        Return bases
    End Function

    ' Nom SQL entre crochets
    Private Function nomSql(nom As String) As String
        ' Closing brackets are doubled, so "a]b" becomes "[a]]b]"; Nothing becomes "[]".
        Return "[" & If(nom, "").Replace("]", "]]") & "]"
    End Function

    ' Texte SQL entre apostrophes
    Private Function texteSql(texte As String) As String
        ' Only doubles apostrophes, e.g. "l'an" becomes "l''an"; the caller writes the surrounding
        ' quotes.
        Return If(texte, "").Replace("'", "''")
    End Function

    ' Crée un backup SQL
    Public Sub BackupDatabase(dbName As String, backupPath As String)
        Dim connStr As String = $"Server={serverFISI};Database=master;User Id={saUser};Password={saPwd};"
        Using conn As New SqlConnection(connStr)
            conn.Open()
            ' The DISK path is resolved by the SQL Server service, and INIT, FORMAT overwrite
            ' whatever the file already holds; exceptions propagate to the caller.
            Dim sql As String = $"BACKUP DATABASE {nomSql(dbName)} TO DISK = N'{texteSql(backupPath)}' WITH INIT, FORMAT;"
            Using cmd As New SqlCommand(sql, conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Console.WriteLine("Backup completed: " & backupPath)
    End Sub

    ' Récupère les chemins par défaut DATA + LOG (SQL Server ≥ 2012 → InstanceDefaultLogPath existe)
    Public Function GetSqlDefaultPaths(server As String, user As String, pwd As String) As (DataPath As String, LogPath As String)
        Dim connStr As String = $"Server={server};Database=master;User Id={user};Password={pwd};"
        Using conn As New SqlConnection(connStr)
            conn.Open()
            Dim sql As String = "
            SELECT 
                CAST(SERVERPROPERTY('InstanceDefaultDataPath') AS NVARCHAR(260)) AS DataPath,
                CAST(SERVERPROPERTY('InstanceDefaultLogPath')  AS NVARCHAR(260)) AS LogPath"
            Using cmd As New SqlCommand(sql, conn)
                Using reader = cmd.ExecuteReader()
                    If reader.Read() Then
                        ' A NULL property reads as DBNull, whose ToString gives "".
                        Return (reader("DataPath").ToString(), reader("LogPath").ToString())
                    End If
                End Using
            End Using
        End Using
        Return ("", "")
    End Function

    ' Restore avec MOVE automatique vers les dossiers par défaut (data + log)
    Public Sub RestoreDatabase(dbName As String, backupPath As String)
        ' The MOVE clauses expect the backup's logical files to be named dbName and dbName_log.
        ' Example: data path "D:\SQLData\" and dbName "CPT_clients" give
        ' "D:\SQLData\CPT_clients.mdf" and "CPT_clients_log.ldf"; REPLACE overwrites an existing
        ' database of that name.
        Dim paths = GetSqlDefaultPaths(serverFISI, saUser, saPwd)
        Dim dataFile As String = Path.Combine(paths.DataPath, dbName & ".mdf")
        Dim logFile As String = Path.Combine(paths.LogPath, dbName & "_log.ldf")

        Dim connStr As String = $"Server={serverFISI};Database=master;User Id={saUser};Password={saPwd};"
        Using conn As New SqlConnection(connStr)
            conn.Open()
            Dim sql As String = $"
RESTORE DATABASE {nomSql(dbName)}
FROM DISK = N'{texteSql(backupPath)}'
WITH MOVE '{texteSql(dbName)}' TO '{texteSql(dataFile)}',
     MOVE '{texteSql(dbName)}_log' TO '{texteSql(logFile)}',
     REPLACE;"
            Using cmd As New SqlCommand(sql, conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Console.WriteLine("Restore completed: " & dbName)
    End Sub

    Public Sub DropDatabase(dbName As String)

        ' SINGLE_USER WITH ROLLBACK IMMEDIATE disconnects other sessions and rolls back their work
        ' so the DROP in the same batch is not blocked.
        Dim connStr2 As String = $"Server={serverFISI};Database=master;User Id={saUser};Password={saPwd};"
        ' Suppression propre de l'ancienne base FISI
        Dim dropSql As String =
                        $"ALTER DATABASE {nomSql(dbName)} SET SINGLE_USER WITH ROLLBACK IMMEDIATE; " &
                        $"DROP DATABASE {nomSql(dbName)};"
        Using conn As New SqlConnection(connStr2)
            conn.Open()
            Using cmd As New SqlCommand(dropSql, conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Expects logical files named oldName and oldName_log, which keep those logical names
    ''' afterwards. The steps must run in order: MODIFY FILE only records the new path, the files
    ''' are moved while offline, and SET ONLINE opens them there. File.Move runs in this process, so
    ''' the physical paths the server reports must be reachable from here. An exception after SET
    ''' OFFLINE leaves the database offline.
    ''' </summary>
    Public Sub RenameDatabase(oldName As String, newName As String)

        ' --- Renommage des fichiers physiques ---
        Dim connStr As String = $"Server={serverFISI};Database=master;User Id={saUser};Password={saPwd};"

        Using conn As New SqlConnection(connStr)
            conn.Open()

            ' Chemins physiques actuels des deux fichiers ; les nouveaux restent dans le même dossier, avec la même extension
            Dim cheminActuel = Function(nomFichier As String) As String
                                   ' DB_ID(@base) resolves the database by its current name; both
                                   ' values go in as parameters.
                                   Using cmd As New SqlCommand("SELECT physical_name FROM sys.master_files WHERE database_id = DB_ID(@base) AND name = @nom;", conn)
                                       cmd.Parameters.AddWithValue("@base", oldName)
                                       cmd.Parameters.AddWithValue("@nom", nomFichier)
                                       Return CStr(cmd.ExecuteScalar())
                                   End Using
                               End Function
            Dim ancienData As String = cheminActuel(oldName)
            Dim ancienLog As String = cheminActuel(oldName & "_log")
            ' Example: "D:\SQLData\Old.mdf" becomes "D:\SQLData\New.mdf" and "Old_log.ldf" becomes
            ' "New_log.ldf".
            Dim nouveauData As String = Path.Combine(Path.GetDirectoryName(ancienData), newName & Path.GetExtension(ancienData))
            Dim nouveauLog As String = Path.Combine(Path.GetDirectoryName(ancienLog), newName & "_log" & Path.GetExtension(ancienLog))

            ' Mettre la base hors ligne pour pouvoir modifier les fichiers
            Using cmd As New SqlCommand($"ALTER DATABASE {nomSql(oldName)} SET OFFLINE;", conn)
                cmd.ExecuteNonQuery()
            End Using

            ' Modifier le chemin physique des deux fichiers (données + log)
            Dim fileSql = $"
ALTER DATABASE {nomSql(oldName)} MODIFY FILE (NAME = {nomSql(oldName)}, FILENAME = '{texteSql(nouveauData)}');
ALTER DATABASE {nomSql(oldName)} MODIFY FILE (NAME = {nomSql(oldName & "_log")}, FILENAME = '{texteSql(nouveauLog)}');"
            Using cmd As New SqlCommand(fileSql, conn)
                cmd.ExecuteNonQuery()
            End Using

            ' Déplacer les fichiers pendant que la base est hors ligne
            File.Move(ancienData, nouveauData)
            File.Move(ancienLog, nouveauLog)

            ' Remettre en ligne
            Using cmd As New SqlCommand($"ALTER DATABASE {nomSql(oldName)} SET ONLINE;", conn)
                cmd.ExecuteNonQuery()
            End Using

            ' Renommer la base SQL elle-même
            Dim renameSql As String = $"ALTER DATABASE {nomSql(oldName)} MODIFY NAME = {nomSql(newName)};"
            Using cmd As New SqlCommand(renameSql, conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Backslashes and quotes are escaped for WQL; the DriveType of the first matching disk is
    ''' returned, or -1 when no device matches. verifierSQLServer uses it only as an existence test.
    ''' </summary>
    Function GetDriveType(driveName As String) As Integer
        Dim searcher As New ManagementObjectSearcher(
            "SELECT * FROM Win32_LogicalDisk WHERE DeviceID='" & If(driveName, "").Replace("\", "\\").Replace("'", "\'") & "'")
        For Each volume As ManagementObject In searcher.Get()
            Return Convert.ToInt32(volume("DriveType"))
        Next
        Return -1
    End Function

    ''' <summary>
    ''' DriveType 4 selects network drives; keys carry the colon ("Z:"), so callers must append it.
    ''' </summary>
    Function GetMappedDrives() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        Dim searcher As New ManagementObjectSearcher(
        "SELECT * FROM Win32_LogicalDisk WHERE DriveType=4")
        For Each volume As ManagementObject In searcher.Get()
            Dim deviceID As String = volume("DeviceID").ToString()       ' ex: Z:
            Dim providerName As String = volume("ProviderName").ToString() ' ex: \\SERVER\Share
            result(deviceID) = providerName
        Next
        Return result
    End Function

    Public Sub verifierSQLServer(cheminTheorique As String)

        Dim reinstallationSQLServerLogFlag = False
        Dim reinstallationSQLServerIniFlag = False

        ' UseSQL=1 in the user ini takes precedence over a sqlServer.ini marker, and either one
        ' makes the code set serverFISI. A sqlServer.log marker alone only records the drive
        ' mapping.
        If DeclareCS32.GetPrivateProfileInt("path", "UseSQL", 0, Filenameini) = 1 Then
            reinstallationSQLServerIniFlag = True
        ElseIf File.Exists(cheminTheorique & "/sqlServer.ini") Then
            reinstallationSQLServerIniFlag = True
        ElseIf File.Exists(cheminTheorique & "/sqlServer.log") Then
            reinstallationSQLServerLogFlag = True
        End If


        Dim fichiersIniMapSQL = "c:\FISI\sqlServerConfig.ini"

        ' Recreated on each call; a letter repeated in the ini makes Add throw.
        dictDrives = New Dictionary(Of String, String)

        Dim index = 0
        Dim lettre As String
        Dim nbCar As Integer
        Dim chemin As String
        Dim returnedString As String
        Dim sectionIni As String
        Dim keyIni As String

        If File.Exists(fichiersIniMapSQL) Then
            returnedString = Space(255)
            While True
                sectionIni = "mapSQL"
                keyIni = "lettre" & index
                nbCar = GetPrivateProfileString(sectionIni, keyIni, "", returnedString, 255, fichiersIniMapSQL)
                lettre = Left(returnedString, nbCar)
                ' Reading stops at the first missing lettreN or cheminN, so entries must be
                ' numbered contiguously from 0, and index ends at the first free number.
                If lettre = "" Then Exit While
                sectionIni = "mapSQL"
                keyIni = "chemin" & index
                nbCar = GetPrivateProfileString(sectionIni, keyIni, "", returnedString, 255, fichiersIniMapSQL)
                chemin = Left(returnedString, nbCar)
                If chemin = "" Then Exit While
                dictDrives.Add(lettre, chemin)
                index += 1
            End While
        End If

        If reinstallationSQLServerIniFlag Or reinstallationSQLServerLogFlag Then
            ' For a UNC path this first character is "\".
            Dim lettreSQL = Left(cheminTheorique, 1)
            Dim chemiSQL = ""

            If Not dictDrives.ContainsKey(lettreSQL) Then
                If lettreSQL = "\" Then
                    ' IndexOf from position 3 finds the backslash after the server name:
                    ' "\\SRV\Share\Dir" gives "\\SRV".
                    chemiSQL = cheminTheorique.Substring(0, cheminTheorique.IndexOf("\", 3))
                Else
                    Dim drivesMappes = GetMappedDrives()
                    Dim lettreSql2 As String = lettreSQL.ToUpper() & ":"
                    If drivesMappes.ContainsKey(lettreSql2) Then
                        ' The slash replacement only locates the cut; the substring comes from the
                        ' provider name itself, e.g. "\\SRV\Share" gives "\\SRV".
                        chemiSQL = drivesMappes(lettreSql2).Substring(0,
                            drivesMappes(lettreSql2).Replace("/", "\").IndexOf("\", 3))
                    Else
                        Dim drives = GetDriveType(lettreSql2)
                        ' An existing local drive maps to ".", which tells
                        ' getConnectionSqlDatabaseString to leave the letter unchanged.
                        If drives >= 0 Then chemiSQL = "."

                    End If
                End If
                ' Written at the first free index so the next run reads the new entry back.
                If chemiSQL.Length > 0 Then
                    sectionIni = "mapSQL"
                    keyIni = "lettre" & index
                    WritePrivateProfileString(sectionIni, keyIni, lettreSQL, fichiersIniMapSQL)
                    keyIni = "chemin" & index
                    WritePrivateProfileString(sectionIni, keyIni, chemiSQL, fichiersIniMapSQL)
                    dictDrives.Add(lettreSQL, chemiSQL)
                End If
            Else
                chemiSQL = dictDrives(lettreSQL)
            End If


            If reinstallationSQLServerIniFlag Then
                ' "\\SRV" gives "\\SRV\SQLEXPRESSFisi", trimmed to "SRV\SQLEXPRESSFisi"; "." gives
                ' ".\SQLEXPRESSFisi", the local machine.
                serverFISI = chemiSQL & "\" & sqlServerInstanceName
                If Left(serverFISI, 2) = "\\" Then
                    serverFISI = serverFISI.Substring(2)
                End If
            End If

        End If
    End Sub

    Public Function chargerCheminsBaseFISI() As Boolean
        cheminsBases.Clear()

        ' "FISI" has no slash or ".mdb", so it resolves without cheminsBases, which is empty at
        ' this point; a failed connection returns False with the map left empty.
        Dim nodb = connecterSQL("FISI")
        Log("chargerCheminsBaseFISI")
        If nodb IsNot Nothing Then
            Log("ok db")
            Dim rsdb = nodb.OpenRecordset("SELECT * FROM chemins")
            While Not rsdb.EOF
                Log("add chemin : " & rsdb.Fields("cheminPartage").Value)
                ' A cheminPartage that repeats after upper-casing makes Add throw, and nothing
                ' here catches it.
                cheminsBases.Add(CStr(rsdb.Fields("cheminPartage").Value).ToUpper(), rsdb.Fields("prefixBase").Value)
                rsdb.MoveNext()
            End While
            rsdb.Close()
            nodb.Close()
            Return True
        Else
            Return False
        End If

    End Function

End Module
