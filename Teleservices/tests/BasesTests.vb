Imports System.IO
Imports Xunit
Imports Teleservices

''' <summary>
''' The database helpers on a base the test makes: an SQLite file, opened as the program opens its
''' .mdb bases (through the DAO stand-in).
''' </summary>
Public Class BasesTests
    Implements IDisposable

    Private ReadOnly chemin As String

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test works on its own empty file
        ' under a unique name, and tests never share rows.
        chemin = Path.Combine(Path.GetTempPath(), "teleservices_" & Guid.NewGuid().ToString("N") & ".mdb")
        Mono.Data.Sqlite.SqliteConnection.CreateFile(chemin)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A failure to delete, for example a file still held open, is swallowed so cleanup never
        ' fails the test.
        Try
            File.Delete(chemin)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Call this once per test: each call creates the patient table, and a second CREATE TABLE on
    ''' the same file would fail.
    ''' </summary>
    Private Function ouvrir() As DAO.Database
        Dim db As DAO.Database = OutilsCommunication.openDatabaseMdbOuSql(chemin)
        db.Execute("CREATE TABLE patient (num INTEGER, nom TEXT(50), prenom TEXT(50))")
        Return db
    End Function

    <Fact>
    Public Sub BaseOuverte_LignesAjouteesModifieesTrouveesSupprimees()
        Dim db As DAO.Database = ouvrir()
        Dim rs As DAO.Recordset = db.OpenRecordset("select * from patient", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Three rows go in with nums 1 to 3; the edit and delete below act on 2 and 3, so the
        ' final list is known.
        For Each p In {New With {.num = 1, .nom = "MARTIN"}, New With {.num = 2, .nom = "DURAND"}, New With {.num = 3, .nom = "PETIT"}}
            rs.AddNew()
            rs.Fields("num").Value = p.num
            rs.Fields("nom").Value = p.nom
            rs.Update()
        Next
        rs.Close()

        ' Only DURAND is edited here; the FindFirst below proves the change was written, not just
        ' held in the recordset.
        rs = db.OpenRecordset("select * from patient where num = 2", DAO.RecordsetTypeEnum.dbOpenDynaset)
        BaseUtil.EditEnr(rs, 2)
        rs.Fields("prenom").Value = "Marie"
        BaseUtil.zzzUpdateEnr(rs)
        rs.Close()

        rs = db.OpenRecordset("select * from patient", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.FindFirst("nom = 'DURAND'")
        Assert.False(rs.NoMatch)
        Assert.Equal("Marie", fonctionsCommunes.videsinull(rs.Fields("prenom")))
        ' Delete acts on the current record, so this leaves PETIT, num 3, removed.
        rs.FindFirst("nom = 'PETIT'")
        rs.Delete()
        rs.Close()

        ' Ordered by num, the rows left are 1 and 2, giving MARTIN then DURAND.
        rs = db.OpenRecordset("select * from patient order by num", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim noms As New List(Of String)
        While Not rs.EOF
            noms.Add(fonctionsCommunes.videsinull(rs.Fields("nom")))
            rs.MoveNext()
        End While
        rs.Close()
        db.Close()
        Assert.Equal({"MARTIN", "DURAND"}, noms.ToArray())
    End Sub

    <Fact>
    Public Sub TablesEtChamps_ControlesEtChampAjoute()
        Dim db As DAO.Database = ouvrir()
        Assert.True(BaseUtil.checkExistTable(db, "patient"))
        Assert.False(BaseUtil.checkExistTable(db, "absente"))
        ' nom was declared TEXT(50), so text of size 50 matches, while dbLong reports
        ' differentType.
        Assert.Equal(BaseUtil.checkChampEnum.exist, BaseUtil.CheckChamp(db, "patient", "nom", DAO.DataTypeEnum.dbText, 50))
        Assert.Equal(BaseUtil.checkChampEnum.differentType, BaseUtil.CheckChamp(db, "patient", "nom", DAO.DataTypeEnum.dbLong))
        ' ville is absent before the check; CheckChamp reports notExist and the field then exists,
        ' which shows the check adds it.
        Assert.False(BaseUtil.FieldExist(db, "patient", "ville"))
        Assert.Equal(BaseUtil.checkChampEnum.notExist, BaseUtil.CheckChamp(db, "patient", "ville"))
        ' The table definitions are refreshed so the field added by CheckChamp is seen.
        db.TableDefs.Refresh()
        Assert.True(BaseUtil.FieldExist(db, "patient", "ville"))
        db.Close()
    End Sub

    <Fact>
    Public Sub PlusGrandIdentifiant_OuZeroSurTableVide()
        Dim db As DAO.Database = ouvrir()
        ' An empty table gives 0; after nums 7 and 12 it gives 12, the largest value, not the row
        ' count of 2.
        Assert.Equal("0", CStr(BaseUtil.RécupererIdentMax(db, "patient", "num", True)))
        db.Execute("INSERT INTO patient (num, nom) VALUES (7, 'A')")
        db.Execute("INSERT INTO patient (num, nom) VALUES (12, 'B')")
        Assert.Equal("12", CStr(BaseUtil.RécupererIdentMax(db, "patient", "num", True)))
        db.Close()
    End Sub

    <Fact>
    Public Sub CompteSQL_LuDansIniUtilisateur()
        ' Filenameini is shared module state, so it is restored in Finally and other tests keep
        ' their ini.
        Dim ancienIni As String = structures_publiques_generales.Filenameini
        Dim ini As String = Path.ChangeExtension(chemin, ".ini")
        Try
            File.WriteAllText(ini, "[path]" & vbCrLf & "sqlUser=cabinet" & vbCrLf & "sqlPwd=motdepasse" & vbCrLf)
            structures_publiques_generales.Filenameini = ini
            ' The expected string joins the sqlUser and sqlPwd keys of the [path] section as UID
            ' and PWD.
            Assert.Equal("UID=cabinet;PWD=motdepasse", gereBaseSqlFISIModule.getUserConnectionString())
        Finally
            structures_publiques_generales.Filenameini = ancienIni
            File.Delete(ini)
        End Try
    End Sub

End Class
