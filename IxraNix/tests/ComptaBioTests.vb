Imports System.IO
Imports System.Reflection
Imports Xunit
Imports IxraNix

''' <summary>
''' The accounting and biology jobs on the shipped data: a fee entered on the accounting screen
''' (Formcptabilisation), the statements (formetat), the accounting settings (formparamCompta), and
''' a lab result on the biology screen (Bio_Form).
''' </summary>
Public Class ComptaBioTests

    Private Shared Function F2() As Form2
        Return IxraNix.My.MyProject.Forms.Form2
    End Function
    Private Shared Function FC() As Formcptabilisation
        Return IxraNix.My.MyProject.Forms.Formcptabilisation
    End Function

    ' Answers Yes / OK to the message boxes the jobs ask while the test waits.
    Private Shared Function repondeur() As Repondeur
        ' The idle lock of the main window (Timer2) would ask the password again while the test waits.
        IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
        Return New Repondeur(DialogResult.Yes)
    End Function

    <Fact>
    Public Sub Acte_saisi_et_enregistre_relu_dans_la_base_comptable()
        ' The program runs in French (start.sh sets LANG=fr_FR): dates and amounts as a French system writes them.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            mydbc.Execute("INSERT INTO ACTES (nomacte, RANG) VALUES ('Consultation', 1)")
            Dim id As Integer = patientCourant("DURAND", "Anne")
            F2.nom.Text = "DURAND"
            F2.Prenom.Text = "Anne"
            FC.Show()
            Application.DoEvents()
            FC.TSMI_Nouveau.PerformClick()
            FC.EditBox.Text = "consultation"
            taper(FC.EditBox, ChrW(13))
            FC.ContextMenuStrip1.Show(FC.Grid1, New Drawing.Point(1, 1))
            Application.DoEvents()
            FC.TSMI_Modifier_prix.PerformClick()
            FC.EditBox.Text = "25,50"
            taper(FC.EditBox, ChrW(13))
            FC.Option3D2.Checked = True
            ' The patient pays less than is due: the balance shown after the save is what he still owes.
            FC.TextMPE.Text = "20,00"
            cliquer(FC.btenregistrer)
            Assert.Equal(25.5, CDbl(lire("select * from PAIEMENT where identpatient = '" & id & "'", "MontantDu", mydbc)))
            Assert.Equal(20.0, CDbl(lire("select * from PAIEMENT", "Montantpaye", mydbc)))
            Assert.Equal("C", lire("select * from PAIEMENT", "CODEPAIEMENT", mydbc))
            Assert.Equal("-5,5", FC.Label3.Text)
            Assert.Equal("Consultation", lire("select * from ACTESPAIEMENTS", "LIBACTE", mydbc))
            Assert.Equal(0, FC.Grid1.Items.Count)
            ' Another patient chosen from the list while the screen stays open: it shows him (neither the balance nor an act
            ' entered but not saved of the previous one), and his fee is recorded as his.
            FC.TSMI_Nouveau.PerformClick()
            FC.EditBox.Text = "consultation"
            taper(FC.EditBox, ChrW(13))
            Dim id2 As Integer = patientCourant("LEROY", "Marc")
            F2.recherche.Text = "LEROY"
            appeler(F2.recherche, "OnKeyUp", New KeyEventArgs(Keys.R))
            Dim limite As Date = Now.AddSeconds(10)
            While F2.Timer1.Enabled AndAlso Now < limite
                Application.DoEvents()
            End While
            F2.LVVM_Affiche_Fiche("0")
            gereform1("Formcptabilisation", 9)
            Assert.Equal("LEROY", FC.Text1.Text)
            Assert.Equal("", FC.Label3.Text)
            Assert.Equal(0, FC.Grid1.Items.Count)
            FC.TSMI_Nouveau.PerformClick()
            FC.EditBox.Text = "consultation"
            taper(FC.EditBox, ChrW(13))
            cliquer(FC.btenregistrer)
            Assert.Equal("LEROY Marc", lire("select * from PAIEMENT where identpatient = '" & id2 & "'", "PATIENT", mydbc))
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' A payment of the patient (his share in REPARTITIONREGLEMENTS) as the accounting screen records it, in the
    ' currency given (E euros, F francs).
    Private Shared Sub paiement(ByVal patient As String, ByVal visite As Date, ByVal du As Double, ByVal paye As Double, ByVal devise As String)
        Dim rep As Integer = CInt(Val(lire("select max(identifiantrepartition) as r from PAIEMENT", "r", mydbc) & "")) + 1
        mydbc.Execute("INSERT INTO REPARTITIONREGLEMENTS (Identifiantrepartition, NOMORGANISME) VALUES (" & rep & ", 'Patient')")
        Dim rs As DAO.Recordset = mydbc.OpenRecordset("PAIEMENT", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("PATIENT").Value = patient
        rs.Fields("PAYEUR").Value = patient
        rs.Fields("DateVISITE").Value = visite
        rs.Fields("CODEPAIEMENT").Value = "E"
        rs.Fields("devise").Value = devise
        rs.Fields("Montanttotal").Value = du
        rs.Fields("MontantDu").Value = du
        rs.Fields("Montantpaye").Value = paye
        rs.Fields("identifiantrepartition").Value = rep
        rs.Update()
        rs.Close()
    End Sub

    ' The statements as the accounting screen opens them (its "Etats..." button), for the current patient.
    Private Shared Function etats(ByVal nom As String, ByVal prenom As String) As formetat
        patientCourant(nom, prenom)
        F2.nom.Text = nom
        F2.Prenom.Text = prenom
        FC.Show()
        Application.DoEvents()
        cliquer(FC.Command3D2)
        Application.DoEvents()
        Return IxraNix.My.MyProject.Forms.formetat
    End Function

    ' The statement shown (grid2), one line per row, its cells joined by "|".
    Private Shared Function lignes(ByVal f As formetat) As String
        ' It goes to the print preview, closed here (where no printer is installed the program says so).
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each a As PrintPreviewDialog In Application.OpenForms.OfType(Of PrintPreviewDialog)().ToList()
                                       a.Close()
                                   Next
                               End Sub
            t.Start()
            cliquer(f.BTvisu)
        End Using
        Return String.Join(vbLf, f.grid2.Items.Cast(Of ListViewItem).Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))))
    End Function

    ' A fee recorded on the accounting screen, then the receipts statement of the day, opened from the
    ' screen's "Etats..." button: the fee's line and the totals (paid by cheque, total due).
    <Fact>
    Public Sub Etat_des_recettes_du_jour_avec_l_honoraire_enregistre()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            Dim f As formetat = etats("DUPONT", "Jean")
            FC.TSMI_Nouveau.PerformClick()
            FC.EditBox.Text = "Visite"
            taper(FC.EditBox, ChrW(13))
            FC.ContextMenuStrip1.Show(FC.Grid1, New Drawing.Point(1, 1))
            Application.DoEvents()
            FC.TSMI_Modifier_prix.PerformClick()
            FC.EditBox.Text = "30"
            taper(FC.EditBox, ChrW(13))
            FC.Option3D2.Checked = True
            cliquer(FC.btenregistrer)
            Dim l As String = lignes(f)
            Assert.Contains("|" & Format(Today, "dd/MM/yyyy") & "|DUPONT Jean|DUPONT Jean|30,00|30,00||30,00||", l)
            Assert.EndsWith("||||TOTAUX :|30,00||||30,00", l)
            ' Printed (Imprimer) on the PDF printer: its lines, wider as printed than the page at 120 characters, printed whole.
            Dim avant As Date = Now.AddSeconds(-1)
            cliquer(f.btprint)
            Dim texte As String = pdfImprime(avant, "TOTAUX")
            Assert.Matches("TOTAUX : +30,00 +30,00", texte)
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' The deletion of entries (the statements' "Suppression"): the entries of the period listed from the base
    ' (through the Jet OLE DB provider), the one chosen deleted with its share.
    <Fact>
    Public Sub Ecriture_supprimee_depuis_les_etats()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            Dim f As formetat = etats("MARTIN", "Luc")
            paiement("MARTIN Luc", Today, 25, 25, "E")
            cliquer(f.Command1)
            Dim limite As Date = Now.AddSeconds(10)
            While f.Timer5.Enabled AndAlso Now < limite
                Application.DoEvents()
            End While
            Assert.Equal(1, f.DBGrid1.RowCount)
            f.DBGrid1.Rows(0).Selected = True
            cliquer(f.Command3)
            Assert.Null(lire("select * from PAIEMENT", "IDENTPAIEMENT", mydbc))
            Assert.Null(lire("select * from REPARTITIONREGLEMENTS", "NOMORGANISME", mydbc))
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' The rules of the receipts statement: only the visits of the period; a payment in francs converted to the
    ' statement's euros (6,55957) and marked "*"; "Impayés" keeps the payments where less was paid than due.
    <Fact>
    Public Sub Etat_des_recettes_periode_conversion_et_impayes()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            Dim f As formetat = etats("DUPONT", "Jean")
            paiement("DUPONT Jean", New Date(2026, 1, 15), 30, 30, "E")
            paiement("LEROY Marc", New Date(2026, 1, 20), 65.6, 32.8, "F")
            paiement("MARTIN Paul", New Date(2026, 3, 2), 50, 50, "E")
            f.Text1.Text = "01/01/2026"
            f.Text2.Text = "31/01/2026"
            Dim l As String = lignes(f)
            Assert.Contains("|15/01/2026|DUPONT Jean|DUPONT Jean|30,00|30,00|30,00|||", l)
            Assert.Contains("|20/01/2026|LEROY Marc|LEROY Marc|*10,00|10,00|5,00|||", l)
            Assert.DoesNotContain("MARTIN Paul", l)
            Assert.EndsWith("||||TOTAUX :|40,00||||35,00", l)
            f.Checkimpayés.Checked = True
            l = lignes(f)
            Assert.DoesNotContain("DUPONT Jean", l)
            Assert.Contains("LEROY Marc", l)
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' The accounting settings as the accounting screen reads them back: a bank account created on the banks tab is
    ' offered for the payments, the euro amounts turned off leave only the other currency.
    <Fact>
    Public Sub Parametres_comptables_relus_par_l_ecran_de_comptabilisation()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Dim p As New formparamCompta
        Try
            p.Show()
            Application.DoEvents()
            cliquer(p.BTnouvbm)
            p.Text16.Text = "512100"
            p.Text18.Text = "Banque Populaire"
            cliquer(p.BTenregistrebm)
            Assert.Equal("Banque Populaire", lire("select * from BANQUEMEDECIN where CompteComptable = '512100'", "NomBanque", mydbc))
            p.Checkeuro.Checked = False
            cliquer(p.btOK)
            Assert.Equal("0", lireIni("comptabilisation", "caseuro"))
            patientCourant("DUPONT", "Jean")
            FC.Show()
            Application.DoEvents()
            Assert.Contains("512100", FC.Combobanque.Items.Cast(Of Object).Select(Function(o) CStr(o)))
            Assert.False(FC._Option_f_e_1.Visible)
            Assert.True(FC._Option_f_e_0.Visible)
        Finally
            t.Dispose()
            p.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' The biology screen of a new patient, with the LOINC base shipped (data/schema-loinc.sql) made in the run folder.
    Private Shared Function biologie(ByVal nom As String, ByVal prenom As String) As Bio_Form
        Dim loinc As String = Path.Combine(Environment.CurrentDirectory, "loincFR.mdb")
        creerBase(loinc, Path.Combine(dossierData(), "schema-loinc.sql"))
        patientCourant(nom, prenom)
        F2.nom.Text = nom
        F2.Prenom.Text = prenom
        Dim b As Bio_Form = IxraNix.My.MyProject.Forms.Bio_Form
        b.Show()
        Application.DoEvents()
        ' The start names it beside the program (here the test runner's folder): this run's copy instead.
        Teleservices.structures_publiques_generalesVB.NomCompletBaseLoinc = loinc
        Teleservices.structures_publiques_generalesVB.db_Loinc = Nothing
        Return b
    End Function

    ' Lines of an exam prescribed (name, unit, lower and upper bounds, an empty comment) and saved, then their results
    ' (lines: name, result, unit, lower and upper bounds) entered on the exam shown and saved.
    Private Shared Sub enregistrer(ByVal b As Bio_Form, ByVal libelle As String, ByVal ParamArray lignes()() As String)
        For Each l As String() In lignes
            Dim it As ListViewItem = b.FisiPresc.Items.Add(l(0))
            For k As Integer = 2 To 4
                it.SubItems.Add(l(k))
            Next
            it.SubItems.Add("")
        Next
        b.TxtLibEx.Text = libelle
        cliquer(b.BTenregistrer)
        resultats(b, lignes)
    End Sub

    ' The results (name, result) entered line after line in the line editor of the exam shown, then saved.
    Private Shared Sub resultats(ByVal b As Bio_Form, ByVal ParamArray lignes()() As String)
        Using p As New Pilote(Of Bio_Comment)(
            Sub(o)
                For k As Integer = 1 To b.FisiOldPresc.Items.Count
                    For Each l As String() In lignes.Where(Function(x) x(0) = o.TxtLib.Text)
                        o.TxtResult.Text = l(1)
                    Next
                    If k < b.FisiOldPresc.Items.Count Then o.CmdLignSui.PerformClick() Else o.CmdRetPresc.PerformClick()
                Next
            End Sub)
            b.FisiOldPresc.FocusedItem = b.FisiOldPresc.Items(0)
            appeler(b.FisiOldPresc, "OnDoubleClick")
        End Using
        cliquer(b.SSCmdSResult)
    End Sub

    <Fact>
    Public Sub Resultat_de_biologie_enregistre_et_relu_dans_l_historique()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            Dim b As Bio_Form = biologie("LEROY", "Marc")
            enregistrer(b, "Bilan glycémique", New String() {"Glycémie", "1,05", "g/l", "0,70", "1,10"})
            Assert.Equal("1,05", lire("select * from bioligneexamen", "valeur_lign_ex"))
            ' A new exam is of today unless changed, and its results are dated in the history.
            Assert.Equal(Today, CDate(lire("select * from bioexamen", "date_presc")))
            Assert.Equal("Bilan glycémique", b.CmbLibelEx.Text)
            ' The history of the line: the exams of the patient where it stands.
            b.FisiOldPresc.FocusedItem = b.FisiOldPresc.Items(0)
            b.PP1_Historique.PerformClick()
            Dim h As ListViewItem = IxraNix.My.MyProject.Forms.Bio_Histo.FisiHisto.Items(0)
            Assert.Equal({"Glycémie", "1,05", "g/l", "0,7", "1,1", Format(Today, "dd/MM/yyyy")}, h.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(6).Select(Function(c) c.Text).ToArray())
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' The result ranges: a result within its bounds (bounds included) is shown green, above them red, below them blue.
    <Fact>
    Public Sub Resultats_de_biologie_colores_selon_leurs_bornes()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            Dim b As Bio_Form = biologie("MARTIN", "Paul")
            enregistrer(b, "Ionogramme", New String() {"Sodium", "145", "mmol/l", "135", "145"}, New String() {"Potassium", "5,8", "mmol/l", "3,5", "5"},
                        New String() {"Calcium", "2,0", "mmol/l", "2,2", "2,6"})
            Dim couleurs = b.FisiOldPresc.Items.Cast(Of ListViewItem).ToDictionary(Function(it) it.Text, Function(it) it.BackColor.ToArgb())
            Assert.Equal(ColorTranslator.FromOle(&HC0FFC0).ToArgb(), couleurs("Sodium"))
            Assert.Equal(ColorTranslator.FromOle(&HC0C0FF).ToArgb(), couleurs("Potassium"))
            Assert.Equal(Color.LightBlue.ToArgb(), couleurs("Calcium"))
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' A family with two lines set up in the exam settings (Bio_options, its buttons inside its window, closed by its
    ' own button), its lines offered on choosing it with their units and bounds (under their headers, and in the line editor
    ' of a first prescription), the prescription saved, a result entered with its date and saved from the results, read back
    ' in the history (the line without result too) with its colour, its date shown again with the exam.
    <Fact>
    Public Sub Famille_et_lignes_configurees_resultat_enregistre_et_relu_dans_l_historique()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            mydb.Execute("INSERT INTO BioFamille (libelle_fam) VALUES ('Hématologie')")
            mydb.Execute("INSERT INTO biolabo (nom_labo) VALUES ('Labo Sud')")
            Dim b As Bio_Form = biologie("DURAND", "Luc")
            Using p As New Pilote(Of Bio_options)(
                Sub(o)
                    For Each bouton As Control In {o.CmdNouveau, o.CmdSupprimer, o.CmdEnregistrer, o.CmdQuit}
                        Assert.True(bouton.Width > 0 AndAlso o.ClientRectangle.Contains(o.RectangleToClient(bouton.RectangleToScreen(bouton.ClientRectangle))), bouton.Name)
                    Next
                    For Each l As String() In {New String() {"Hémoglobine", "g/dl", "13", "17"}, New String() {"Plaquettes", "G/l", "150", "400"}}
                        o.CmdNouveau.PerformClick()
                        o.TxtLibelle.Text = l(0)
                        o.TxtUnite.Text = l(1)
                        o.TxtMin.Text = l(2)
                        o.TxtMax.Text = l(3)
                        o.CmbFamille.SelectedIndex = 1
                        o.CmdEnregistrer.PerformClick()
                    Next
                    o.CmdQuit.PerformClick()
                End Sub)
                cliquer(b.SSCmdConfigEx)
            End Using
            Assert.False(IxraNix.My.MyProject.Forms.Bio_options.Visible)
            ' The family chosen as from its list: its two lines offered, copied into the prescription.
            vdowncombo = True
            vkeycombo = True
            b.CmbFamille.SelectedIndex = b.CmbFamille.Items.Cast(Of ValueDescriptionPair).ToList().FindIndex(Function(v) v.Description = "Hématologie")
            Assert.Equal({"Hémoglobine", "Plaquettes"}, b.FisiPresent.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
            ' Each line with its unit and bounds set up in Bio_options, under their headers (a prescription has no result).
            Assert.Equal({"Unité", "g/dl", "13", "17"}, {b.FisiPresent.Columns(1).Text, b.FisiPresent.Items(0).SubItems(1).Text, b.FisiPresent.Items(0).SubItems(2).Text, b.FisiPresent.Items(0).SubItems(3).Text})
            b.CmdDown.PerformClick()
            ' The line editor of this first prescription shows them in their boxes.
            Using p As New Pilote(Of Bio_Comment)(
                Sub(o)
                    Assert.Equal({"g/dl", "13", "17"}, {o.TxtUnit.Text, o.TxtMin.Text, o.TxtMax.Text})
                    o.CmdRetPresc.PerformClick()
                End Sub)
                appeler(b.FisiPresc, "OnDoubleClick")
                Assert.True(p.fait)
            End Using
            ' All the lines offered, asked twice: each once.
            cliquer(b.CmdAll)
            cliquer(b.CmdAll)
            Assert.Equal({"Hémoglobine", "Plaquettes"}, b.FisiPresent.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
            b.TxtLibEx.Text = "NFS"
            b.TxtComGen.Text = "A jeun"
            cliquer(b.BTenregistrer)
            Assert.Equal("g/dl", lire("select * from bioligneexamen where libelle_lign_ex = 'Hémoglobine'", "unite_lign_ex"))
            ' The history of a line without result: listed as it is.
            b.FisiOldPresc.FocusedItem = b.FisiOldPresc.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Plaquettes")
            b.PP1_Historique.PerformClick()
            ' A result entered on the exam, with its date, and saved: below its bounds in blue, its lines rewritten with that
            ' date (a line without result is not kept), read back in the history.
            b.DTPResult.Value = New Date(2026, 3, 1)
            b.CmbOldLabo.SelectedIndex = 0
            resultats(b, {"Hémoglobine", "12,1"})
            Assert.Equal(1, CInt(lire("select count(*) as n from bioligneexamen", "n")))
            Assert.Equal("12,1", lire("select * from bioligneexamen where libelle_lign_ex = 'Hémoglobine'", "valeur_lign_ex"))
            Assert.Equal("01/03/2026", lire("select * from bioligneexamen", "result_lign_ex"))
            Assert.Equal(Color.LightBlue.ToArgb(), b.FisiOldPresc.Items(0).BackColor.ToArgb())
            b.FisiOldPresc.FocusedItem = b.FisiOldPresc.Items(0)
            b.PP1_Historique.PerformClick()
            Assert.Equal("12,1", IxraNix.My.MyProject.Forms.Bio_Histo.FisiHisto.Items(0).SubItems(1).Text)
            ' A laboratory added in the laboratory settings: once they are closed, both lists offer it and the exam shown keeps
            ' its own (not counted as changed).
            Using p As New Pilote(Of Bio_Labo)(
                Sub(o)
                    o.CmdNouveau.PerformClick()
                    o.TxtNomLabo.Text = "Labo Nord"
                    o.CmdEnregLabo.PerformClick()
                    o.CmdFermer.PerformClick()
                End Sub)
                cliquer(b.CmdConfigLabo)
                Assert.True(p.fait)
            End Using
            Assert.Equal({"Labo Nord", "Labo Sud"}, b.CmbOldLabo.Items.Cast(Of ValueDescriptionPair).Select(Function(v) v.Description).ToArray())
            Assert.Equal({"Labo Nord", "Labo Sud"}, b.CmbLabo.Items.Cast(Of ValueDescriptionPair).Select(Function(v) v.Description).ToArray())
            Assert.Equal("Labo Sud", b.CmbOldLabo.Text)
            Assert.False(ModifOldPresc)
            ' The exam shown again (its changes dropped) gives its result date back to the picker, and Fermer asks nothing.
            b.DTPResult.Value = Today
            cliquer(b.SSCmdanul)
            Assert.Equal(New Date(2026, 3, 1), b.DTPResult.Value.Date)
            t.textes.Clear()
            ' Merely looked at on the screen opened again, the exam (with its comment) asks nothing on Fermer, a change of it
            ' asks; the next patient, who has none, is shown no result date nor laboratory of it. (Shown again, the screen is
            ' activated, which reloads it: here, out of the main window, the test activates it.)
            cliquer(b.BTfermer)
            Application.DoEvents()
            Assert.Empty(t.textes)
            b.Show()
            appeler(b, "OnActivated")
            cliquer(b.BTfermer)
            Application.DoEvents()
            Assert.Empty(t.textes)
            b.Show()
            appeler(b, "OnActivated")
            b.TxtComGenOld.Text = "Contrôle"
            ' Cancel to the question keeps the screen open with the change.
            t.reponse = DialogResult.Cancel
            cliquer(b.BTfermer)
            Application.DoEvents()
            Assert.True(b.Visible AndAlso b.TxtComGenOld.Text = "Contrôle")
            t.reponse = DialogResult.Yes
            cliquer(b.BTfermer)
            Application.DoEvents()
            Assert.Contains("Enregistrer avant de quitter ?", t.textes)
            patientCourant("MOREAU", "Eve")
            b.Show()
            appeler(b, "OnActivated")
            Assert.Equal(Today, b.DTPResult.Value.Date)
            Assert.Equal(-1, b.CmbOldLabo.SelectedIndex)
            ' Its exam of today, then one of an earlier date, shown once saved (its result typed into it); the other exam
            ' merely looked at through the arrows asks nothing on Fermer.
            enregistrer(b, "Bilan du jour", New String() {"Glycémie", "1,05", "g/l", "0,70", "1,10"})
            b.DTPBio.Value = New Date(2026, 1, 5)
            b.TxtComGen.Text = "A jeun"
            enregistrer(b, "Bilan ancien", New String() {"Glycémie", "0,95", "g/l", "0,70", "1,10"})
            Assert.Equal({"Bilan ancien", "0,95"}, {b.CmbLibelEx.Text, b.FisiOldPresc.Items(0).SubItems(1).Text})
            t.textes.Clear()
            cliquer(b.SSRUp)
            Assert.Equal("Bilan du jour", b.CmbLibelEx.Text)
            cliquer(b.BTfermer)
            Application.DoEvents()
            Assert.Empty(t.textes)
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' An accounting base of an older version, without ACTES.RANG: the opening adds the column and goes on to the
    ' biology base.
    <Fact>
    Public Sub Base_comptable_sans_rang_ouverte_jusqu_a_la_biologie()
        Dim run As String = ouvrirSession()
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(run, "ixranixc.mdb"))
            cn.Open()
            Using cmd = cn.CreateCommand()
                ' (its acts list filled: the opening's numbering walks 100 acts)
                cmd.CommandText = "ALTER TABLE ACTES DROP COLUMN RANG; WITH RECURSIVE n(x) AS (SELECT 1 UNION ALL SELECT x + 1 FROM n WHERE x < 100) INSERT INTO ACTES (nomacte) SELECT 'Acte ' || x FROM n"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        g_mdb_open = False
        Using t As Repondeur = repondeur()
            ouvrir_les_bases_de_données()
            Assert.Empty(t.textes)
        End Using
        Assert.True(g_mdb_open)
    End Sub

    ' A line set up by an earlier version, with no family nor exam type recorded (null), shown in the exam settings.
    <Fact>
    Public Sub Ligne_sans_famille_affichee_dans_les_parametres_d_examens()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            mydb.Execute("INSERT INTO BioLigneExamenType (libelle_lign_ex_type, unite_lign_ex_type) VALUES ('Ferritine', 'µg/l')")
            Dim b As Bio_Form = biologie("PETIT", "Anne")
            ' A settings screen of its own (one closed by an earlier test stays loaded).
            IxraNix.My.MyProject.Forms.Bio_options.Dispose()
            Using p As New Pilote(Of Bio_options)(
                Sub(o)
                    ' Shown in full: the line in its fields, the screen left in browse mode (Annuler off).
                    Assert.Equal({"Ferritine", "µg/l"}, {o.TxtLibelle.Text, o.TxtUnite.Text})
                    Assert.False(o.CmdAnnuler.Enabled)
                    o.CmdQuit.PerformClick()
                End Sub)
                cliquer(b.SSCmdConfigEx)
                Assert.True(p.fait)
            End Using
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' An AG2035 exchange file not yet imported, grown past 32767 bytes over several days of fees: the
    ' next fee sent to it does not take it for a faulty file to delete, and it keeps what it holds.
    <Fact>
    Public Sub Fichier_d_echange_AG2035_de_plus_de_32767_octets_garde()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Dim ancien As String = g_export
        Try
            mydbc.Execute("INSERT INTO ACTES (nomacte, RANG) VALUES ('Consultation', 1)")
            patientCourant("DURAND", "Anne")
            F2.nom.Text = "DURAND"
            F2.Prenom.Text = "Anne"
            FC.Show()
            Application.DoEvents()
            FC.TSMI_Nouveau.PerformClick()
            FC.EditBox.Text = "consultation"
            taper(FC.EditBox, ChrW(13))
            Dim lignes As New Text.StringBuilder
            While lignes.Length <= 40000
                lignes.Append("""01/12/26"",""90"",""0"",25.00,0,""MARTIN Paul"","""",""A"",""REG"",0.00,"""","""",1.0,"""","""",""T"","""","""",""1""" & vbCrLf)
            End While
            g_export = Path.GetFullPath("ag2035.txt")
            File.WriteAllText(g_export, lignes.ToString())
            ' A question to delete the file would be answered No: the file stays for the checks.
            t.reponse = DialogResult.No
            SaveDel.savag2035()
            Assert.DoesNotContain(t.textes, Function(m) m.Contains("semble erroné"))
            Assert.True(File.Exists(g_export))
            Assert.StartsWith(lignes.ToString(), File.ReadAllText(g_export))
        Finally
            g_export = ancien
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' The receipts statement of a day where fifty cents were paid in cash: the totals show the amount, not a blank.
    <Fact>
    Public Sub Etat_des_recettes_total_de_moins_d_un_euro()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            Dim f As formetat = etats("DUPONT", "Jean")
            paiement("DUPONT Jean", New Date(2026, 1, 15), 0.5, 0.5, "E")
            f.Text1.Text = "01/01/2026"
            f.Text2.Text = "31/01/2026"
            Dim l As String = lignes(f)
            Assert.Contains("|15/01/2026|DUPONT Jean|DUPONT Jean|0,50|0,50|0,50|||", l)
            Assert.EndsWith("||||TOTAUX :|0,50||||0,50", l)
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' The cheque remittance statement with a subtotal per bank: the cheques of one bank are listed together under
    ' one subtotal, whichever payers wrote them.
    <Fact>
    Public Sub Remise_de_cheques_sous_totaux_par_banque()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            Dim f As formetat = etats("DUPONT", "Jean")
            For Each c As String() In {({"ARNAUD", "BNP", "10"}), ({"BERNARD", "LCL", "20"}), ({"CARON", "BNP", "30"})}
                mydbc.Execute("INSERT INTO PAIEMENT (PATIENT, PAYEUR, BANQUEPAYEUR, CODEPAIEMENT, crystal, Montantpaye) VALUES ('" & c(0) & "', '" & c(0) & "', '" & c(1) & "', 'C', 'X', " & c(2) & ")")
            Next
            f.Check1.Checked = True
            f.SSTab1.SelectedIndex = 2
            Dim l As String = lignes(f)
            Assert.Equal(2, Text.RegularExpressions.Regex.Matches(l, "\|\s+Total :\|").Count)
            Assert.Matches("Nombres de chèques: 2\|\s+Total :\|40,00", l)
            Assert.Matches("Nombres de chèques: 1\|\s+Total :\|20,00", l)
            Assert.Matches("Nombres de chèques: 3\|\s+Montant total :\|60,00", l)
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' An exam whose second line holds two units, the first without value (as a laboratory report files them), and whose
    ' first line has its scale right after its name: its result saved, both lines read back whole with their values.
    <Fact>
    Public Sub Resultat_sur_ligne_a_deux_unites_dont_la_premiere_vide_enregistre_et_relu()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            Dim b As Bio_Form = biologie("BERNARD", "Jean")
            For Each l As String In {"Glucose[Masse/Volume]", "Urée"}
                Dim it As ListViewItem = b.FisiPresc.Items.Add(l)
                it.SubItems.AddRange({"g/l", "", "", ""})
            Next
            b.TxtLibEx.Text = "Bilan"
            cliquer(b.BTenregistrer)
            ' The unit of the urea that holds its value, linked to its line.
            mydb.Execute("insert into bioligneexamen (id_exam, libelle_lign_ex, valeur_lign_ex, unite_lign_ex, id_lign_ex_liee) select id_exam, 'Urée', '5,8', 'mmol/l', 1 from bioligneexamen where libelle_lign_ex = 'Urée'")
            cliquer(b.SSCmdanul)
            resultats(b, {"Glucose[Masse/Volume]", "1,05"})
            Assert.Equal({"Glucose", "Urée"}, b.FisiOldPresc.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
            Assert.Equal("5,8", lire("select * from bioligneexamen where libelle_lign_ex = 'Urée'", "valeur_lign_ex"))
            Assert.Equal("1,05", lire("select * from bioligneexamen where libelle_lign_ex = 'Glucose'", "valeur_lign_ex"))
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' The lines' menu opened on the empty list of a new patient, then again once an exam has lines: Ajouter, Supprimer
    ' and Historique are offered again.
    <Fact>
    Public Sub Menu_des_lignes_rendu_apres_une_liste_vide()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Dim t As Repondeur = repondeur()
        Try
            Dim b As Bio_Form = biologie("ROUX", "Paul")
            appeler(b.ContextMenuStrip1, "OnOpening", New ComponentModel.CancelEventArgs())
            Assert.False(b.PP1_Ajouter.Enabled)
            enregistrer(b, "Bilan glycémique", New String() {"Glycémie", "1,05", "g/l", "0,70", "1,10"})
            b.FisiOldPresc.FocusedItem = b.FisiOldPresc.Items(0)
            appeler(b.ContextMenuStrip1, "OnOpening", New ComponentModel.CancelEventArgs())
            Assert.Equal({True, True, True}, {b.PP1_Ajouter.Enabled, b.PP1_Supprimer.Enabled, b.PP1_Historique.Enabled})
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' A null field of the base, as the laboratory and exam settings pass their fields, gives an empty text.
    <Fact>
    Public Sub Champ_nul_donne_un_texte_vide()
        Dim champ As Object = DBNull.Value
        Assert.Equal("", Bio_module.NulleDonneVide(champ))
    End Sub

End Class
