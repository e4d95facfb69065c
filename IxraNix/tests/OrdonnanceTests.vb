Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>The prescription screens on the shipped data: a prescription written, saved, reopened by
''' date, renewed, printed on a model and deleted; the structured prescription; the dictionaries; the
''' rules they rest on.</summary>
Public Class OrdonnanceTests

    ' Answers the program's input boxes (VB InputBox: a plain form with a text box and OK) in turn
    ' with the given texts (Nothing keeps the text proposed), and keeps their questions.
    Private Class RepondeurSaisie
        Implements IDisposable
        Private WithEvents minuteur As New Timer With {.Interval = 100}
        Private ReadOnly reponses As Queue(Of String)
        Private ReadOnly vues As New HashSet(Of Form)
        Friend ReadOnly questions As New List(Of String)
        Friend Sub New(ByVal ParamArray r() As String)
            reponses = New Queue(Of String)(r)
            minuteur.Start()
        End Sub
        Private Sub minuteur_Tick(sender As Object, e As EventArgs) Handles minuteur.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                Dim zone As TextBox = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                If f.GetType() Is GetType(Form) AndAlso f.Visible AndAlso zone IsNot Nothing AndAlso reponses.Count > 0 AndAlso vues.Add(f) Then
                    questions.Add(f.Controls.OfType(Of Label)().First().Text)
                    Dim r As String = reponses.Dequeue()
                    If r IsNot Nothing Then zone.Text = r
                    f.DialogResult = DialogResult.OK
                End If
            Next
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            minuteur.Dispose()
        End Sub
    End Class

    ' A drug and its posology written in the screen's lists, each confirmed with Enter, in the part
    ' (ALD or not) clicked first.
    Private Shared Sub ligne(ByVal f As Form4ord, ByVal partie As RichTextBox, ByVal medicament As String, ByVal posologie As String)
        cliquer(partie)
        f.Comboordonnance.Text = medicament
        touche(f.Comboordonnance, Keys.Enter)
        f.comboposologie.Text = posologie
        touche(f.comboposologie, Keys.Enter)
    End Sub

    <Fact>
    Public Sub Ordonnance_de_deux_lignes_enregistree_relue_renouvelee_imprimee_et_supprimee()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.OK)
            ' The program runs in a French locale (start.sh sets LANG=fr_FR.UTF-8).
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
            Dim id As Integer = patientCourant()
            Dim f As Form4ord = IxraNix.My.MyProject.Forms.Form4ord
            ' An object of this workstation (named once the main window has started) for the prescription screen.
            Dim ro As DAO.Recordset = mydb.OpenRecordset("select * from typeobjet", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ro.AddNew()
            ro.Fields("nomcour").Value = "Courbe"
            ro.Fields("nomecran").Value = "ordonnance"
            ro.Fields("poste").Value = Trim(varposte)
            ro.Fields("tjs").Value = 1
            ro.Update()
            ro.Close()
            Try
                f.Show()
                Application.DoEvents()
                Assert.Contains("Courbe", f.Combo1.Items.Cast(Of Object)().Select(Function(o) CStr(o)))
                ' One line in each part: the first box and the second (ALD) box.
                ligne(f, f.ordonnance, "AMOXICILLINE 1 g", "1 comprimé matin et soir pendant 6 jours")
                ligne(f, f.ordo2, "PARACETAMOL 500 mg", "2 gélules si douleur")
                f.BTenregistrer.PerformClick()
                Dim sql As String = "select * from ordonnance where identifiant = " & id
                Assert.Contains("AMOXICILLINE 1 g", CStr(lire(sql, "Texte")))
                Assert.Contains("1 comprimé matin et soir", CStr(lire(sql, "Texte")))
                Assert.DoesNotContain("PARACETAMOL", CStr(lire(sql, "Texte")))
                Assert.Contains("2 gélules si douleur", CStr(lire(sql, "texte2")))
                Assert.NotNull(lire(sql, "date"))
                ' Copier of the text's menu with nothing selected: nothing to copy, and no error.
                vordo.Select(0, 0)
                appeler(f.ContextMenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(f.TSMI_Copier))

                ' Printed on the default printer (the PDF printer that start.sh and .ci/run set up), its print
                ' dialog (Mono's DialogForm) answered OK: the page lands as a PDF file in ~/PDF holding the prescription's text,
                ' each drug numbered in its part as numerotation_ numbers them.
                Dim avant As Date = Now.AddSeconds(-1)
                Using t As New Timer With {.Interval = 200}
                    AddHandler t.Tick, Sub()
                                           For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm").ToList()
                                               d.Controls.OfType(Of Button)().First(Function(x) x.Text = "OK").PerformClick()
                                           Next
                                       End Sub
                    t.Start()
                    f.BTimprimer.PerformClick()
                End Using
                Dim texte As String = pdfImprime(avant, "AMOXICILLINE 1 g")
                Assert.Contains("1) .AMOXICILLINE 1 g", texte)
                Assert.Contains("1) .PARACETAMOL 500 mg", texte)

                ' Found again by its date, then renewed into a new prescription.
                f.ordonnance.Clear()
                Assert.Equal(1, f.Combodateordo.Items.Count)
                f.Combodateordo.SelectedIndex = 0
                Assert.Contains("AMOXICILLINE 1 g", f.oldordonnance.Text)
                r.reponse = DialogResult.No
                appeler(f.command3d20, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                Assert.Contains("AMOXICILLINE 1 g", f.ordonnance.Text)

                ' Printed on a model of the model list: the copy gets the patient and the prescription, numbered.
                Directory.CreateDirectory(varpathmod)
                File.WriteAllText(varpathmod & "modordo.rtf", "{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs20 ORDONNANCE %nom\par %texte\par}")
                appeler(f.Combo_listeordo1, "OnDropDown")
                f.Combo_listeordo1.SelectedIndex = f.Combo_listeordo1.Items.IndexOf("modordo")
                Dim imprime As String = File.ReadAllText(varpathmod & "c" & varposte & "ordo.rtf")
                Assert.Contains("AMOXICILLINE 1 g", imprime)
                Assert.Contains("MARTIN", imprime)
                Assert.Contains(" 1) .AMOXICILLINE", imprime)

                ' Corrected (Corri): the correction is saved on the correction window's Fermer, which gives
                ' the screen back (its Hide left the program disabled under Mono).
                f.Combodateordo.SelectedIndex = 0
                r.reponse = DialogResult.Yes
                Using p As New Pilote(Of Formcorrection)(Sub(c)
                                                             ' Annuler gives the first zone back as it was loaded.
                                                             c.Text2.AppendText("corrigée")
                                                             c.BTannulexam.PerformClick()
                                                             Assert.Contains("AMOXICILLINE 1 g", c.Text2.Text)
                                                             c.Text2.AppendText("corrigée")
                                                             c.BTfermer.PerformClick()
                                                         End Sub)
                    f.Command3D1.PerformClick()
                End Using
                Assert.True(f.Enabled)
                Assert.Contains("corrigée", CStr(lire(sql, "Texte")))

                ' Deleted, once confirmed.
                f.Combodateordo.SelectedIndex = 0
                r.reponse = DialogResult.Yes
                f.Commandsup.PerformClick()
                Assert.Null(lire(sql, "Texte"))

                ' Closed by its Fermer, then opened again as the menu opens it: with the current patient, and
                ' Fermer closes it again.
                f.BTfermer.PerformClick()
                Application.DoEvents()
                Assert.False(f.Visible)
                IxraNix.My.MyProject.Forms.Form2.nom.Text = "MARTIN"
                Dim taille As Size = IxraNix.My.MyProject.Forms.Form2.Size
                gereform1("Form4ord", 2)
                Assert.True(f.Visible)
                Assert.Equal(" MARTIN", f.Label7.Text)
                ' A draft kept (Annuler, No), then on Fermer not saved (No) and cancelled (Yes): the screen closes.
                f.ordonnance.Text = "brouillon"
                r.reponse = DialogResult.No
                f.Btannuler.PerformClick()
                ' Its two questions answered here in turn (the first No, the next Yes), the common answerer giving none.
                r.reponse = DialogResult.None
                Dim boites As New List(Of Form)
                Using t As New Timer With {.Interval = 20}
                    AddHandler t.Tick, Sub()
                                           For Each b As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name.Contains("MessageBox")).ToList()
                                               If Not boites.Contains(b) Then boites.Add(b)
                                               b.DialogResult = If(boites.IndexOf(b) = 0, DialogResult.No, DialogResult.Yes)
                                           Next
                                       End Sub
                    t.Start()
                    f.BTfermer.PerformClick()
                End Using
                r.reponse = DialogResult.Yes
                Application.DoEvents()
                Assert.False(f.Visible)
                ' The patient screen, minimized while the prescription was shown, is back at its size.
                Assert.NotEqual(FormWindowState.Minimized, IxraNix.My.MyProject.Forms.Form2.WindowState)
                Assert.Equal(taille, IxraNix.My.MyProject.Forms.Form2.Size)
            Finally
                ' The main window stays for the next test that opens the prescription (it starts once per process).
                f.Dispose()
                fermerTout(True)
                Environment.CurrentDirectory = ici
            End Try
        End Using
    End Sub

    ' The tab page of a control made the one shown, as the user clicks it.
    Private Shared Sub montrer(ByVal c As Control)
        Dim page As Control = c
        While Not TypeOf page Is TabPage
            page = page.Parent
        End While
        CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Ordonnance_structuree_ligne_manuelle_traitement_arrete_et_pathologie_enregistres()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.Yes)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
            Dim id As Integer = patientCourant()
            ' The structured prescription switched on in the options.
            WritePrivateProfileString("ordo_struct", "ordo_struct", "1", Filenameini)
            ' A current treatment of the patient, started last week by an earlier prescription.
            Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pId Long, pDebut DateTime; INSERT INTO S_LigneOrdo (IdPatient, IdOrdo, Libelle, Posologie, DateDebut, Supprime, TLC) VALUES (pId, 1, 'KARDEGIC 75 mg', '1 sachet par jour', pDebut, 0, 0)")
            qdf.Parameters("pId").Value = id
            qdf.Parameters("pDebut").Value = Today.AddDays(-7)
            qdf.Execute()
            Dim f As Form4ord = IxraNix.My.MyProject.Forms.Form4ord
            Try
                f.Show()
                Application.DoEvents()
                Assert.True(f.Os.Visible)
                ' "Manuel": a line written by hand, and the current treatment offered beside it stopped
                ' (its reason, then a date that must follow its start: the start itself is asked again).
                Dim questions As Integer
                Using p As New Pilote(Of frmOrdoStructAjout)(
                    Sub(a)
                        montrer(a.btnAjouterManuel)
                        a.tbLibelle.Text = "AMOXICILLINE 1 g"
                        a.tbPosologie.Text = "1 comprime matin et soir"
                        a.tbDuree.Text = "6"
                        a.btnAjouterManuel.PerformClick()
                        Assert.Equal("KARDEGIC 75 mg", a.gridTEC.Items(0).SubItems(1).Text)
                        montrer(a.gridTEC)
                        a.gridTEC.Items(0).Focused = True
                        Using s As New RepondeurSaisie("Allergie", Format(Today.AddDays(-7), "dd/MM/yyyy"), Format(Today, "dd/MM/yyyy"))
                            cliquer(a.btnstopTEC)
                            questions = s.questions.Count
                        End Using
                        a.btnAnnuler.PerformClick()
                    End Sub)
                    cliquer(f.Os.btnManuel)
                End Using
                Assert.Equal(3, questions)
                Dim lignes = S_General.OrdoStruct_Renamed.Lignes
                Assert.Equal(1, UBound(lignes))
                Assert.Equal("AMOXICILLINE 1 g", lignes(1).Libelle)
                Assert.Equal(6, lignes(1).duree)
                Assert.Equal("S", lignes(1).Duree_En)
                Dim sql As String = "select * from S_LigneOrdo where Libelle = 'KARDEGIC 75 mg'"
                Assert.True(CBool(lire(sql, "Supprime")))
                Assert.Equal("Allergie", CStr(lire(sql, "Information")))
                Assert.Equal(Today, CDate(lire(sql, "DateSuppression")).Date)

                ' "Patho. ordo": a few letters typed on the dictionary page, the pathology the shipped
                ' dictionary holds added after the search's pause, then saved.
                Using p As New Pilote(Of S_RechercheDictionnaire)(
                    Sub(d)
                        For i As Integer = 0 To d.SSTabRech.TabPages.Count - 1
                            If CInt(d.SSTabRech.TabPages(i).Tag) = 2 Then d.SSTabRech.SelectedIndex = i
                        Next
                        d.tbRech.Text = "asth"
                        appeler(d.tbRech, "OnKeyUp", New KeyEventArgs(Keys.H))
                        Dim limite As Date = Now.AddSeconds(10)
                        While d.ListeRecherche.Items.Count = 0 AndAlso Now < limite
                            Application.DoEvents()
                        End While
                        Assert.Equal("Asthme", d.ListeRecherche.Items(0).Text)
                        Assert.True(d.ListeRecherche.Columns(0).Width > 100)
                        d.ListeRecherche.Items(0).Focused = True
                        cliquer(d.ListeRecherche)
                        d.btnAjouter.PerformClick()
                        d.btnEnregistrer.PerformClick()
                    End Sub)
                    cliquer(f.Os.btnPathoOrdo)
                End Using
                Assert.Equal("J45", S_General.OrdoStruct_Renamed.Pathologies(1).Code)
                Assert.True(f.BTenregistrer.Enabled)

                ' Saved by Enregistrer: the prescription's text, the line and the pathology.
                f.BTenregistrer.PerformClick()
                Assert.Contains("AMOXICILLINE 1 g", CStr(lire("select * from ordonnance where identifiant = " & id, "Texte")))
                Assert.NotNull(lire("select * from S_LigneOrdo where IdPatient = " & id & " and Libelle = 'AMOXICILLINE 1 g'", "id"))
                Assert.Equal("J45", CStr(lire("select S_Dictionnaire.code from S_DonneeOrdo inner join S_Dictionnaire on S_DonneeOrdo.iddictionnaire = S_Dictionnaire.id", "code")))

                ' Fermer (the prescription cancelled), then another patient's prescription: the structured part is his.
                f.BTfermer.PerformClick()
                Application.DoEvents()
                Dim autre As Integer = patientCourant("DURAND", "Luc")
                gereform1("Form4ord", 2)
                Assert.True(f.Os.Visible)
                Assert.Equal(autre, f.Os.IdPatient)
                ' He has no prescription: the structured part opens empty, no message, and Enregistrer saves nothing for him.
                Assert.Equal(0, UBound(S_General.OrdoStruct_Renamed.Lignes))
                Assert.Equal(0, f.Os.g.Rows.Cast(Of DataGridViewRow)().Count(Function(l) Not l.IsNewRow))
                Assert.DoesNotContain(r.textes, Function(t) t.Contains("BCB"))
                If f.BTenregistrer.Enabled Then f.BTenregistrer.PerformClick()
                Assert.Null(lire("select * from S_LigneOrdo where IdPatient = " & autre, "id"))
                Assert.Null(lire("select * from ordonnance where identifiant = " & autre, "identordonnance"))
            Finally
                f.Dispose()
                fermerTout(True)
                Environment.CurrentDirectory = ici
            End Try
        End Using
    End Sub

    ' Only the doctor's own prescriptions listed, with those that name no doctor (sansconsultant): an older
    ' prescription saved without one is listed.
    <Fact>
    Public Sub Ordonnance_sans_consultant_listee_avec_celles_du_medecin()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.OK)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
            Dim id As Integer = patientCourant()
            WritePrivateProfileString("ordonnance", "queconsultant", "1", Filenameini)
            WritePrivateProfileString("ordonnance", "sansconsultant", "1", Filenameini)
            mydb.Execute("INSERT INTO ordonnance (identifiant, date, Texte) VALUES (" & id & ", #12/01/2026#, 'AMOXICILLINE 1 g')")
            Dim f As Form4ord = IxraNix.My.MyProject.Forms.Form4ord
            Try
                f.Show()
                Application.DoEvents()
                Assert.Equal(1, f.Combodateordo.Items.Count)
            Finally
                f.Dispose()
                fermerTout(True)
                Environment.CurrentDirectory = ici
            End Try
        End Using
    End Sub

    ' A structured type prescription chosen in its list: its long-term (TLC) line ends the day it starts.
    <Fact>
    Public Sub Ordonnance_type_structuree_choisie_avec_sa_ligne_au_long_cours()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.Yes)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
            patientCourant()
            WritePrivateProfileString("ordo_struct", "ordo_struct", "1", Filenameini)
            mydb.Execute("INSERT INTO S_Ordo (typeordo, libelle, supprime) VALUES ('TYPE', 'Fond', 0)")
            Dim idType As Integer = CInt(lire("select max(id) as id from S_Ordo", "id"))
            mydb.Execute("INSERT INTO S_LigneOrdo (IdOrdo, Numero, Libelle, Duree, Duree_En, NbRenouv, TLC, ALD, Prix, Supprime) VALUES (" & idType & ", 1, 'KARDEGIC 75 mg', '6', 'J', '0', True, False, 0, 0)")
            Dim f As Form4ord = IxraNix.My.MyProject.Forms.Form4ord
            Try
                f.Show()
                Application.DoEvents()
                Dim c As ComboBox = f.Os.cmbOrdoType
                c.SelectedIndex = c.Items.Cast(Of Object)().ToList().FindIndex(Function(o) o.ToString() = "Fond")
                Dim l As S_General.T_LigneOrdoStruct = S_General.OrdoStruct_Renamed.Lignes(UBound(S_General.OrdoStruct_Renamed.Lignes))
                Assert.Equal("KARDEGIC 75 mg", l.Libelle)
                Assert.True(l.TLC)
                Assert.Equal(l.DateDebut, l.DateFin)
            Finally
                f.Dispose()
                fermerTout(True)
                Environment.CurrentDirectory = ici
            End Try
        End Using
    End Sub

    ' The duration of a structured line as the lists show it: number and unit; nothing without either.
    <Fact>
    Public Sub Libelle_de_la_duree_d_une_ligne()
        Assert.Equal("6 Jour(s)", S_General.S_DeterminerLibelleDuree(6, "j"))
        Assert.Equal("2 Sem.", S_General.S_DeterminerLibelleDuree(2, "S"))
        Assert.Equal("3 Mois(s)", S_General.S_DeterminerLibelleDuree(3, "M"))
        Assert.Equal("", S_General.S_DeterminerLibelleDuree(0, "J"))
        Assert.Equal("", S_General.S_DeterminerLibelleDuree(5, ""))
    End Sub

    ' A model naming the same field twice, a space apart, with a value shorter than the field's name
    ' (a short first name): the merge that prints on a model run fills both places.
    <Fact>
    Public Sub Champ_repete_d_un_modele_rempli_a_chaque_place()
        Dim modele As String = Path.GetTempFileName()
        Dim resultat As String = Path.GetTempFileName()
        Using r As New Repondeur(DialogResult.OK)
            File.WriteAllText(modele, "{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs20 Dr %prenom %prenom\par}" & vbCrLf)
            Dim motsCles() As String = {"", "%prenom"}
            Dim valeurs() As String = {"", "Li"}
            Assert.True(RTF_Fusionner(modele, 1, motsCles, valeurs, resultat, Path.Combine(Path.GetTempPath(), "absent.ini")))
            Dim texte As String = File.ReadAllText(resultat)
            Assert.Contains("Dr {Li} {Li}\par", texte)
            Assert.DoesNotContain("%prenom", texte)
        End Using
        File.Delete(modele)
        File.Delete(resultat)
    End Sub

    ' The patient's prescriptions deleted by the program's Supprimer on the prescription screen
    ' (SaveDel.supprimer: vardel 0, the question asked first): kept when it is cancelled, deleted
    ' once it is confirmed.
    <Fact>
    Public Sub Ordonnances_supprimees_par_le_menu_une_fois_confirme()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.Cancel)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
            Dim id As Integer = patientCourant()
            mydb.Execute("INSERT INTO ordonnance (identifiant, date, Texte) VALUES (" & id & ", #12/01/2026#, 'AMOXICILLINE 1 g')")
            mydb.Execute("INSERT INTO ordonnance (identifiant, date, Texte) VALUES (" & id & ", #12/02/2026#, 'PARACETAMOL 500 mg')")
            Dim sql As String = "select * from ordonnance where identifiant = " & id
            Try
                vardel = 0
                SaveDel.delordonnance()
                Assert.NotNull(lire(sql, "identordonnance"))
                r.reponse = DialogResult.OK
                vardel = 0
                SaveDel.delordonnance()
                Assert.Contains(r.textes, Function(t) t.Contains("va être supprimée"))
                Assert.Null(lire(sql, "identordonnance"))
            Finally
                fermerTout(True)
                Environment.CurrentDirectory = ici
            End Try
        End Using
    End Sub

    ' The number a composed posology button asks (modposo.nouvellequantité, posovaleur): a text is
    ' refused and the quantity shown again; 90 is taken and handed back to the caller.
    <Fact>
    Public Sub Quantite_d_une_posologie_composee_rendue_a_l_appelant()
        Dim refusee As Boolean = False
        Dim quantite As Single = 1
        Dim unite As String = ""
        Using p As New Pilote(Of posovaleur)(Sub(f)
                                                  f.txt_quantité.Text = "2 cp"
                                                  f.OKButton.PerformClick()
                                                  refusee = f.Visible AndAlso f.txt_quantité.Text = "1"
                                                  f.txt_quantité.Text = "90"
                                                  f.txt_unité.Text = "mg"
                                                  f.OKButton.PerformClick()
                                                  If f.Visible Then f.Close()
                                              End Sub)
            modposo.nouvellequantité(quantite, unite)
        End Using
        Assert.True(refusee)
        Assert.Equal(90.0F, quantite)
        Assert.Equal("mg", unite)
    End Sub

    ' A treatment of a saved structured prescription interrupted with Supprimer, its reason typed:
    ' the reason kept on the line, saved with it and read back with the prescription.
    <Fact>
    Public Sub Motif_d_interruption_d_une_ligne_structuree_enregistre()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.Yes)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
            Dim id As Integer = patientCourant()
            WritePrivateProfileString("ordo_struct", "ordo_struct", "1", Filenameini)
            mydb.Execute("INSERT INTO ordonnance (identifiant, date, Texte) VALUES (" & id & ", #12/01/2026#, 'KARDEGIC 75 mg')")
            Dim idSimple As Integer = CInt(lire("select max(identordonnance) as id from ordonnance", "id"))
            mydb.Execute("INSERT INTO S_Ordo (idpatient, idordosimple, dateordo, typeordo, supprime, Urgence, EstEnRapportAccident, EstEnRapportPrev, Consentement) VALUES (" & id & ", " & idSimple & ", #12/01/2026#, '', 0, 0, 0, 0, 0)")
            Dim idOrdo As Integer = CInt(lire("select max(id) as id from S_Ordo", "id"))
            mydb.Execute("INSERT INTO S_LigneOrdo (IdPatient, IdOrdo, Numero, Libelle, Posologie, DateDebut, Duree, Duree_En, NbRenouv, TLC, ALD, Prix, Renouvelle, Supprime) VALUES (" & id & ", " & idOrdo & ", 1, 'KARDEGIC 75 mg', '1 sachet par jour', #12/01/2026#, '30', 'J', '0', False, False, 0, False, False)")
            Dim f As Form4ord = IxraNix.My.MyProject.Forms.Form4ord
            Try
                f.Show()
                Application.DoEvents()
                f.Os.IdOrdoStruct = idOrdo
                f.Os.ChargerOrdonnance()
                f.Os.Afficher()
                appeler(f.Os.g, "OnCellClick", New DataGridViewCellEventArgs(1, S_General.OrdoStruct_Renamed.Lignes(1).LigneDebut))
                Using s As New RepondeurSaisie("Allergie")
                    cliquer(f.Os.btnSupprimer)
                End Using
                Assert.True(S_General.OrdoStruct_Renamed.Lignes(1).Supprime)
                Assert.Equal("Allergie", S_General.OrdoStruct_Renamed.Lignes(1).Information_Renamed)
                f.Os.EnregistrerOrdonnance()
                Assert.Equal("Allergie", CStr(lire("select * from S_LigneOrdo where IdOrdo = " & idOrdo, "Information")))
                f.Os.ChargerOrdonnance()
                Assert.Equal("Allergie", S_General.OrdoStruct_Renamed.Lignes(1).Information_Renamed)
            Finally
                f.Dispose()
                fermerTout(True)
                Environment.CurrentDirectory = ici
            End Try
        End Using
    End Sub

    ' The patient's data handed to the drug bank: for a stored structured prescription reopened, those of its
    ' date, so a pathology removed since then is still among them; for a renewal, the current treatments
    ' without the line it renews.
    <Fact>
    Public Sub Donnees_du_patient_pour_la_banque_de_medicaments()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.OK)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            Dim id As Integer = patientCourant()
            mydb.Execute("INSERT INTO S_Dictionnaire (BdM, classification, code, libelle, type) VALUES ('BCB', 'CIM10', 'I10', 'HYPERTENSION', 'PATHOLOGIE')")
            Dim idDico As Integer = CInt(lire("select max(id) as id from S_Dictionnaire", "id"))
            mydb.Execute("INSERT INTO S_DonneePatient (IdPatient, iddictionnaire, dateajout, datesuppression, Supprime) VALUES (" & id & ", " & idDico & ", #01/10/2026#, #03/01/2026#, True)")
            mydb.Execute("INSERT INTO S_Ordo (idpatient, dateordo, typeordo, supprime, Urgence, EstEnRapportAccident, EstEnRapportPrev, Consentement) VALUES (" & id & ", #02/01/2026#, '', 0, 0, 0, 0, 0)")
            Dim idOrdo As Integer = CInt(lire("select max(id) as id from S_Ordo", "id"))
            mydb.Execute("INSERT INTO S_LigneOrdo (IdPatient, IdOrdo, Numero, Libelle, TypeCode, Code, DateDebut, TLC, Supprime) VALUES (" & id & ", " & idOrdo & ", 1, 'KARDEGIC 75 mg', 'CIP', '3400935', #02/01/2026#, False, False)")
            S_General.LignesOrdoRenouv = {0, CInt(lire("select max(id) as id from S_LigneOrdo", "id"))}
            Try
                Assert.True(S_BCB.S_BCB_ChargerPatient(mydb, id, idOrdo))
                Assert.Equal("I10", S_BCB.BCB_Patient.Pathologies(0).Code)
                S_BCB.S_BCB_ChargerTraitementsEnCoursPatient(mydb, id, 0)
                Assert.Equal(0, UBound(S_BCB.BCB_Patient.TraitementsEC))
            Finally
                fermerTout(True)
                Environment.CurrentDirectory = ici
            End Try
        End Using
    End Sub

    ' A drug of the Vidal bank read from its record (load_structure_cip) and listed in the search screen's list
    ' (add_liste, from the drug's sheet fiche_cip): each of its columns filled, the name in red for a drug off the market.
    <Fact>
    Public Sub Specialite_de_la_banque_listee_avec_ses_colonnes()
        Dim f As TVS_Form2 = IxraNix.My.MyProject.Forms.TVS_Form2
        Try
            ' The record's fields, tab-separated, in the order of fiches_CIP.
            Dim champs(36) As String
            champs(0) = "3400935" : champs(1) = "KARDEGIC 75 mg" : champs(3) = "1" : champs(13) = "OUI"
            champs(18) = "2,50" : champs(32) = "SANOFI" : champs(35) = "1"
            TVS_Module1.load_structure_cip(Join(champs, vbTab))
            TVS_Module1.add_liste()
            Dim it As ListViewItem = f.ListView1.Items(0)
            Assert.Equal("3400935", it.SubItems(1).Text)
            Assert.Equal("KARDEGIC 75 mg", it.SubItems(2).Text)
            Assert.Equal(Color.FromArgb(192, 0, 0).ToArgb(), it.SubItems(2).ForeColor.ToArgb())
            Assert.Equal("Générique", it.SubItems(5).Text)
            Assert.Equal("2,50", it.SubItems(6).Text)
            Assert.Equal("SANOFI", it.SubItems(11).Text)
            Assert.Equal("1", it.SubItems(12).Text)
        Finally
            f.Dispose()
        End Try
    End Sub

End Class
