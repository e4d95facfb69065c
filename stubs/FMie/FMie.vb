' Stand-in for FMie.exe, the outside export program of IxraNix, which can't be had. IxraNix writes the request of
' the records to export into its ini ([ImportExport] ExportAuto, a Jet SELECT: ExportDossiers.ExporterDossiers) and
' starts FMie.exe from its own folder, with no argument, in its working folder. This stand-in reads the request
' from the ini (its argument, else the last user's ini that fisimuse.ini names, as the program finds it without
' argument), runs it on the main base of that ini ([path] mdb) through the DAO stand-in, and writes the records into
' export_<yyyyMMdd_HHmmss>.txt in the folder [ImportExport] dossier names (else the ini's folder): a line of the
' field names, then one line a record, the fields separated by tabs.
Imports System.IO

Module FMie

    Private Function lire(ByVal section As String, ByVal cle As String, ByVal ini As String) As String
        Dim buffer As String = Space(32767)
        Dim n As Integer = GetPrivateProfileString(section, cle, "", buffer, 32767, ini)
        Return Strings.Left(buffer, n)
    End Function

    ' A path as the ini writes it (".\ixranix.mdb"), from the working folder.
    Private Function chemin(ByVal p As String) As String
        Return Path.GetFullPath(p.Replace("\"c, Path.DirectorySeparatorChar))
    End Function

    Function Main(ByVal args() As String) As Integer
        Dim ini As String = If(args.Length > 0, args(0), lire("user", "lastini", "fisimuse.ini"))
        If ini = "" OrElse Not File.Exists(chemin(ini)) Then Return 1
        ini = chemin(ini)
        Dim requete As String = lire("ImportExport", "ExportAuto", ini)
        If requete = "" Then Return 1
        Dim dossier As String = lire("ImportExport", "dossier", ini)
        dossier = If(dossier = "", Path.GetDirectoryName(ini), chemin(dossier))
        Directory.CreateDirectory(dossier)
        Dim db As DAO.Database = New DAO.DBEngine().OpenDatabase(chemin(lire("path", "mdb", ini)), False, True)
        Dim rs As DAO.Recordset = db.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Using w As New StreamWriter(Path.Combine(dossier, "export_" & Now.ToString("yyyyMMdd_HHmmss") & ".txt"))
            Dim champs As New List(Of String)
            For i As Integer = 0 To rs.Fields.Count - 1
                champs.Add(rs.Fields(i).Name)
            Next
            w.WriteLine(String.Join(vbTab, champs))
            Do While Not rs.EOF
                champs.Clear()
                For i As Integer = 0 To rs.Fields.Count - 1
                    Dim v As Object = rs.Fields(i).Value
                    champs.Add(If(IsDBNull(v) OrElse v Is Nothing, "", CStr(v).Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")))
                Next
                w.WriteLine(String.Join(vbTab, champs))
                rs.MoveNext()
            Loop
        End Using
        rs.Close()
        db.Close()
        Return 0
    End Function

End Module
