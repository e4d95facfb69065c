Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The ePrescription sent from the structured prescription and found again by the search, and the health
''' directory update of the colleagues, against the teleservices stand-in (stubs/teleservices) the test starts.
''' </summary>
Public Class EPrescriptionTests
    Implements IDisposable

    Private ReadOnly serveur As Process
    ''' <summary>
    ''' The name is unique per instance, so entries from another run or test never get into the file
    ''' that the first test reads and counts.
    ''' </summary>
    Private ReadOnly etat As String = Path.Combine(Path.GetTempPath(), "eprescriptions-" & Guid.NewGuid().ToString("N") & ".xml")
    ''' <summary>
    ''' WithEvents is needed for the Handles clause on minuteur_Tick. It polls every 100 ms, which
    ''' is short enough to close a print dialog soon after it opens.
    ''' </summary>
    Private WithEvents minuteur As New Timer With {.Interval = 100}

    ''' <summary>
    ''' This is the program's default Form2 instance. The tests fill its name, first name, birth
    ''' date and number boxes before sending.
    ''' </summary>
    Private Shared Function F2() As Form2
        Return IxraNix.My.MyProject.Forms.Form2
    End Function

    ' The structured prescription's screen for the patient, its search of prescriptions (health products, born
    ' 12/03/1985) run.
    Private Shared Function prescriptionsCherchees(ByVal id As Integer) As frmOrdoStructAjout
        ' A new screen is made on each call. The caller disposes of it once it has read
        ' ListePrescriptions.
        Dim a As New frmOrdoStructAjout
        ' The base, ini, patient and user are set before Show, so the screen has them from its
        ' first display.
        a.IxraNixDb = mydb
        a.IxranixIni = Filenameini
        a.IdPatient = id
        a.consultant = varconsultant
        a.Show()
        ' This lets the display messages run before the type and birth-date boxes are filled and
        ' the search is clicked.
        Application.DoEvents()
        a.cbTypePresc.Text = "PRODUITS_SANTE"
        a.tb_dnaiss.Text = "12/03/1985"
        cliquer(a.btRechercherPrescription)
        Return a
    End Function

    Public Sub New()
        Dim port As Integer
        serveur = InsiTests.serveurTeleservices(port, etat)
        ' Under fr-FR, dates such as "12/03/1985" read day first, so they mean 12 March 1985.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Using r As New Repondeur(DialogResult.OK)
            ' mydb is shared by every test class in the process, so only the first constructor
            ' opens the session and shows the main window. Later ones reuse it.
            If mydb Is Nothing Then
                ouvrirSession()
                ' ePrescription on in the settings: the start reads it.
                WritePrivateProfileString("option", "Eprescription", "1", Filenameini)
                IxraNix.My.MyProject.Forms.MDIForm1.Show()
                Application.DoEvents()
                ' The main window's Timer2 is stopped once it is shown, so it does not fire while
                ' the tests drive the forms.
                IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
            End If
        End Using
        ' The program takes its user ini as its argument (start.sh), which makes it the teleservices ini.
        Teleservices.structures_publiques_generales.tcecini = Filenameini
        WritePrivateProfileString("urlServices", "EPRESC", "http://127.0.0.1:" & port & "/lps", Filenameini)
        WritePrivateProfileString("MsSante", "annuaireUrl", "http://127.0.0.1:" & port & "/annuaire", Filenameini)
        minuteur.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        minuteur.Dispose()
        serveur.Kill()
    End Sub

    ' No printer here: the print dialog is closed.
    Private Sub minuteur_Tick(sender As Object, e As EventArgs) Handles minuteur.Tick
        ' ToList takes a copy, because setting DialogResult closes a form and would change
        ' OpenForms while it is being iterated.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' The dialog is recognised by its type's full name. Invisible ones are left for a
            ' later tick.
            If f.GetType().FullName.Contains("CommonDialog+DialogForm") AndAlso f.Visible Then f.DialogResult = DialogResult.Cancel
        Next
    End Sub

    <Fact>
    Public Sub Prescription_de_deux_lignes_numerotee_imprimee_et_retrouvee()
        Using r As New Repondeur(DialogResult.Yes)
            ' This gives the identifier of the record made current. The later SQL updates and
            ' lookups use it.
            Dim id As Integer = patientCourant("MARTIN", "Marie")
            F2.nom.Text = "MARTIN"
            F2.Prenom.Text = "Marie"
            F2.dnaiss.Text = "12/03/1985"
            F2.secu.Text = "2 85 03 75 115 123 79"
            ' As the record screen saves it (the search reads the numbers from the base).
            mydb.Execute("update patient set secu = '285037511512379', secuassu = '', dnaiss = #1985-03-12# where identifiant = " & id)
            Dim f As Form4ord = IxraNix.My.MyProject.Forms.Form4ord
            Try
                f.Show()
                Application.DoEvents()
                ' This holds only if the start read the Eprescription=1 written in the
                ' constructor.
                Assert.True(modeEprescription)
                S_General.OrdoStruct_Renamed.DateOrdo = Today
                ' Upper bound 2 gives three slots. Slot 0 is left empty, and the loop fills slots
                ' 1 and 2.
                S_General.OrdoStruct_Renamed.Lignes = New S_General.T_LigneOrdoStruct(2) {}
                For Each l In {New With {.i = 1, .libelle = "AMOXICILLINE 1 g", .poso = "1 comprimé matin et soir"}, New With {.i = 2, .libelle = "PARACETAMOL 500 mg", .poso = "2 gélules si douleur"}}
                    S_General.OrdoStruct_Renamed.Lignes(l.i).Libelle = l.libelle
                    S_General.OrdoStruct_Renamed.Lignes(l.i).Posologie = l.poso
                    S_General.OrdoStruct_Renamed.Lignes(l.i).duree = 6
                    S_General.OrdoStruct_Renamed.Lignes(l.i).Duree_En = "J"
                Next
                ' One click sends to /lps and prints. The timer cancels the print dialog.
                cliquer(f.BTimprimer_Epres_s_C)
                ' The number the service gave, its date first, printed on the prescription; the service holds the lines.
                Dim numero As String = Teleservices.ePrescription.identifiantUniqueEPrescription
                Assert.Equal(18, numero.Length)
                ' The date is read back from the number itself and must be the day of the run.
                Assert.Equal(Today, Teleservices.ePrescription.getDateDeIdentifiantEPrescription(numero))
                Assert.Contains("<Numéro Eprescription:" & numero & ">", f.ordonnance.Text)
                Dim garde As String = File.ReadAllText(etat)
                Assert.Contains("AMOXICILLINE 1 g", garde)
                Assert.Contains("2 gélules si douleur", garde)
                ' "2850375115123" is the first 13 digits of "285037511512379", which is the
                ' record's number without its last two.
                Assert.Contains("2850375115123", garde)
                ' The number is also kept in the identepresc column of the patient's ordonnance
                ' row.
                Assert.Equal(numero, CStr(lire("select * from ordonnance where identifiant = " & id, "identepresc")))

                ' Found again by the search of the structured prescription's screen.
                Dim a As frmOrdoStructAjout = prescriptionsCherchees(id)
                Try
                    ' The number may be in an item's text or in any of its subitems.
                    Assert.Contains(a.ListePrescriptions.Items.Cast(Of ListViewItem)(), Function(i) i.Text.Contains(numero) OrElse i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Any(Function(s) s.Text.Contains(numero)))
                Finally
                    a.Dispose()
                End Try

                ' A patient without a social-security number: refused before any request.
                F2.secu.Text = ""
                cliquer(f.BTimprimer_Epres_s_C)
                Assert.Contains(r.textes, Function(t) t.Contains("Le numéro de sécurité sociale du patient est nécessaire"))
                Assert.Equal(1, XElement.Load(etat).Elements().Count())
            Finally
                f.Dispose()
                ' Forms still open are closed, so the next test finds Form4ord and the record
                ' screens fresh.
                fermerTout(True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Annuaire_Sante_met_a_jour_les_confreres()
        ' This colleague has a stale name and address under identifier 10009876543, which the
        ' directory data is expected to replace.
        Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from confrere", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("nom").Value = "LEROI"
        rs.Fields("identifiant").Value = "10009876543"
        rs.Fields("adresse").Value = "1 rue Ancienne"
        rs.Update()
        rs.Close()
        ' The manual update reads the directory from the /annuaire URL written in the constructor.
        IxraNix.My.MyProject.Forms.MDIForm1.MiseÀJourManuelleAnnuaireSantéToolStripMenuItem.PerformClick()
        Assert.Equal("LEROY", CStr(lire("select * from confrere where identifiant = '10009876543'", "nom")))
        Assert.Equal("Anne", CStr(lire("select * from confrere where identifiant = '10009876543'", "prenom")))
        Assert.Equal("3 avenue de la Gare", CStr(lire("select * from confrere where identifiant = '10009876543'", "adresse")))
        ' The user ([licence] RPPS): the telephone the VSM's MSSanté send needs, and his MSSanté box.
        Assert.Equal("01 43 00 00 01", lireIni("licence", "telephone"))
        Assert.Equal("medecin@cabinet.localhost:1", lireIni("MsSante", "emails"))
    End Sub

    <Fact>
    Public Sub Prescription_retrouvee_pour_un_patient_sans_numero_d_assure()
        Using r As New Repondeur(DialogResult.Yes)
            Dim id As Integer = patientCourant("MARTIN", "Marie")
            F2.nom.Text = "MARTIN"
            F2.Prenom.Text = "Marie"
            F2.dnaiss.Text = "12/03/1985"
            F2.secu.Text = "2 85 03 75 115 123 79"
            ' Her own number only: no insured's number stored (secuassu left null).
            mydb.Execute("update patient set secu = '285037511512379', secuassu = null, dnaiss = #1985-03-12# where identifiant = " & id)
            Dim f As Form4ord = IxraNix.My.MyProject.Forms.Form4ord
            Try
                f.Show()
                Application.DoEvents()
                S_General.OrdoStruct_Renamed.DateOrdo = Today
                ' Upper bound 1 gives two slots, and only slot 1 holds a line.
                S_General.OrdoStruct_Renamed.Lignes = New S_General.T_LigneOrdoStruct(1) {}
                S_General.OrdoStruct_Renamed.Lignes(1).Libelle = "AMOXICILLINE 1 g"
                S_General.OrdoStruct_Renamed.Lignes(1).Posologie = "1 comprimé matin et soir"
                S_General.OrdoStruct_Renamed.Lignes(1).duree = 6
                S_General.OrdoStruct_Renamed.Lignes(1).Duree_En = "J"
                cliquer(f.BTimprimer_Epres_s_C)
                Dim numero As String = Teleservices.ePrescription.identifiantUniqueEPrescription
                Assert.Equal(18, numero.Length)

                ' The search of the structured prescription's screen finds it.
                Dim a As frmOrdoStructAjout = prescriptionsCherchees(id)
                Try
                    ' Only this run's message texts are checked: no exception from the
                    ' ePrescription call may have been shown.
                    Assert.DoesNotContain(r.textes, Function(t) t.Contains("exception dans appeler ePrescription"))
                    ' Only the subitems are searched for the number here.
                    Assert.Contains(a.ListePrescriptions.Items.Cast(Of ListViewItem)(), Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Any(Function(s) s.Text.Contains(numero)))
                Finally
                    a.Dispose()
                End Try
            Finally
                f.Dispose()
                fermerTout(True)
            End Try
        End Using
    End Sub

End Class
