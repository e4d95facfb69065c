Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The INS identity search and check (INSi) from the patient record, through the main window's menu, to the
''' teleservices stand-in (stubs/teleservices) the test starts; the answer is stored in the local DMP base
''' (StatutIns), opened as the DMP start opens it.
''' </summary>
Public Class InsiTests
    Implements IDisposable

    Private ReadOnly serveur As Process
    Private WithEvents minuteur As New Timer With {.Interval = 100}
    Private formsINS As Integer
    Private resultatsINS As Integer
    ' The identity document chosen when the search asks it (its index in Form_INS_CHOIX's list; none by default).
    Private document As Integer = -1

    Private Shared Function M() As MDIForm1
        Return IxraNix.My.MyProject.Forms.MDIForm1
    End Function

    Private Shared Function F2() As Form2
        Return IxraNix.My.MyProject.Forms.Form2
    End Function

    ' The stand-in (stubs/teleservices) started on a free port, with its state file; returned once it listens.
    Friend Shared Function serveurTeleservices(ByRef port As Integer, ByVal etat As String) As Process
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        port = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim exe As String = Path.Combine(dossierData(), "..", "..", "stubs", "teleservices", "bin", "Debug", "net48", "ServeurTeleservices.exe")
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port & " """ & Path.Combine(Path.GetDirectoryName(exe), "donnees.txt") & """ """ & etat & """") With {.UseShellExecute = False})
        Dim limite As Date = Now.AddSeconds(20)
        Do
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Return p
            Catch When Now < limite
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Function

    ' The stand-in, the run ini's [urlServices] pointed at it; the session as the start leaves it.
    Public Sub New()
        Dim port As Integer
        serveur = serveurTeleservices(port, Path.GetTempFileName())
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Using r As New Repondeur(DialogResult.OK)
            If mydb Is Nothing Then
                ouvrirSession()
                M.Show()
                Application.DoEvents()
                M.Timer2.Enabled = False
            End If
            ' The program takes its user ini as its argument (start.sh), which makes it the teleservices ini.
            Teleservices.structures_publiques_generales.tcecini = Filenameini
            For Each s In {"ICIR", "IDIR"}
                WritePrivateProfileString("urlServices", s, "http://127.0.0.1:" & port & "/lps", Filenameini)
            Next
            ' The local DMP base ([DMP] mdb of the shipped ini), made empty as start.sh makes it; the DMP start
            ' opens it and gives its tables.
            If Not File.Exists("dmp.mdb") Then File.WriteAllBytes("dmp.mdb", New Byte() {})
            DMP.dmpInterface.InitialiserDMP(Filenameini, False, mydb, "")
        End Using
        ' The answers of the day are kept beside Teleservices.dll (with no entry assembly in the test host): none kept.
        Dim jour As String = Path.Combine(Path.GetDirectoryName(GetType(Teleservices.INSservice).Assembly.Location), "TLSI", "Reponses_INS")
        If Directory.Exists(jour) Then Directory.Delete(jour, True)
        minuteur.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        minuteur.Dispose()
        serveur.Kill()
    End Sub

    ' The traits the INSi screen shows are sent (a search shown again, after a "several identities" answer,
    ' is cancelled); the identity found is accepted.
    Private Sub minuteur_Tick(sender As Object, e As EventArgs) Handles minuteur.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is Teleservices.Form_INS AndAlso f.Visible Then
                If f.Text.StartsWith("Recherche") Then formsINS += 1
                f.DialogResult = If(formsINS <= 1, DialogResult.OK, DialogResult.Cancel)
            ElseIf TypeOf f Is Teleservices.Form_INS_CHOIX AndAlso f.Visible Then
                If document >= 0 Then CType(f.Controls(0), ComboBox).SelectedIndex = document
                CType(f.Controls(1), Button).PerformClick()
            ElseIf TypeOf f Is Teleservices.ResultINS AndAlso f.Visible Then
                resultatsINS += 1
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ' A record shown with its traits.
    Private Shared Function patient(ByVal nom As String, ByVal prenoms As String, ByVal masculin As Boolean, ByVal dnaiss As String, ByVal secu As String, ByVal lieu As String) As Integer
        Dim id As Integer = patientCourant(nom, prenoms.Split(" "c)(0))
        F2.nom.Text = nom
        F2.nomjf.Text = ""
        F2.Prenom.Text = prenoms.Split(" "c)(0)
        F2.TextBox_prenoms.Text = prenoms
        F2.masculin.Checked = masculin
        F2.dnaiss.Text = dnaiss
        F2.secu.Text = secu
        F2.TextBox_INSEE.Text = lieu
        F2.TextBox_INS.Text = ""
        Return id
    End Function

    Private Shared Function statut(ByVal id As Integer, ByVal condition As String, ByVal champ As String) As Object
        Return lire("select * from StatutIns where idPatient = " & id & " and " & condition, champ, Teleservices.structures_publiques_dmp.dbaseDMP)
    End Function

    <Fact>
    Public Sub INS_trouve_stocke_et_montre_puis_verification_refusee()
        Using r As New Repondeur(DialogResult.OK)
            Dim id As Integer = patient("MARTIN", "MARIE ANNE", False, "12/03/1985", "2 85 03 75 115 123 79", "75115")
            M.INS_Interroger.PerformClick()
            Assert.Equal("285037511512379", F2.TextBox_INS.Text)
            Assert.Equal("1.2.250.1.213.1.4.8", F2.TextBox_OID.Text)
            Assert.Equal("1.2.250.1.213.1.4.8", statut(id, "InsC = '285037511512379'", "OID"))
            ' The INS picture shows the summary of the INS stored.
            Dim vus As Integer = resultatsINS
            appeler(F2.PictureBox_INS, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
            Assert.Equal(vus + 1, resultatsINS)
            ' The stored INS checked with another birth date is refused, and the record marked.
            F2.dnaiss.Text = "13/03/1985"
            M.INS_Verifier.PerformClick()
            Assert.Equal("Verification Invalide, Verifier documents d'identité", statut(id, "ErreurINS is not null", "ErreurINS"))
        End Using
    End Sub

    <Fact>
    Public Sub Plusieurs_identites_signalees()
        Using r As New Repondeur(DialogResult.OK)
            Dim id As Integer = patient("DUPONT", "JEAN", True, "01/01/1970", "1 70 01 69 123 001 03", "")
            M.INS_Interroger.PerformClick()
            Assert.Contains(r.textes, Function(t) t.Contains("(code: 02)"))
            Assert.Equal("", F2.TextBox_INS.Text)
            Assert.Equal(2, formsINS)
        End Using
    End Sub

    ' After the Vitale card read, its beneficiary's search goes by the card; another record shown then goes by its traits.
    <Fact>
    Public Sub Recherche_par_traits_apres_lecture_de_la_carte_Vitale()
        Using r As New Repondeur(DialogResult.OK)
            Environment.SetEnvironmentVariable("FISISV32_CARTES", Path.Combine(dossierData(), "..", "..", "stubs", "cartes"))
            r.saisie = "2"
            M._menufichier_7.PerformClick()
            M.INS_Interroger.PerformClick()
            Assert.Equal("212057511234663", F2.TextBox_INS.Text)
            ' Another record shown from the list.
            F2.LVVM_Affiche_Fiche("0")
            patient("MARTIN", "MARIE ANNE", False, "12/03/1985", "2 85 03 75 115 123 79", "75115")
            M.INS_Interroger.PerformClick()
            Assert.Equal("285037511512379", F2.TextBox_INS.Text)
        End Using
    End Sub

    ' The INS found with the patient's identity card shown is stored qualified.
    <Fact>
    Public Sub INS_trouve_avec_une_carte_d_identite_qualifie()
        Using r As New Repondeur(DialogResult.OK)
            document = 1
            Dim id As Integer = patient("PETIT", "LUCIE", False, "20/07/1992", "2 92 07 69 123 045 91", "69123")
            M.INS_Interroger.PerformClick()
            Assert.Equal(Teleservices.Structures_publiques_services.statutIdentite.qualifiee, CType(statut(id, "InsC = '292076912304591'", "StatutIns"), Teleservices.Structures_publiques_services.statutIdentite))
        End Using
    End Sub

    ' A new record whose birthplace alone tells apart two identities of the same traits: the search its creation runs
    ' (automatic: without the birthplace first, then with it) finds his INS.
    <Fact>
    Public Sub Nouveau_dossier_INS_trouve_avec_son_lieu_de_naissance()
        Using r As New Repondeur(DialogResult.Yes)
            Dim id As Integer = patient("DUPONT", "JEAN", True, "01/01/1970", "1 70 01 69 123 001 03", "69123")
            Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from patient where identifiant = " & id, DAO.RecordsetTypeEnum.dbOpenDynaset)
            rs.Edit()
            rs.Fields("secu").Value = F2.secu.Text
            rs.Fields("dnaiss").Value = New Date(1970, 1, 1)
            rs.Update()
            rs.Close()
            SaveDel.nouveauPatientINS()
            Assert.Equal("170016912300103", F2.TextBox_INS.Text)
        End Using
    End Sub

End Class
