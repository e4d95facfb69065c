Imports System.IO
Imports IxraNix

''' <summary>The shipped data, made into a run folder for each test, and a session opened on it as the
''' program's start opens it (login of the shipped user, then the bases).</summary>
Friend Module DonneesDeTest

    ' The shipped data folder, found upwards from the test's folder (or named by IXRANIX_DATA).
    Friend Function dossierData() As String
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
    Friend Function dossierDeTravail() As String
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

    Friend Sub creerBase(ByVal fichier As String, ByVal ParamArray sql() As String)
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

    Friend Function lireIni(ByVal section As String, ByVal cle As String) As String
        Dim buffer As String = Space(255)
        Dim n As Integer = GetPrivateProfileString(section, cle, "", buffer, 255, Filenameini)
        Return Strings.Left(buffer, n)
    End Function

    ''' <summary>A run folder of its own, made the working folder, the library given the program's services,
    ''' the shipped user logged in through frmUser and the bases opened: the state the start leaves.</summary>
    Friend Function ouvrirSession() As String
        Dim run As String = dossierDeTravail()
        Environment.CurrentDirectory = run
        FileNameUser = Path.Combine(run, "ixranix.ini")
        Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient = New Interface_teleservices_dossier_patient_entree
        Teleservices.interface_entree_TLSI.initialiser_librairie(New Interface_teleservices_entree)
        Dim connexion As New frmUser
        connexion.Show()
        Dim limite As Date = Now.AddSeconds(30)
        While Not connexion.IsDisposed AndAlso connexion.Visible AndAlso Now < limite
            Application.DoEvents()
        End While
        varpathdb = lireIni("path", "mdb")
        varpathcdb = varpathdb
        varpathdbc = lireIni("path", "mdbc")
        ouvrir_les_bases_de_données()
        Return run
    End Function

End Module
