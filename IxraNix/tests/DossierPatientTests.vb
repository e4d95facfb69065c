Imports Xunit
Imports IxraNix

''' <summary>
''' The patient record (Form2) from the main window on the shipped data: create, find, edit, cancel,
''' archive, delete, duplicate, merge, export and print the list through the screen's own buttons and
''' menus, then the rules they rest on (names, birth date, social-security number and its key).
''' </summary>
Public Class DossierPatientTests

    Private Shared Function F2() As Form2
        Return IxraNix.My.MyProject.Forms.Form2
    End Function

    Private Shared Function M() As MDIForm1
        Return IxraNix.My.MyProject.Forms.MDIForm1
    End Function

    ' One session a process (a second does not start the main window again): the first test opens it,
    ' in French as the program runs, and shows the main window, which opens the patient screen.
    Private Shared Sub session()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        If mydb IsNot Nothing Then Exit Sub
        ouvrirSession()
        M.Show()
        Application.DoEvents()
        M.Timer2.Enabled = False
    End Sub

    ' A new record filled and saved by the screen's buttons.
    Private Shared Sub nouveauDossier(ByVal nom As String, ByVal prenom As String, ByVal dnaiss As String)
        F2.BTnouveau.PerformClick()
        Application.DoEvents()
        F2.nom.Text = nom
        F2.Prenom.Text = prenom
        F2.dnaiss.Text = dnaiss
        F2.adresse.Text = "3 rue des Lilas"
        F2.masculin.Checked = True
        F2.BTenregistrer2.PerformClick()
        Application.DoEvents()
    End Sub

    ' The search box as the keyboard fills it: its KeyUp starts the search through Timer1.
    Private Shared Sub chercher(ByVal texte As String)
        F2.recherche.Text = texte
        appeler(F2.recherche, "OnKeyUp", New KeyEventArgs(Keys.R))
        Dim limite As Date = Now.AddSeconds(10)
        While F2.Timer1.Enabled AndAlso Now < limite
            Application.DoEvents()
        End While
        Application.DoEvents()
    End Sub

    ' The first patient the search finds, shown as the list shows it.
    Private Shared Sub choisir(ByVal texte As String)
        chercher(texte)
        F2.ListViewVirtualMode.Items(0).Selected = True
        F2.LVVM_Affiche_Fiche("0")
    End Sub

    Private Shared Function nombre(ByVal nom As String) As Integer
        Return CInt(lire("select count(*) as n from patient where nom = '" & nom & "'", "n"))
    End Function

    <Fact>
    Public Sub Dossier_cree_puis_trouve()
        Using r As New Repondeur
            session()
            nouveauDossier("DURAND", "Alice", "12/03/1970")
            Assert.Equal("Alice", CStr(lire("select prenom from patient where nom = 'DURAND'", "prenom")).Trim())
            Assert.Equal(New Date(1970, 3, 12), CDate(lire("select dnaiss from patient where nom = 'DURAND'", "dnaiss")).Date)
            ' Saved, the screen is back on the list, which finds it by the start of its name among others.
            nouveauDossier("LEROUX", "Marc", "01/02/1980")
            Assert.NotEqual(0.0F, F2.TLP0.ColumnStyles(3).Width)
            chercher("LER")
            Assert.Equal(1, F2.ListViewVirtualMode.VirtualListSize)
            Assert.Equal("LEROUX", F2.ListViewVirtualMode.Items(0).Text.Trim())
        End Using
    End Sub

    <Fact>
    Public Sub Dossier_modifie_puis_modification_annulee()
        Using r As New Repondeur
            session()
            nouveauDossier("BERNARD", "Luc", "05/05/1965")
            ' Opened from the list (BTok), edited and saved again.
            chercher("BERN")
            F2.ListViewVirtualMode.Items(0).Selected = True
            F2.BTok.PerformClick()
            F2.Prenom.Text = "Lucien"
            F2.BTenregistrer2.PerformClick()
            Application.DoEvents()
            Assert.Equal("Lucien", CStr(lire("select prenom from patient where nom = 'BERNARD'", "prenom")))
            Assert.Equal(1, nombre("BERNARD"))
            ' An edit dropped by BTannuler leaves the base and shows the record as stored.
            F2.ListViewVirtualMode.Items(0).Selected = True
            F2.BTok.PerformClick()
            F2.Prenom.Text = "Léon"
            F2.BTannuler.PerformClick()
            Application.DoEvents()
            Assert.Equal("Lucien", CStr(lire("select prenom from patient where nom = 'BERNARD'", "prenom")))
            Assert.Equal("Lucien", F2.Prenom.Text)
            ' The edit keeps the dates as written (the base's date columns take the strings as dates), not deceased,
            ' and the age shows beside the birth date.
            Assert.Equal(New Date(1965, 5, 5), CDate(lire("select dnaiss from patient where nom = 'BERNARD'", "dnaiss")))
            Assert.Equal("05/05/1965", F2.dnaiss.Text)
            Assert.False(F2.Label_deces.Visible)
            Assert.StartsWith(CStr(Today.Year - 1965 + If(Today < New Date(Today.Year, 5, 5), -1, 0)) & " ans", F2.Label20.Text)
        End Using
    End Sub

    ' A new record is male, as the settings have it, with the male title; the title follows the sex chosen and
    ' stays when the birth date (and with it the age) is given.
    <Fact>
    Public Sub Nouveau_dossier_masculin_avec_son_titre()
        Using r As New Repondeur
            session()
            F2.BTnouveau.PerformClick()
            Assert.True(F2.masculin.Checked)
            Assert.Equal("M.", F2.Combo4.Text)
            F2.feminin.Checked = True
            Assert.Equal("Mme", F2.Combo4.Text)
            F2.masculin.Checked = True
            Assert.Equal("M.", F2.Combo4.Text)
            F2.nom.Text = "BLANC"
            F2.Prenom.Text = "Hugo"
            F2.dnaiss.Text = "12/03/1985"
            F2.BTenregistrer2.PerformClick()
            Application.DoEvents()
            Assert.Equal("M.", CStr(lire("select titre from patient where nom = 'BLANC'", "titre")))
        End Using
    End Sub

    ' A family link chosen in the links screen (opened by the record's links panel) is listed there, under the
    ' record, and once again when the screen is opened a second time.
    <Fact>
    Public Sub Lien_familial_ajoute_puis_montre()
        Using r As New Repondeur
            session()
            nouveauDossier("COLIN", "Tom", "01/01/2010")
            nouveauDossier("MAURY", "Paul", "01/01/1980")
            choisir("MAURY")
            Dim vus As New List(Of String)
            Using t As New Timer With {.Interval = 200}
                AddHandler t.Tick, Sub()
                                       For Each f As FormLiens In Application.OpenForms.OfType(Of FormLiens)().ToList()
                                           If f.ListPatients.Columns.Count > 0 AndAlso f.ListLiens.Items.Count = 0 Then
                                               f.TextRecherche.Text = "COLIN"
                                               f.ListPatients.Items(0).Selected = True
                                               f.ComboType.SelectedItem = f.ComboType.Items.Cast(Of ValueDescriptionPair)().First(Function(i) i.Description = "Enfant")
                                               f.BTajouter.PerformClick()
                                           End If
                                           vus.Add(f.ListLiens.Columns.Count & ":" & String.Join(",", f.ListLiens.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "/" & i.SubItems(1).Text)))
                                           f.Close()
                                       Next
                                   End Sub
                t.Start()
                F2.Bt_liens.PerformClick()
                F2.SSCommand10.PerformClick()
                Assert.Equal("Enfant : COLIN Tom", F2.TreeView1.Nodes(0).Text)
                F2.SSCommand10.PerformClick()
            End Using
            Assert.Equal({"3:COLIN Tom/Enfant", "3:COLIN Tom/Enfant"}, vus)
        End Using
    End Sub

    <Fact>
    Public Sub Dossier_archive_puis_rendu_et_rouvert_par_les_derniers_dossiers()
        Using r As New Repondeur
            session()
            nouveauDossier("PERRIN", "Guy", "08/08/1988")
            nouveauDossier("PETIT", "Anne", "07/07/1977")
            choisir("PETIT")
            Dim id As String = identgene
            M._menuarchive_0.PerformClick()
            Application.DoEvents()
            Assert.True(CBool(lire("select archivage from patient where nom = 'PETIT'", "archivage")))
            ' The archived list finds it, and gives it back to the active records.
            M._menuarchiveliste_0.PerformClick()
            Application.DoEvents()
            Assert.True(varchive)
            choisir("PETI")
            Assert.Equal("PETIT", F2.nom.Text)
            M._menuarchive_1.PerformClick()
            Application.DoEvents()
            Assert.False(CBool(lire("select archivage from patient where nom = 'PETIT'", "archivage")))
            M._menuarchiveliste_1.PerformClick()
            Application.DoEvents()
            Assert.False(varchive)
            ' The last records opened: choosing it there shows it again.
            choisir("PERR")
            Dim recent As ToolStripItem = M._menufichierlist_0.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) CStr(i.Tag) = id)
            Assert.Equal("PETIT Anne", recent.Text)
            recent.PerformClick()
            Application.DoEvents()
            Assert.Equal(id, identgene)
            Assert.Equal("PETIT", F2.nom.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Dossier_supprime()
        Using r As New Repondeur
            session()
            nouveauDossier("ROUX", "Paul", "02/02/1952")
            choisir("ROUX")
            Dim id As Integer = CInt(identgene)
            mydb.Execute("insert into consultation (identifiant, motif) values (" & id & ", 'toux')")
            F2.BTsupprimer.PerformClick()
            Application.DoEvents()
            Assert.Contains(r.textes, Function(t) t.Contains("le dossier de ROUX Paul va être supprimé"))
            Assert.Equal(0, nombre("ROUX"))
            Assert.Equal(0, CInt(lire("select count(*) as n from consultation where identifiant = " & id, "n")))
        End Using
    End Sub

    <Fact>
    Public Sub Dossier_duplique_garde_nom_et_adresse()
        Using r As New Repondeur
            session()
            nouveauDossier("FABRE", "Jean", "03/03/1960")
            choisir("FABRE")
            M.mnu_outils_dupli.PerformClick()
            Application.DoEvents()
            Assert.Equal("FABRE", F2.nom.Text)
            Assert.Equal("", F2.Prenom.Text)
            F2.Prenom.Text = "Julie"
            F2.dnaiss.Text = "04/04/1990"
            F2.BTenregistrer2.PerformClick()
            Application.DoEvents()
            Assert.Equal(2, CInt(lire("select count(*) as n from patient where nom = 'FABRE' and adresse = '3 rue des Lilas'", "n")))
        End Using
    End Sub

    <Fact>
    Public Sub Dossiers_fusionnes()
        Using r As New Repondeur
            session()
            nouveauDossier("MERLE", "Jean", "02/02/1950")
            nouveauDossier("MERLES", "Jean", "02/02/1950")
            Dim maitre As Integer = CInt(lire("select identifiant from patient where nom = 'MERLE'", "identifiant"))
            Dim copie As Integer = CInt(lire("select identifiant from patient where nom = 'MERLES'", "identifiant"))
            mydb.Execute("insert into consultation (identifiant, motif) values (" & copie & ", 'toux')")
            M.mnu_outils_fusion.PerformClick()
            Dim f As frmfusion = IxraNix.My.MyProject.Forms.frmfusion
            Try
                f.TextMaitre.Text = "MERLE"
                f.TextSlave.Text = "MERLES"
                f.ListMaitre.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "MERLE").Selected = True
                f.ListSlave.Items(0).Selected = True
                f.BTfusionner.PerformClick()
                Assert.Equal("toux", CStr(lire("select motif from consultation where identifiant = " & maitre, "motif")))
                Assert.True(CBool(lire("select archivage from patient where identifiant = " & copie, "archivage")))
            Finally
                f.Dispose()
            End Try
        End Using
    End Sub

    ' The export hands the request of the list to the export program (FMie.exe) through the ini; the list
    ' goes to the print preview.
    <Fact>
    Public Sub Dossier_et_liste_exportes_liste_imprimee()
        Using r As New Repondeur
            session()
            nouveauDossier("GIRARD", "Eve", "09/09/1999")
            choisir("GIRARD")
            F2.Bt_exporterliste.PerformClick()
            Assert.StartsWith("Select DISTINCTROW patient.identifiant", lireIni("ImportExport", "ExportAuto"))
            Assert.Contains("nom Like ""GIRARD*""", lireIni("ImportExport", "ExportAuto"))
            ' The export program, beside the program, writes the list's records into the folder the ini names.
            Dim dossier As String = IO.Path.Combine(CurDir(), "export")
            Dim limite As Date = Now.AddSeconds(60)
            While Not (IO.Directory.Exists(dossier) AndAlso IO.Directory.GetFiles(dossier).Length > 0) AndAlso Now < limite
                Threading.Thread.Sleep(200)
            End While
            Threading.Thread.Sleep(500)
            Assert.Contains(vbTab & "GIRARD" & vbTab, IO.File.ReadAllText(IO.Directory.GetFiles(dossier)(0)))
            ' The list goes to the print preview; where no printer is installed the program says so.
            Dim titre As String = Nothing
            Using t As New Timer With {.Interval = 200}
                AddHandler t.Tick, Sub()
                                       For Each a As PrintPreviewDialog In Application.OpenForms.OfType(Of PrintPreviewDialog)().ToList()
                                           titre = a.Document.DocumentName
                                           a.Close()
                                       Next
                                   End Sub
                t.Start()
                F2.Bt_imprimerliste.PerformClick()
            End Using
            If Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0 Then
                Assert.Equal("IxraNix - Liste Patient", titre)
            Else
                Assert.Contains("IxraNix - Liste Patient:Impression impossible : No printers are installed.", r.titres)
            End If
        End Using
    End Sub

    ' A record shown after another does not keep the other's DFG date.
    <Fact>
    Public Sub Dossier_affiche_sans_la_date_DFG_du_precedent()
        Using r As New Repondeur
            session()
            nouveauDossier("VIDAL", "Anne", "01/01/1990")
            nouveauDossier("VIGNE", "Rose", "01/01/1991")
            Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from patient where nom = 'VIDAL'", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rs.Edit()
            rs.Fields("dateDFG").Value = Today.AddDays(-5)
            rs.Update()
            rs.Close()
            choisir("VIDAL")
            Assert.NotEqual("", F2._textinf2_7.Text)
            choisir("VIGNE")
            Assert.Equal("", F2._textinf2_7.Text)
        End Using
    End Sub

    ' The list's "insured's name" option, ticked, finds a record by the name of its insured.
    <Fact>
    Public Sub Recherche_par_le_nom_de_l_assure_cochee_dans_la_liste()
        Using r As New Repondeur
            session()
            nouveauDossier("GARNIER", "Léa", "02/02/2002")
            mydb.Execute("update patient set nomassu = 'TISSERAND' where nom = 'GARNIER'")
            Dim i As Integer = F2.Listcol1.Items.IndexOf("Nom de l'assuré")
            F2.Listcol1.SetItemChecked(i, True)
            Try
                chercher("TISSERAND")
                Assert.Equal(1, F2.ListViewVirtualMode.VirtualListSize)
                Assert.Equal("GARNIER", F2.ListViewVirtualMode.Items(0).Text.Trim())
            Finally
                F2.Listcol1.SetItemChecked(i, False)
            End Try
        End Using
    End Sub

    ' A new record needs a name and a first name; one of the same name and first name is pointed out.
    <Fact>
    Public Sub Nom_et_prenom_exiges_doublon_signale()
        Using r As New Repondeur
            session()
            nouveauDossier("MOREL", "", "05/06/1990")
            Assert.Equal(0, nombre("MOREL"))
            Assert.Contains(r.textes, Function(m) m.Contains("saisir le nom et le prénom"))
            F2.BTannuler.PerformClick()
            nouveauDossier("MOREAU", "Lise", "05/06/1990")
            F2.BTnouveau.PerformClick()
            F2.Prenom.Text = "Lise"
            F2.nom.Text = "MOREAU"
            appeler(F2.nom, "OnLeave")
            Assert.Contains(r.textes, Function(m) m.StartsWith("Attention, ce patient a peut-être déjà un dossier") AndAlso m.Contains("MOREAU Lise"))
            F2.BTannuler.PerformClick()
        End Using
    End Sub

    ' A birth date is checked when leaving it: written in full, refused when it is no date, a date to come
    ' asked for and dropped on No.
    <Fact>
    Public Sub Date_de_naissance_controlee()
        Using r As New Repondeur(DialogResult.No)
            session()
            F2.BTnouveau.PerformClick()
            F2.dnaiss.Text = "1/2/1980"
            appeler(F2.dnaiss, "OnLeave")
            Assert.Equal("01/02/1980", F2.dnaiss.Text)
            Dim n As Integer = r.textes.Count
            F2.dnaiss.Text = "31/02/1980"
            appeler(F2.dnaiss, "OnLeave")
            Assert.Equal(n + 1, r.textes.Count)
            F2.dnaiss.Text = Today.AddDays(3).ToString("dd/MM/yyyy")
            appeler(F2.dnaiss, "OnLeave")
            Assert.Equal("", F2.dnaiss.Text)
            F2.BTannuler.PerformClick()
        End Using
    End Sub

    ' The social-security number is laid out in its groups (13 digits, or 15 with the key), any other
    ' length shown in red; the insured's key is 97 less the number modulo 97, a wrong one shown in red.
    <Fact>
    Public Sub Numero_de_securite_sociale_et_cle()
        Using r As New Repondeur
            session()
            F2.BTnouveau.PerformClick()
            F2.secu.Text = "1800175123456"
            Assert.Equal("1 80 01 75 123 456", F2.secu.Text)
            F2.secu.Text = "180017512345678"
            Assert.Equal("1 80 01 75 123 456 78", F2.secu.Text)
            F2.secu.Text = "18001"
            Assert.Equal(ColorTranslator.FromOle(&HC0), F2.secu.ForeColor)
            F2.Asecu.Text = "1800175123456"
            F2.Aclefsecu.Text = CStr(97 - 1800175123456L Mod 97)
            Assert.Equal(ColorTranslator.FromOle(0), F2.Aclefsecu.ForeColor)
            F2.Aclefsecu.Text = "1"
            Assert.Equal(ColorTranslator.FromOle(&HC0), F2.Aclefsecu.ForeColor)
            F2.BTannuler.PerformClick()
        End Using
    End Sub

    ' A user whose rights refuse the creation on the patient screen creates nothing from its own Nouveau.
    <Fact>
    Public Sub Nouveau_refuse_sans_le_droit_de_creation()
        Using r As New Repondeur
            session()
            Dim droits As String = Utilisateurs.droits_defaut()
            Dim cle As String = "01" & vbTab & "Création" & vbTab & "Création" & vbTab
            Dim i As Integer = droits.IndexOf(cle & "1", droits.IndexOf(vbTab & "Form2" & vbTab))
            Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from utilisateurs where identifiant = " & Val(G_IdentUser), DAO.RecordsetTypeEnum.dbOpenDynaset)
            rs.Edit()
            rs.Fields("droits").Value = droits.Substring(0, i) & cle & "0" & droits.Substring(i + cle.Length + 1)
            rs.Update()
            rs.Close()
            Utilisateurs.relire_droits()
            Try
                varnouveau = 0
                F2.BTnouveau.PerformClick()
                Assert.Equal(0, varnouveau)
            Finally
                rs = mydb.OpenRecordset("select * from utilisateurs where identifiant = " & Val(G_IdentUser), DAO.RecordsetTypeEnum.dbOpenDynaset)
                rs.Edit()
                rs.Fields("droits").Value = droits
                rs.Update()
                rs.Close()
                Utilisateurs.relire_droits()
            End Try
        End Using
    End Sub

    ' The free-text antecedents (AnteStruct) as the menu adds a text to one section and the record's save writes them:
    ' the text in that section's column, a section left empty saved empty.
    <Fact>
    Public Sub Antecedent_libre_ajoute_puis_enregistre_dans_sa_colonne()
        Using r As New Repondeur
            session()
            Dim id As Integer = patientCourant("FAURE", "Lea")
            Dim a As New AnteStruct With {.FMBase = mydb, .FMFileNameIni = Filenameini}
            a.FMIdPatient = id
            a.FMAddIdxItemNS = "5pollen"
            a.FMSaveAnteNS = True
            Assert.Equal("pollen", lire("select * from patient where identifiant = " & id, "allergie"))
            Assert.Equal("", lire("select * from patient where identifiant = " & id, "antecedent"))
        End Using
    End Sub

    ' Two records merged where a byte field of the patient table is set in the copy only: the kept record takes its value.
    <Fact>
    Public Sub Dossiers_fusionnes_avec_un_champ_octet()
        Using r As New Repondeur
            session()
            mydb.Execute("alter table patient add column rangfratrie byte")
            nouveauDossier("PIC", "Jean", "03/03/1950")
            nouveauDossier("PICS", "Jean", "03/03/1950")
            Dim maitre As Integer = CInt(lire("select identifiant from patient where nom = 'PIC'", "identifiant"))
            Dim copie As Integer = CInt(lire("select identifiant from patient where nom = 'PICS'", "identifiant"))
            mydb.Execute("update patient set rangfratrie = 2 where identifiant = " & copie)
            Assert.Equal(-1, CInt(fusiondossier(CStr(maitre), CStr(copie))))
            Assert.Equal(2, CInt(lire("select rangfratrie from patient where identifiant = " & maitre, "rangfratrie")))
        End Using
    End Sub

    ' The list exported into a file when the export's query fails (here a table the base lacks): the export's error
    ' message is shown, and no error escapes the export.
    <Fact>
    Public Sub Export_de_la_liste_dont_la_requete_echoue()
        Using r As New Repondeur
            session()
            Dim fichier As String = IO.Path.Combine(IO.Path.GetTempPath(), "ixranix-export-echec.txt")
            F2.Bt_exporterliste.Tag = "select * from tableabsente"
            Try
                F2.export_tb_patient(fichier)
                Assert.Contains("Attention erreur : ", String.Join("|", r.titres))
            Finally
                IO.File.Delete(fichier)
            End Try
        End Using
    End Sub

    ' The insured's situation "Pensionné(e)" shows no note field: only "Autre cas" has one, saved and shown again.
    <Fact>
    Public Sub Situation_pensionne_sans_champ_de_note()
        Using r As New Repondeur
            session()
            nouveauDossier("PENSION", "Paul", "04/04/1944")
            choisir("PENSION")
            F2.SSTab1.SelectedIndex = 1
            Try
                F2._Option3_4.Checked = True
                Assert.True(F2.notesitu.Visible)
                F2._Option3_3.Checked = True
                Assert.False(F2.notesitu.Visible)
            Finally
                F2.SSTab1.SelectedIndex = 0
            End Try
        End Using
    End Sub

End Class
