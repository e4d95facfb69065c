Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The jobs of a patient's record beside the patient screen, on the shipped data: the consultation
''' (Form3), the letters (Form7cou) and the received documents (Form6cor); the rules they rest on.
''' </summary>
Public Class ConsultationCourrierTests

    Private Shared ReadOnly Property Fm As IxraNix.My.MyProject.MyForms
        Get
            Return IxraNix.My.MyProject.Forms
        End Get
    End Property

    ' One session for the class (the main window starts once a process), the document folders the
    ' start makes, and a new patient made the current one, his identity in Form2 as the screens read it.
    Private Shared ouverte As Boolean
    Private Shared Function session() As Integer
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        If Not ouverte Then
            ouvrirSession()
            ' The program's order: the main window starts (its Load opens the patient screen), then a screen.
            montrerPrincipal()
            For Each d As String In {"courrier", "cro", "certif", "modele", "corres"}
                Directory.CreateDirectory(d)
            Next
            ouverte = True
        End If
        Dim id As Integer = patientCourant()
        Fm.Form2.nom.Text = "MARTIN"
        Fm.Form2.Prenom.Text = "Paul"
        Fm.Form2.masculin.Checked = True
        Return id
    End Function

    ' A consultation of the patient on that day, with that text.
    Private Shared Sub ajouterConsultation(ByVal id As Integer, ByVal jour As Date, ByVal texte As String)
        Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from consultation", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("identifiant").Value = id
        rs.Fields("Date").Value = jour
        rs.Fields("Texte").Value = texte
        rs.Update()
        rs.Close()
    End Sub

    <Fact>
    Public Sub Consultation_enregistree_relue_par_date_et_supprimee()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim id As Integer = session()
                Dim f As Form3 = Fm.Form3
                f.Show()
                Application.DoEvents()
                f.motif.Text = "Toux"
                f.consultation.Text = "Examen normal"
                f._textinf1_0.Text = "80"
                f._textinf1_1.Text = "1,8"
                Assert.Equal("24,7", f.Label_IMC.Text)
                f.Tag = "1"
                f.BTenregistrer.PerformClick()
                Assert.Equal("Toux", lire("select * from consultation where identifiant = " & id, "motif"))
                ' The screen is emptied for the next one without asking to abandon what was just saved.
                Assert.DoesNotContain("Abandonner la consultation en cours ?", r.textes)

                ' Found again by its date, then deleted once confirmed.
                Assert.Equal(1, f.Combodate.Items.Count)
                f.Combodate.SelectedIndex = 0
                Assert.Contains("Examen normal", f.Text3.Text)
                f.Commandsup.PerformClick()
                Assert.Null(lire("select * from consultation where identifiant = " & id, "motif"))
                Assert.False(r.titres.Any(Function(t) t.Contains("a été générée par")), String.Join(" | ", r.titres))
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' The consultation chosen by date deleted by the program's Supprimer: that one leaves the record, the other
    ' stays, also when Supprimer is asked again on the one the list still shows.
    <Fact>
    Public Sub Consultation_choisie_par_date_supprimee_par_le_menu()
        Using r As New Repondeur(DialogResult.OK)
            Try
                Dim id As Integer = session()
                ajouterConsultation(id, Today.AddYears(-2), "Angine")
                ajouterConsultation(id, Today.AddDays(-3), "Otite")
                gereform1("Form3", 2)
                Dim f As Form3 = Fm.Form3
                Assert.Same(f, Fm.MDIForm1.ActiveMdiChild)
                f.Combodate.SelectedIndex = 0
                Assert.Contains("Otite", f.Text3.Text)
                SaveDel.supprimer()
                Assert.Null(lire("select * from consultation where identifiant = " & id & " and Texte = 'Otite'", "Texte"))
                Assert.NotNull(lire("select * from consultation where identifiant = " & id & " and Texte = 'Angine'", "Texte"))
                SaveDel.supprimer()
                Assert.NotNull(lire("select * from consultation where identifiant = " & id & " and Texte = 'Angine'", "Texte"))
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' A consultation whose text was typed and erased is refused as blank while it has no motif; with a motif it is
    ' saved (its RTF holds no text, on which Mono's box fails where Windows shows nothing) and shown again when the
    ' screen, closed by Fermer, is reopened; reopened for another patient, it shows his.
    <Fact>
    Public Sub Consultation_vierge_enregistree_et_rouverte()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim id As Integer = session()
                gereform1("Form3", 2)
                Dim f As Form3 = Fm.Form3
                f.consultation.SelectedText = "a"
                f.consultation.SelectAll()
                f.consultation.SelectedText = ""
                f.BTenregistrer.PerformClick()
                Assert.Contains("Consultation vierge, enregistrement consultation impossible !", r.textes)
                Assert.Null(lire("select * from consultation where identifiant = " & id, "Rtf"))
                f.motif.Text = "Toux"
                f.BTenregistrer.PerformClick()
                Assert.NotNull(lire("select * from consultation where identifiant = " & id, "Rtf"))
                f.BTfermer.PerformClick()
                Application.DoEvents()
                Assert.False(f.Visible)
                gereform1("Form3", 2)
                Assert.Equal(" MARTIN", f.Label2.Text)
                Assert.Equal("1/1", f.SSLabel_nbrC.Text)
                Assert.Equal("Dernière consultation il y a 0 jour", f.text2.Text)

                ' Closed again, then another patient's: his history, none of the first one's count of this year.
                f.BTfermer.PerformClick()
                Application.DoEvents()
                patientCourant("DURAND", "Luc")
                Fm.Form2.nom.Text = "DURAND"
                Fm.Form2.antecedent.Text = "Diabete"
                gereform1("Form3", 2)
                Assert.Equal(" DURAND", f.Label2.Text)
                Assert.Equal("Diabete", f.textante(0).Text)
                Assert.Equal("", f.Labelnbs.Text)

                ' Windows maximized ([option] maxform=yes): the screen opened anew, its Fermer only sends it back; brought
                ' to the front for a third patient, it is his. The patient screen loaded as in that mode.
                g_form_max = True
                Fm.Form2.chargee = True
                f.Dispose()
                f = Fm.Form3
                gereform1("Form3", 2)
                Assert.Equal(" DURAND", f.Label2.Text)
                f.BTfermer.PerformClick()
                Application.DoEvents()
                ' The patient screen back in front: its buttons of the main toolbar come back, as in the other mode.
                Assert.True(Fm.MDIForm1.ToolStrip1.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Nouveau").Enabled)
                patientCourant("PETIT", "Jean")
                Fm.Form2.nom.Text = "PETIT"
                gereform1("Form3", 2)
                Assert.Equal(" PETIT", f.Label2.Text)
            Finally
                g_form_max = False
                Fm.Form2.chargee = False
                Fm.Form2.antecedent.Text = ""
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' The screen opens on the newest consultation, with the time since it in days; the older one in years.
    <Fact>
    Public Sub Consultation_ouverte_sur_la_derniere()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim id As Integer = session()
                ajouterConsultation(id, Today.AddYears(-2), "Angine")
                ajouterConsultation(id, Today.AddDays(-3), "Otite")
                Dim f As Form3 = Fm.Form3
                f.Show()
                Application.DoEvents()
                Assert.Equal("1/2", f.SSLabel_nbrC.Text)
                Assert.Contains("Otite", f.Text3.Text)
                Assert.Equal("Dernière consultation il y a 3 jours", f.text2.Text)
                f.Combodate.SelectedIndex = 1
                Assert.Equal("Dernière consultation il y a 2 ans", f.text2.Text)
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' Shown to its practitioner with the visits of none ([consultation] queconsultant, sansconsultant), all in one
    ' text (ttesconsult): a visit saved without a practitioner is listed and shown.
    <Fact>
    Public Sub Consultation_sans_praticien_listee_et_montree()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim id As Integer = session()
                ajouterConsultation(id, Today, "Angine")
                WritePrivateProfileString("consultation", "queconsultant", "1", Filenameini)
                WritePrivateProfileString("consultation", "sansconsultant", "1", Filenameini)
                g_ttes_consult = True
                Dim f As Form3 = Fm.Form3
                f.Show()
                Application.DoEvents()
                Assert.Equal(1, f.Combodate.Items.Count)
                Assert.Contains("Angine", f.Text3.Text)
            Finally
                g_ttes_consult = False
                WritePrivateProfileString("consultation", "queconsultant", "0", Filenameini)
                WritePrivateProfileString("consultation", "sansconsultant", "0", Filenameini)
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' All visits in one text under the separator of the settings ([consultation] formatsep): its date field, written
    ' jj/mm/aaaa or not, gets each visit's date; a separator without it keeps its own text.
    <Fact>
    Public Sub Consultations_sous_le_separateur_des_reglages()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim id As Integer = session()
                ajouterConsultation(id, Today.AddDays(-3), "Otite")
                WritePrivateProfileString("consultation", "Checkformatsep", "1", Filenameini)
                WritePrivateProfileString("consultation", "formatsep", "{\rtf1\ansi Vu le jj/mm/aaaa FORMATSEP\par}", Filenameini)
                g_ttes_consult = True
                Dim f As Form3 = Fm.Form3
                f.Show()
                Application.DoEvents()
                Dim jour As String = Today.AddDays(-3).ToString("dd/MM/yyyy")
                Assert.Contains("Vu le " & jour & " " & Fm.FlashScreen.ChargerRessource(288) & jour, f.Text3.Text)
                WritePrivateProfileString("consultation", "formatsep", "{\rtf1\ansi Vu FORMATSEP\par}", Filenameini)
                f.loadallconsult()
                Assert.Contains("Vu " & Fm.FlashScreen.ChargerRessource(288) & jour, f.Text3.Text)
            Finally
                g_ttes_consult = False
                WritePrivateProfileString("consultation", "Checkformatsep", "0", Filenameini)
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' A certificate from a model dropped on the models list: filed in the record, filled in as a letter.
    <Fact>
    Public Sub Certificat_fait_d_un_modele_avec_le_nom_du_patient()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim id As Integer = session()
                Dim modele As String = Path.Combine(Environment.CurrentDirectory, "aptitude.rtf")
                File.WriteAllText(modele, "{\rtf1\ansi Je certifie avoir examine %nom %prenom.\par}" & vbCrLf)
                Dim f As Form5cer = Fm.Form5cer
                f.Show()
                Application.DoEvents()
                appeler(f.ListView1, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {modele}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                f.BTrediger.PerformClick()
                Dim fichier As String = CStr(lire("select * from courrier where identifiant = " & id, "NomFichier"))
                Assert.Contains("examine MARTIN Paul.", File.ReadAllText(fichier))
                ' Its Fermer, the patient screen minimized behind it as the screen switch leaves it: the patient screen comes back.
                Fm.Form2.WindowState = FormWindowState.Minimized
                f.BTfermer.PerformClick()
                Application.DoEvents()
                Assert.False(Fm.MDIForm1.IsDisposed)
                Assert.True(f.IsDisposed)
                Assert.Equal(FormWindowState.Normal, Fm.Form2.WindowState)
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' The letters screen, closed by Fermer, opens again from the program's screen switch, on the next
    ' patient's letters; a model added since is listed at the first click of Modèles.
    <Fact>
    Public Sub Courrier_rouvert_apres_fermeture()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                session()
                gereform1("Form7cou", 1)
                Dim f As Form7cou = Fm.Form7cou
                Assert.True(f.Visible)
                ' A search typed on this patient's letters, Fermer, then another patient with a letter: his letter is listed.
                f.Text1.Text = "arret"
                f.BTfermer.PerformClick()
                Application.DoEvents()
                Assert.False(f.Visible)
                Dim autre As Integer = patientCourant("DURAND", "Luc")
                Fm.Form2.nom.Text = "DURAND"
                Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from courrier", DAO.RecordsetTypeEnum.dbOpenDynaset)
                rs.AddNew()
                rs.Fields("identifiant").Value = autre
                rs.Fields("nom").Value = "Bilan"
                rs.Fields("Date").Value = Today
                rs.Update()
                rs.Close()
                gereform1("Form7cou", 1)
                Assert.True(f.Visible)
                Assert.Equal(" DURAND", f.nom.Text)
                Assert.Equal("Bilan", f.Combocourrier.Items.Cast(Of ListViewItem)().Single().Text)

                If f.Grid2.Visible Then f.Button1.PerformClick()
                File.WriteAllText(Path.Combine(varpathmod, "arret.rtf"), "{\rtf1\ansi Arret.\par}")
                f.Button1.PerformClick()
                Assert.True(f.Grid2.Visible)
                Assert.NotNull(f.Grid2.FindItemWithText("arret"))
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' A letter from a model of [path] modele, chosen by a double click: filed in the record with the
    ' patient's fields merged in, listed, printed, then deleted.
    <Fact>
    Public Sub Courrier_fait_d_un_modele_avec_les_champs_du_patient()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim id As Integer = session()
                File.WriteAllText(Path.Combine(varpathmod, "modcourt.rtf"), "{\rtf1\ansi Cher confrere, je vois %nom %prenom.\par}" & vbCrLf)
                Dim f As Form7cou = Fm.Form7cou
                f.Show()
                Application.DoEvents()
                ' The patient himself as addressee: his name in the address fields.
                f._BTdestinataire_5.PerformClick()
                Assert.Equal("MARTIN", f.Text4.Text)
                ' New letter as the GUI makes it: the choice box (FormMSG) answered by a click on option 2 (the
                ' model chosen in Grid2) and OK; closed after 3 s if it takes no click.
                Dim essais As Integer
                Dim choix As New Timer With {.Interval = 100, .Enabled = True}
                AddHandler choix.Tick, Sub()
                                           For Each b As FormMSG In Application.OpenForms.OfType(Of FormMSG)().Where(Function(m) m.Visible).ToList()
                                               b.Option2.PerformClick()
                                               b.Command2.PerformClick()
                                               essais += 1 : If essais > 30 Then b.Close()
                                           Next
                                       End Sub
                f.Grid2.Items(0).Focused = True
                f.SSCommand5.PerformClick()
                choix.Dispose()
                Dim fichier As String = CStr(lire("select * from courrier where identifiant = " & id, "NomFichier"))
                Assert.Contains("je vois MARTIN Paul.", File.ReadAllText(fichier))
                Assert.Equal(1, f.Combocourrier.Items.Count)
                f.Combocourrier.Items(0).Selected = True
                ' Its Imprimer prints it (the shell's "print" of a rich text file) on the PDF printer: printRTFSimple's
                ' pages are pictures of the letter, of the size that the Spire stand-in renders (794 x 1123).
                Dim avant As Date = Now.AddSeconds(-1)
                cliquer(f.SSCommand9)
                Assert.NotEqual("", pdfImprime(avant, "794  1123", "pdfimages -list {0}"))
                f.BTsupprimer.PerformClick()
                Assert.Null(lire("select * from courrier where identifiant = " & id, "nom"))
                Assert.False(r.titres.Any(Function(t) t.Contains("a été générée par")), String.Join(" | ", r.titres))
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' A file dropped on the documents list is filed in the record and listed; dragged onto a folder it
    ' is classified there; then deleted.
    <Fact>
    Public Sub Document_importe_classe_et_supprime()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim id As Integer = session()
                mydb.Execute("INSERT INTO correstype (nom, abreviation) VALUES ('Radiologie', 'RX')")
                Dim source As String = Path.Combine(Environment.CurrentDirectory, "radio thorax.pdf")
                File.WriteAllText(source, "%PDF-1.4")
                Dim f As Form6cor = Fm.Form6cor
                ' Mail on without MSSanté: the documents' menu offers sending by mail.
                Dim mail As Boolean = g_MAIL, msSante As Integer = g_MsSante
                g_MAIL = True : g_MsSante = 0
                f.Show()
                Application.DoEvents()
                g_MAIL = mail : g_MsSante = msSante
                Assert.Contains("Envoyer par Mail", f.ContextMenuStrip2.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                appeler(f.ListView1, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {source}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Assert.Equal("radio thorax", f.ListView1.Items(0).Text)
                Assert.True(File.Exists(f.ListView1.Items(0).SubItems(1).Text))

                Dim dossier As ListViewItem = f.ListView2.FindItemWithText("Radiologie")
                Dim p As Point = f.ListView2.PointToScreen(New Point(dossier.Bounds.X + 2, dossier.Bounds.Y + 2))
                appeler(f.ListView2, "OnDragDrop", New DragEventArgs(New DataObject(f.ListView1.Items(0)), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
                Assert.Equal(CInt(dossier.SubItems(2).Text), CInt(lire("select * from correspondance where identifiant = " & id, "Type")))

                f.ListView2.Items(0).Selected = True
                f.ListView1.Items(0).Selected = True
                f.BTsupprimer.PerformClick()
                Assert.Null(lire("select * from correspondance where identifiant = " & id, "nom"))
                Assert.False(r.titres.Any(Function(t) t.Contains("a été générée par")), String.Join(" | ", r.titres))
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' A consultation type added from the consultation screen, the table's last row not holding its
    ' highest number, takes the number after the highest, not one that is already used.
    <Fact>
    Public Sub Consultation_type_ajoutee_prend_un_numero_libre()
        Using New Repondeur(DialogResult.Yes)
            Try
                session()
                mydb.Execute("insert into " & vtb_comboconsultype & " (Ident, titre, Texte) values (2, 'Suivi', 'b')")
                mydb.Execute("insert into " & vtb_comboconsultype & " (Ident, titre, Texte) values (1, 'Bilan', 'a')")
                Fm.Form3.Show()
                Using New Pilote(Of Formexam)(Sub(x)
                                                  cliquer(x.BTnouvelexam)
                                                  x.Text1.Text = "Controle"
                                                  x.text2.Text = "c"
                                                  cliquer(x.BTenregistrexam)
                                                  x.Close()
                                              End Sub)
                    cliquer(Fm.Form3.BTconsultype)
                End Using
                Assert.Equal(3, CInt(lire("select * from " & vtb_comboconsultype & " where titre = 'Controle'", "Ident")))
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' The body mass index the consultation shows: weight over height squared, one decimal, nothing when
    ' a value is missing; and the class written beside it.
    <Fact>
    Public Sub Indice_de_masse_corporelle_et_sa_classe()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Assert.Equal("22,9", IMC("70", "1,75"))
        Assert.Equal("", IMC("", "1,75"))
        Assert.Equal("", IMC("70", "0"))
        Using l As New Label
            commentIMC("22,9", l)
            Assert.Equal("Corpulence normale", l.Text)
            commentIMC("31", l)
            Assert.Equal("Obésité modérée", l.Text)
            commentIMC("", l)
            Assert.Equal("", l.Text)
        End Using
    End Sub

    ' The kidney function (DFG) the consultation shows, from a creatinine typed with a dot or with its unit.
    <Fact>
    Public Sub Fonction_renale_d_une_creatinine_avec_point_ou_unite()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Dim naissance As String = Format(Today.AddYears(-50).AddDays(-10), "dd/MM/yyyy")
        Assert.Equal("100", DFG("79,6", "70", True, naissance))
        Assert.Equal("100", DFG("79.6", "70", True, naissance))
        Assert.Equal("100", DFG("79,6 µmol/l", "70", True, naissance))
    End Sub

    ' The patient's letters deleted by the program's Supprimer on the letters screen, the file of
    ' the first one already gone from the disk: every letter leaves the record and the file still
    ' there is removed.
    <Fact>
    Public Sub Courriers_supprimes_meme_quand_un_fichier_manque()
        Using r As New Repondeur(DialogResult.Yes)
            Try
                Dim id As Integer = session()
                Dim present As String = Path.GetFullPath(Path.Combine("courrier", "present" & id & ".rtf"))
                File.WriteAllText(present, "{\rtf1\ansi Lettre.\par}")
                For Each fichier As String In {Path.GetFullPath(Path.Combine("courrier", "parti" & id & ".rtf")), present}
                    Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from courrier", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    rs.AddNew()
                    rs.Fields("identifiant").Value = id
                    rs.Fields("nom").Value = Path.GetFileNameWithoutExtension(fichier)
                    rs.Fields("Date").Value = Today
                    rs.Fields("NomFichier").Value = fichier
                    rs.Update()
                    rs.Close()
                Next
                gereform1("Form7cou", 1)
                Assert.Same(Fm.Form7cou, Fm.MDIForm1.ActiveMdiChild)
                SaveDel.supprimer()
                Assert.Null(lire("select * from courrier where identifiant = " & id, "nom"))
                Assert.False(File.Exists(present))
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' A link of a text to a file that is not there, clicked: the program says that the file was not found.
    <Fact>
    Public Sub Lien_vers_un_fichier_absent_signale()
        Using r As New Repondeur
            Using rtb As New RichTextBox With {.Text = "Voir <lien:/tmp/ixranix-absent/bilan.exe> ici"}
                rtb.CreateControl()
                Dim p As Drawing.Point = rtb.GetPositionFromCharIndex(12)
                loadRTFLink(p.X, p.Y, rtb)
            End Using
            Assert.Contains(r.textes, Function(m) m.Contains("Fichier exécutable non trouvé"))
        End Using
    End Sub

    ' A link that ends the text names its file without the closing bracket.
    <Fact>
    Public Sub Lien_en_fin_de_texte_lu_sans_son_crochet()
        Using rtb As New RichTextBox With {.Text = "Voir <lien:/tmp/bilan.pdf>"}
            rtb.CreateControl()
            Dim p As Drawing.Point = rtb.GetPositionFromCharIndex(12)
            Assert.Equal("/tmp/bilan.pdf", IsLink(p.X, p.Y, rtb).URL)
        End Using
    End Sub

End Class
