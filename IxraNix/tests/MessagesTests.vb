Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The received results (HPRIM): a file dropped where the communication program's stand-in (stubs/communication)
''' takes it is filed into the messages base (kermed.mdb), listed in the work list (frmListeDeTravail), integrated
''' into the patient's biology, marked read or deleted through the list's own buttons.
''' </summary>
Public Class MessagesTests

    ' An HPRIM result: its header (file number, name, first name, address on three lines, birth date, NIR, dates,
    ' laboratory, doctor), then a line per result (the flag after the normal range).
    Private Shared ReadOnly HPRIM As String = String.Join(vbCrLf, "0001", "{0}", "Jean", "1 rue de la Paix", "", "75012 PARIS", "01/02/1960",
        "1600275012345", "01/12/2026", "01/12/2026", "L01 Laboratoire Central", "M01 Dr MARTIN", "****LAB****",
        "RES|Glycemie|GLY|N|1.35|g/l|0.70|1.10|HH|F|7.43|mmol/l|3.85|6.05", "RES|Hemoglobine|HB|N|14.2|g/dl|13|17||F", "****FIN****", "****FINFICHIER****")

    ' The run folder's messages base and folders as start.sh makes them, the stand-in started on it and the files
    ' dropped; returns when it has filed them all.
    Private Shared Function deposer(ByVal run As String, ByVal ParamArray noms() As String) As Process
        creerBase(Path.Combine(run, "kermed.mdb"), Path.Combine(dossierData(), "schema-kermed.sql"), Path.Combine(dossierData(), "data-kermed.sql"))
        Directory.CreateDirectory(Path.Combine(run, "hprim", "recus"))
        Directory.CreateDirectory(Path.Combine(run, "corres"))
        Teleservices.hprimIni = Path.Combine(run, "fhprim.ini")
        Dim exe As String = Path.Combine(dossierData(), "..", "..", "stubs", "communication", "bin", "Debug", "net48", "ModuleCommunication.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ fhprim.ini hprim/depot") With {.WorkingDirectory = run, .UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("LANG") = "fr_FR.UTF-8"
        Dim p As Process = Process.Start(psi)
        Directory.CreateDirectory(Path.Combine(run, "hprim", "depot"))
        For Each nom As String In noms
            File.WriteAllText(Path.Combine(run, nom & ".tmp"), String.Format(HPRIM, nom))
            File.Move(Path.Combine(run, nom & ".tmp"), Path.Combine(run, "hprim", "depot", nom & ".hpr"))
        Next
        Dim limite As Date = Now.AddSeconds(60)
        While Directory.GetFiles(Path.Combine(run, "hprim", "depot")).Length > 0 AndAlso Now < limite
            Threading.Thread.Sleep(200)
        End While
        Return p
    End Function

    <Fact>
    Public Sub Resultat_depose_liste_integre_ouvert_et_lu_inconnu_garde_supprime_retire()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Dim run As String = ouvrirSession()
        IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
        Dim id As Integer = patientCourant("DUPONT", "Jean")
        mydb.Execute("UPDATE patient SET dnaiss = #02/01/1960# WHERE identifiant = " & id)
        Dim communication As Process = deposer(run, "DUPONT", "INCONNU")
        Dim t As New Repondeur(DialogResult.Yes)
        Try
            Dim f As New Teleservices.frmListeDeTravail()
            f.Show()
            Application.DoEvents()
            Dim liste As Teleservices.ListeDeTravail = f.Controls.OfType(Of Teleservices.ListeDeTravail)().First()
            Dim lv As ListView = liste.Controls.OfType(Of ListView)().First()
            Dim bouton = Function(texte As String) liste.Controls.OfType(Of Button)().First(Function(b) b.Text = texte)
            Dim ligne = Function(nom As String) lv.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(it) it.SubItems(1).Text.StartsWith(nom))
            cliquer(bouton("Actualiser"))
            Assert.Equal(2, lv.Items.Count)
            Dim kermed As DAO.Database = Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient.getHprimDatabase()
            Assert.Equal(2, CInt(lire("select max(criticite) as c from historique", "c", kermed)))

            ' Integrated into the patient's biology; the row then opens its exam (visualiserMessage reads "40.<exam>").
            ligne("DUPONT").Selected = True
            cliquer(bouton("Intégrer"))
            Assert.Equal(3, CInt(lire("select count(*) as n from BioLigneExamen", "n")))
            Assert.Equal(id, CInt(lire("select id_patient from BioExamen", "id_patient")))
            Assert.Equal("40." & lire("select id_ex from BioExamen", "id_ex").ToString(), lire("select id from historique where nompatient = 'DUPONT'", "id", kermed))

            ligne("DUPONT").Selected = True
            cliquer(bouton("Marquer lu"))
            Assert.Equal("lu", ligne("DUPONT").SubItems(4).Text)

            ' The unknown patient's result stays unfiled in the list, until deleted with its folder.
            Assert.Equal("non lu", ligne("INCONNU").SubItems(4).Text)
            Dim dossier As String = Path.GetDirectoryName(CStr(lire("select fichier from historique where nompatient = 'INCONNU'", "fichier", kermed)))
            Assert.True(Directory.Exists(dossier))
            ligne("INCONNU").Selected = True
            cliquer(bouton("Supprimer"))
            Assert.Null(ligne("INCONNU"))
            Assert.False(Directory.Exists(dossier))
            Assert.Equal(1, lv.Items.Count)
        Finally
            communication.Kill()
            fermerTout(True)
            t.Dispose()
        End Try
    End Sub

End Class
