Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' Sending mail (the shipped ini's [MAIL] and [MsSante] settings) to the mail servers' stand-in (stubs/smtp,
''' started by each test on 127.0.0.1:2525): a letter of the record, the mail window to a list of patients, an empty
''' recipient refused.
''' </summary>
Public Class MailTests

    ''' <summary>
    ''' Returns the project's default form instances, so the tests act on the same form objects the
    ''' program itself opens and shows.
    ''' </summary>
    Private Shared ReadOnly Property Fm As IxraNix.My.MyProject.MyForms
        Get
            Return IxraNix.My.MyProject.Forms
        End Get
    End Property

    ' A session as the start leaves it (main window, patient screen), its local DMP base open (the sent mail's rows)
    ' and the stand-in started on its messages folder, given back when it answers.
    Private Shared Function demarrer(ByRef serveur As Process) As String
        ' French culture is set before the session opens, so any formatting or parsing the program
        ' does during the test follows French rules.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Dim run As String = ouvrirSession()
        montrerPrincipal()
        ' Directory.CreateDirectory does nothing when the folder already exists, so repeated runs
        ' do not fail here.
        Directory.CreateDirectory("courrier")
        ' The DMP base file is created before it is opened, so the Historique_MsSante rows the
        ' tests check afterwards land in this run's own base.
        creerBase(Path.Combine(run, "dmp.mdb"))
        DMP.dmpInterface.ouvrirBaseDMP(Path.Combine(run, "dmp.mdb"))
        ' The compiled SMTP server is found from the data folder: up two levels, then
        ' stubs/smtp/bin/Debug/net10.0.
        Dim dll As String = Path.Combine(dossierData(), "..", "..", "stubs", "smtp", "bin", "Debug", "net10.0", "ServeurSmtp.dll")
        ' Arguments are the quoted dll path, port 2525 and the quoted messages folder; the quotes
        ' keep paths with spaces as single arguments. UseShellExecute must be False for the
        ' EnvironmentVariables set next to apply.
        Dim psi As New ProcessStartInfo("dotnet", """" & dll & """ 2525 """ & Path.Combine(run, "mails") & """") With {.UseShellExecute = False}
        ' Three levels above net10.0 (net10.0, Debug, bin) is the stubs/smtp folder, where this
        ' openssl.cnf is read.
        psi.EnvironmentVariables("OPENSSL_CONF") = Path.Combine(Path.GetDirectoryName(dll), "..", "..", "..", "openssl.cnf")
        serveur = Process.Start(psi)
        ' The port is polled for up to 30 seconds, one attempt every 200 ms (about 150 attempts),
        ' because Process.Start returns before the server listens.
        Dim limite As Date = Now.AddSeconds(30)
        Do
            Try
                ' The connection is closed at once; it only proves the port accepts connections,
                ' with no SMTP exchange.
                Using c As New Net.Sockets.TcpClient("127.0.0.1", 2525)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException
                ' Once the deadline passes, the last SocketException is rethrown, so the test
                ' fails with the connection error instead of hanging.
                If Now > limite Then Throw
                Threading.Thread.Sleep(200)
            End Try
        Loop
        Return run
    End Function

    ' The messages the stand-in kept.
    Private Shared Function messages(ByVal run As String) As String()
        ' Files are sorted by name, and the list test's m(0)/m(1) checks depend on that sort
        ' matching the order in which the mails were sent.
        Return Directory.GetFiles(Path.Combine(run, "mails"), "*.eml").OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f)).ToArray()
    End Function

    <Fact>
    Public Sub Courrier_envoye_avec_sa_piece_jointe_et_sa_ligne_Historique_MsSante()
        ' Starts as Nothing so the Finally block can tell whether demarrer got far enough to start
        ' the server, which it hands back ByRef.
        Dim serveur As Process = Nothing
        ' Every message box the program raises gets Yes; r keeps their titles and texts for the
        ' assertions.
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim run As String = demarrer(serveur)
                Dim id As Integer = patientCourant()
                Dim lettre As String = Path.Combine(run, "courrier", "lettre.rtf")
                File.WriteAllText(lettre, "{\rtf1\ansi Cher confrere.\par}")
                ' The letter row points at the RTF file just written, so the send attaches that
                ' file.
                mydb.Execute("INSERT INTO courrier (identifiant, nom, NomFichier, Date) VALUES (" & id & ", 'Lettre au confrère', '" & lettre & "', #01/12/2026#)")
                Dim f As Form7cou = Fm.Form7cou
                f.Show()
                ' DoEvents lets the form finish loading, so its letter list is filled before item
                ' 0 is selected.
                Application.DoEvents()
                f.TextBox_mail.Text = "confrere@hopital.localhost"
                ' Item 0 is the letter inserted above, the only one this patient has.
                f.Combocourrier.Items(0).Selected = True
                cliquer(f.BTenvoyer)
                ' Joining the box titles into the failure message shows what the program reported
                ' when the send did not happen.
                Assert.True(messages(run).Length = 1, String.Join(" | ", r.titres))
                Dim m As String = messages(run).Single()
                Assert.Contains("To: confrere@hopital.localhost", m)
                Assert.Contains("From: medecin@cabinet.localhost", m)
                Assert.Contains("lettre.rtf", m)
                Assert.Contains("Message Envoyé", r.textes)
                ' The row is read from the DMP base opened in demarrer; the recordset's first row
                ' is the only one expected.
                Dim rs As DAO.Recordset = Teleservices.structures_publiques_dmp.dbaseDMP.OpenRecordset("select * from Historique_MsSante")
                Assert.Equal("confrere@hopital.localhost", rs.Fields("destinataire").Value)
                Assert.Equal(10, CInt(rs.Fields("id_table").Value))
                rs.Close()
            Finally
                ' The server is killed in Finally so it does not keep port 2525 busy for the next
                ' test's demarrer.
                If serveur IsNot Nothing Then serveur.Kill()
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' The plain mail server's branch ([MAIL] MsSante=0, as the settings write it) sends to each address of the list.
    <Fact>
    Public Sub Mail_a_une_liste_recu_par_chaque_adresse()
        Dim serveur As Process = Nothing
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim run As String = demarrer(serveur)
                ' The ini is written after the session opened and before the menu is used, so the
                ' mail window sees MsSante=0.
                WritePrivateProfileString("MAIL", "MsSante", "0", Filenameini)
                ' CLAUDE gets no address in telsup1, so only two of the three patients should
                ' receive a mail.
                For Each p In {"ALBERT", "BERNARD", "CLAUDE"}
                    Dim id As Integer = patientCourant(p, "Jean")
                    If p <> "CLAUDE" Then mydb.Execute("UPDATE patient SET telsup1 = '" & p.ToLower & "@patient.localhost' WHERE identifiant = " & id)
                Next
                ' The list mail works on this query's patients, and ordering by nom puts ALBERT
                ' before BERNARD in the checks below.
                g_SQL_string = "select * from patient order by nom"
                Fm.MDIForm1.NouveauMailListeToolStripMenuItem.PerformClick()
                ' Single fails if the menu opened no mail window or more than one.
                Dim f As Teleservices.FrmMail = Application.OpenForms.OfType(Of Teleservices.FrmMail)().Single()
                ' Controls.Find with True also searches nested containers, so controls placed
                ' inside panels are found by name.
                f.Controls.Find("tbObjet", True)(0).Text = "Vaccination"
                f.Controls.Find("RichTextBox2", True)(0).Text = "La campagne commence."
                cliquer(f.Controls.Find("btEnvoyer", True)(0))
                Dim m() As String = messages(run)
                Assert.True(m.Length = 2, String.Join(" | ", r.titres))
                Assert.Contains("To: albert@patient.localhost", m(0))
                Assert.Contains("To: bernard@patient.localhost", m(1))
                Assert.Contains("Envoi effectué.", r.textes)
            Finally
                If serveur IsNot Nothing Then serveur.Kill()
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' "Nouveau mail" to the patient's address through MSSanté (the shipped [MAIL] MsSante=1): the text goes as HTML.
    <Fact>
    Public Sub Mail_MSSante_au_patient_en_HTML()
        Dim serveur As Process = Nothing
        Using r As New Repondeur(DialogResult.OK)
            Try
                Dim run As String = demarrer(serveur)
                ' patientCourant() gives the current patient's identifier, used directly in the
                ' UPDATE.
                mydb.Execute("UPDATE patient SET telsup1 = 'paul@patient.localhost' WHERE identifiant = " & patientCourant())
                Fm.MDIForm1.NouveauMailToolStripMenuItem.PerformClick()
                Dim f As Teleservices.FrmMail = Application.OpenForms.OfType(Of Teleservices.FrmMail)().Single()
                f.Controls.Find("tbObjet", True)(0).Text = "Résultats"
                f.Controls.Find("RichTextBox2", True)(0).Text = "Vos résultats sont normaux."
                cliquer(f.Controls.Find("btEnvoyer", True)(0))
                Dim m As String = messages(run).Single()
                Assert.Contains("To: paul@patient.localhost", m)
                ' With MsSante=1 the body is sent as HTML, unlike the plain branch of the list
                ' test.
                Assert.Contains("Content-Type: text/html", m)
            Finally
                If serveur IsNot Nothing Then serveur.Kill()
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' "Nouveau mail" for a patient with no address: the mail window refuses it with SMTPUtil's message.
    <Fact>
    Public Sub Destinataire_vide_refuse()
        Dim serveur As Process = Nothing
        Using r As New Repondeur(DialogResult.OK)
            Try
                Dim run As String = demarrer(serveur)
                ' This patient's telsup1 stays unset, so the mail window opens with an empty
                ' recipient.
                patientCourant("DURAND", "Anne")
                Fm.MDIForm1.NouveauMailToolStripMenuItem.PerformClick()
                Dim f As Teleservices.FrmMail = Application.OpenForms.OfType(Of Teleservices.FrmMail)().Single()
                cliquer(f.Controls.Find("btEnvoyer", True)(0))
                Assert.Contains("adresse destinataire vide", r.textes)
                ' The refusal happens before anything reaches the server, and the window stays
                ' open for the user to correct it.
                Assert.Empty(messages(run))
                Assert.True(f.Visible)
            Finally
                If serveur IsNot Nothing Then serveur.Kill()
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' Outils > Envoyer le VSM > Vers une adresse MSSanté, for a patient with a pathology, whose INS is qualified
    ' and who allows his documents to go to his practitioners: his synthesis (CDA) reaches the stand-in with its Historique_MsSante row.
    <Fact>
    Public Sub VSM_envoye_vers_une_adresse_MSSante()
        Dim serveur As Process = Nothing
        Using r As New Repondeur(DialogResult.OK)
            Try
                Dim run As String = demarrer(serveur)
                ' The certificate script runs to completion before the send, since WaitForExit
                ' blocks until sh exits.
                Process.Start("sh", """" & Path.Combine(dossierData(), "..", "..", "stubs", "cartes", "certificats-cps.sh") & """").WaitForExit()
                WritePrivateProfileString("licence", "telephone", "01 02 03 04 05", Filenameini)
                Dim id As Integer = patientCourant("MARTIN", "Claire")
                ' The birth date and the flag allowing transmission to practitioners are both set,
                ' so the patient meets the conditions the VSM send checks.
                mydb.Execute("update patient set dnaiss = #03/12/1979#, auto_trans_MSS_med = True where identifiant = " & id)
                mydb.Execute("insert into S_Dictionnaire (code, libelle, type) values ('E11', 'Diabète de type 2', 'pathologie')")
                ' max(id) picks the dictionary row inserted just above, linking that pathology to
                ' the patient.
                mydb.Execute("insert into S_DonneePatient (iddictionnaire, IdPatient, Supprime) values (" & CInt(lire("select max(id) as n from S_Dictionnaire", "n")) & ", " & id & ", False)")
                ' The INS status goes into the DMP base, not mydb, and the qualifiee enum value is
                ' stored as an integer.
                Teleservices.structures_publiques_dmp.dbaseDMP.Execute("insert into StatutIns (idPatient, NirIndividu, OID, Nom, Prenoms, Sexe, DateVerif, StatutIns) values (" & id & ", '279035121518989', '1.2.250.1.213.1.4.8', 'MARTIN', 'CLAIRE', 'F', Now(), " & CInt(Teleservices.Structures_publiques_services.statutIdentite.qualifiee) & ")")
                ' When the recipient screen appears, the Pilote fills the address and clicks OK;
                ' p.fait confirms afterwards that the screen was actually driven.
                Using p As New Pilote(Of Teleservices.destinataireMsSante)(Sub(ecran)
                                                                          ecran.Controls.Find("tbDestinataire", True)(0).Text = "confrere@hopital.localhost"
                                                                          CType(ecran.Controls.Find("btOK", True)(0), Button).PerformClick()
                                                                      End Sub)
                    Fm.MDIForm1.VersAdresseMSSantéToolStripMenuItem.PerformClick()
                    Assert.True(p.fait)
                End Using
                Assert.True(messages(run).Length = 1, String.Join(" | ", r.titres))
                Dim m As String = messages(run).Single()
                Assert.Contains("To: confrere@hopital.localhost", m)
                Assert.Contains("VSM MARTIN Claire", m)
                Assert.Contains("CDA_", m)
                Assert.Contains("Message Envoyé", r.textes)
                ' The history row of this send is expected to carry 60, where the letter test
                ' expects 10.
                Assert.Equal(60, CInt(lire("select * from Historique_MsSante", "id_table", Teleservices.structures_publiques_dmp.dbaseDMP)))
            Finally
                If serveur IsNot Nothing Then serveur.Kill()
                fermerTout(True)
            End Try
        End Using
    End Sub

End Class
