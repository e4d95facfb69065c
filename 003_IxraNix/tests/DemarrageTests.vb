Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The start of the program behind its licence check, on the shipped data (003_IxraNix/data):
''' the connection window, the password check and the opening of the main and accounting bases.
''' </summary>
Public Class DemarrageTests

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
