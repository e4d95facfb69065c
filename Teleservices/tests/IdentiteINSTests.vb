Imports System.IO
Imports Xunit
Imports Teleservices

''' <summary>
''' Keeping a patient's identity and INS status in the StatutIns table of the DMP base (an SQLite
''' file the test makes, opened through the DAO stand-in).
''' </summary>
Public Class IdentiteINSTests
    Implements IDisposable

    ''' <summary>
    ''' Adds no members. The tests call the inherited setIndividuINS, getIndividusINS,
    ''' getStatutIdentite and enregistrePatientINS through it.
    ''' </summary>
    Private Class AccesDmp
        Inherits Teleservice_interface_acces_dmp
    End Class

    Private ReadOnly dossier As String
    Private ReadOnly acces As New AccesDmp

    Public Sub New()
        ' xUnit builds a new instance for every test, and the "N" format gives 32 hex digits with
        ' no hyphens, so each test gets its own folder and base.
        dossier = Path.Combine(Path.GetTempPath(), "teleservices_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        Dim chemin As String = Path.Combine(dossier, "dmp.mdb")
        ' Creates an empty SQLite file even though the name ends in .mdb; openDatabaseMdbOuSql
        ' then opens it.
        Mono.Data.Sqlite.SqliteConnection.CreateFile(chemin)
        ' These module-wide paths and the base set below are shared by the whole library, which is
        ' why the tests must not run in parallel.
        CommonServices.cheminInstanceApplication = dossier
        structures_publiques_generales.tcecini = Path.Combine(dossier, "tcec.ini")
        structures_publiques_dmp.dbaseDMP = OutilsCommunication.openDatabaseMdbOuSql(chemin)
        ' The table has to exist before any acces call, because every read and write in the tests
        ' goes through StatutIns.
        structures_publiques_dmp.dbaseDMP.Execute("CREATE TABLE StatutIns (idPatient INTEGER, OID TEXT(50), InsC TEXT(20), Nom TEXT(100), Prenoms TEXT(100), LieuNaissance TEXT(10), DateVerif DATETIME, Sexe TEXT(1), NirIndividu TEXT(20), TypeValidation TEXT(50), StatutIns INTEGER, ErreurINS TEXT(255))")
    End Sub

    ''' <summary>
    ''' The base is closed before the folder is deleted, so the open file does not hold the folder.
    ''' ins_assure is cleared so the next test does not start with this test's identity. A failed
    ''' delete is ignored.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        structures_publiques_dmp.dbaseDMP.Close()
        structures_publiques_dmp.dbaseDMP = Nothing
        INSservice.ins_assure = Nothing
        Try
            Directory.Delete(dossier, True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Gives one INS in ins_histo. typeDocument becomes TypeValidation, which the second test shows
    ''' decides the status: "PASSEPORT" gives qualifiee and "" gives fournie.
    ''' </summary>
    Private Function identite(ByVal typeDocument As String) As INDIVIDU_INS
        Dim ind As New INDIVIDU_INS
        ind.nom_naissance = "MARTIN"
        ind.prenoms = "MARIE ANNE"
        ind.prenom = "MARIE"
        ind.sexe = "F"
        ind.DateNaissance = "1985-03-12"
        ind.LieuNaissance = "75115"
        ind.TypeValidation = typeDocument
        ind.ins_histo.Add(New INS With {.num_identifiant = "2850375115123", .cle = "45", .OID = "1.2.250.1.213.1.4.8"})
        Return ind
    End Function

    <Fact>
    Public Sub TraitsEnregistres_RelusAvecStatutInconnu()
        ' Patient "12" is saved; "13" never is. Reading "13" gives an identity with an empty
        ' ins_histo rather than Nothing.
        acces.setIndividuINS("12", identite(""))
        Dim relu As INDIVIDU_INS = acces.getIndividusINS("12")
        Assert.Equal("MARTIN", relu.nom_naissance)
        Assert.Equal("MARIE ANNE", relu.prenoms)
        Assert.Equal(Structures_publiques_services.statutIdentite.inconnu, acces.getStatutIdentite("12").Item1)
        Assert.Equal(0, acces.getIndividusINS("13").ins_histo.Count)
    End Sub

    <Fact>
    Public Sub INSVerifie_QualifieAvecPieceDeHautNiveau_FourniSinon()
        INSservice.ins_assure = identite("PASSEPORT")
        ' enregistrePatientINS reads the identity from INSservice.ins_assure, so that must be set
        ' first.
        acces.enregistrePatientINS("20", True)
        Dim statut = acces.getStatutIdentite("20")
        Assert.Equal(Structures_publiques_services.statutIdentite.qualifiee, statut.Item1)
        Assert.Equal("PASSEPORT", statut.Item2)
        Dim relu As INDIVIDU_INS = acces.getIndividusINS("20")
        Assert.Equal("2850375115123", relu.ins_histo(0).num_identifiant)
        Assert.Equal("45", relu.ins_histo(0).cle)

        INSservice.ins_assure = identite("")
        acces.enregistrePatientINS("21", True)
        Assert.Equal(Structures_publiques_services.statutIdentite.fournie, acces.getStatutIdentite("21").Item1)
    End Sub

End Class
