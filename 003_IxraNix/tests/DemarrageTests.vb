Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The start of the program behind its licence check, on the shipped data (003_IxraNix/data):
''' the connection window, the password check and the opening of the main and accounting bases.
''' </summary>
Public Class DemarrageTests

    ' The shipped data folder, found upwards from the test's folder (or named by IXRANIX_DATA).
    Private Shared Function dossierData() As String
        Dim env As String = Environment.GetEnvironmentVariable("IXRANIX_DATA")
        If Not String.IsNullOrEmpty(env) Then Return env
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing
            Dim p As String = Path.Combine(d.FullName, "003_IxraNix", "data")
            If Directory.Exists(p) Then Return p
            If d.Name = "003_IxraNix" AndAlso Directory.Exists(Path.Combine(d.FullName, "data")) Then Return Path.Combine(d.FullName, "data")
            d = d.Parent
        End While
        Throw New DirectoryNotFoundException("003_IxraNix/data")
    End Function

    ' A run folder made from the shipped data as start.sh makes it: the bases from the schema and data
    ' files, copies of the ini files.
    Private Shared Function dossierDeTravail() As String
        Dim data As String = dossierData()
        Dim run As String = Path.Combine(Path.GetTempPath(), "ixranix-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(run, "toolbar"))
        For Each f As String In {"ixranix.ini", "fisimuse.ini", "fhprim.ini", Path.Combine("toolbar", "toolbar.ini")}
            If File.Exists(Path.Combine(data, f)) Then File.Copy(Path.Combine(data, f), Path.Combine(run, f))
        Next
        creerBase(Path.Combine(run, "ixranix.mdb"), Path.Combine(data, "schema-main.sql"), Path.Combine(data, "data-main.sql"))
        creerBase(Path.Combine(run, "ixranixc.mdb"), Path.Combine(data, "schema-compta.sql"))
        Return run
    End Function

    Private Shared Sub creerBase(ByVal fichier As String, ByVal ParamArray sql() As String)
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & fichier)
            cn.Open()
            For Each s As String In sql
                Using cmd = cn.CreateCommand()
                    cmd.CommandText = File.ReadAllText(s)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Private Shared Function lireIni(ByVal section As String, ByVal cle As String) As String
        Dim buffer As String = Space(255)
        Dim n As Integer = GetPrivateProfileString(section, cle, "", buffer, 255, Filenameini)
        Return Strings.Left(buffer, n)
    End Function

    <Fact>
    Public Sub Connexion_mot_de_passe_et_bases_ouvertes()
        Dim run As String = dossierDeTravail()
        Dim ici As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = run
        Try
            demarrer(run)
        Finally
            ' No window is left behind for the test host to close.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Dispose()
            Next
            Environment.CurrentDirectory = ici
        End Try
    End Sub

    Private Sub demarrer(ByVal run As String)
        FileNameUser = Path.Combine(run, "ixranix.ini")

        ' The library is given the program's services, as MDIForm1_Load does before the login.
        Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient = New Interface_teleservices_dossier_patient_entree
        Teleservices.interface_entree_TLSI.initialiser_librairie(New Interface_teleservices_entree)

        ' The connection window takes the only user of the base and makes his ini the program's.
        Dim connexion As New frmUser
        connexion.Show()
        Dim limite As Date = Now.AddSeconds(30)
        While Not connexion.IsDisposed AndAlso connexion.Visible AndAlso Now < limite
            Application.DoEvents()
        End While
        Assert.Equal("1", G_IdentUser)
        Assert.EndsWith("ixranix.ini", Filenameini)
        Assert.NotNull(mydb)

        ' The password mot_de_passe expects is the user's, as the base keeps it: a wrong one is refused.
        MODUL_MP.loadxword()
        Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from utilisateurs  where identifiant = 1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        varmp = MODUL_MP.decodage(Trim(rs.Fields("mdp").Value))
        rs.Close()
        Dim mpas As New FormMpas
        Assert.False(mpas.verifier("faux"))
        Assert.True(mpas.verifier("medecin"))

        ' The bases named by the user's ini, opened as the start opens them.
        varpathdb = lireIni("path", "mdb")
        varpathcdb = varpathdb
        varpathdbc = lireIni("path", "mdbc")
        ouvrir_les_bases_de_données()
        Assert.NotNull(mydb)
        Assert.NotNull(mydbc)
        rs = mydbc.OpenRecordset("select * from ACTES", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        rs.Close()
        rs = mydb.OpenRecordset("select * from utilisateurs", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Assert.False(rs.EOF)
        rs.Close()
    End Sub

End Class
