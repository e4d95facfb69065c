Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The settings screens on the shipped data: each screen's save writes what it shows (ini keys,
''' tables) and the screen reads it again; the users and their rights; the configurable objects.
''' </summary>
Public Class ParametresTests

    Private Shared ReadOnly Property Fm As IxraNix.My.MyProject.MyForms
        Get
            Return IxraNix.My.MyProject.Forms
        End Get
    End Property

    ' Opens a settings screen, lets the change be made, then closes it answering Yes to "save?".
    Private Shared Function fermerEnEnregistrant(ByVal f As Form) As List(Of String)
        Using r As New Repondeur(DialogResult.Yes)
            f.Close()
            Return r.titres
        End Using
    End Function

    <Fact>
    Public Sub Hub_ouvre_chaque_ecran_de_parametres()
        ouvrirSession()
        Dim vus As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso f.Visible AndAlso Not f.GetType().Name.Contains("MessageBox") Then
                                       vus.Add(f.Name)
                                       f.DialogResult = DialogResult.Cancel
                                   ElseIf f.GetType().Name.Contains("MessageBox") Then
                                       f.DialogResult = DialogResult.No
                                   End If
                               Next
                           End Sub
        Try
            Fm.Formparam.Show()
            t.Start()
            For Each b As Button In {Fm.Formparam.btprop, Fm.Formparam.btetete, Fm.Formparam.btordo, Fm.Formparam.btusers}
                b.PerformClick()
            Next
            Assert.Equal({"Formparamprop", "FormparamEtete", "formparamordo", "FormParamUsers"}, vus.ToArray())
        Finally
            t.Dispose()
            fermerTout()
        End Try
    End Sub

    ' Annuler on a link settings screen (which disposes the screen inside its dialog) gives the hub back.
    <Fact>
    Public Sub Annuler_d_un_lien_rend_le_hub()
        ouvrirSession()
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               If is_form_load("Formparamfliens", False) AndAlso Fm.Formparamfliens.Visible Then
                                   Fm.Formparamfliens.text_exesave.Text = "/usr/bin/autre"
                                   Fm.Formparamfliens.cmdCancel.PerformClick()
                               End If
                           End Sub
        Try
            Fm.Formparam.Show()
            t.Start()
            Fm.Formparam.btsauvegarde.PerformClick()
            Assert.True(Fm.Formparam.Enabled)
            Assert.NotEqual("/usr/bin/autre", lireIni("path", "fisibackup"))
        Finally
            t.Dispose()
            fermerTout()
        End Try
    End Sub

    <Fact>
    Public Sub Proprietes_enregistrees_a_la_fermeture_et_relues()
        ouvrirSession()
        Try
            ' Loading shows no error (every list the saved settings select in has its items).
            Using r As New Repondeur(DialogResult.Yes)
                Fm.Formparamprop.Show()
                Assert.Empty(r.titres)
            End Using
            Fm.Formparamprop.G_Check1.CheckState = CheckState.Checked
            Fm.Formparamprop.E_Check2.CheckState = CheckState.Unchecked
            fermerEnEnregistrant(Fm.Formparamprop)
            Assert.Equal("yes", lireIni("option", "savesize"))
            Assert.Equal("no", lireIni("option", "statusbar"))
            Fm.Formparamprop.Show()
            Assert.Equal(CheckState.Checked, Fm.Formparamprop.G_Check1.CheckState)
            Assert.Equal(CheckState.Unchecked, Fm.Formparamprop.E_Check2.CheckState)
        Finally
            fermerTout()
        End Try
    End Sub

    <Fact>
    Public Sub Entete_enregistree_et_relue()
        ouvrirSession()
        Try
            Fm.FormparamEtete.Show()
            Fm.FormparamEtete.RTB0.Text = "Docteur Essai"
            Fm.FormparamEtete.Option10.Checked = True
            fermerEnEnregistrant(Fm.FormparamEtete)
            Assert.Contains("Docteur Essai", lireIni("Entête", "t0"))
            Fm.FormparamEtete.Show()
            Assert.Equal("Docteur Essai", Fm.FormparamEtete.RTB0.Text.Trim())
        Finally
            fermerTout()
        End Try
    End Sub

    <Fact>
    Public Sub Option_ordonnance_enregistree_et_relue()
        ouvrirSession()
        Try
            Fm.formparamordo.Show()
            Dim avant As Boolean = Fm.formparamordo.Check12.Checked
            Fm.formparamordo.Check12.Checked = Not avant
            Fm.formparamordo.Text42.Text = "  -"
            ' The models-list printing and the direct printing ticked (the first box lies inside the window, on its tab).
            Fm.formparamordo.SSTab3.SelectedIndex = 2
            Application.DoEvents()
            Dim liste As CheckBox = Fm.formparamordo.CheckBox_ActiverListeOrdo
            Assert.True(Fm.formparamordo.ClientRectangle.Contains(Fm.formparamordo.RectangleToClient(liste.RectangleToScreen(liste.ClientRectangle))))
            liste.Checked = True
            Fm.formparamordo.cbImpDirecte.Checked = True
            fermerEnEnregistrant(Fm.formparamordo)
            Assert.Equal(If(avant, "no", "yes"), lireIni("ordonnance", "ordopoids"))
            ' The separator as the start reads it back: its first and last characters are dropped.
            Assert.Equal(".  -3", lireIni("ordonnance", "sepaposo2"))
            Fm.formparamordo.Show()
            Assert.Equal(Not avant, Fm.formparamordo.Check12.Checked)
            Assert.True(Fm.formparamordo.CheckBox_ActiverListeOrdo.Checked)
            Assert.True(Fm.formparamordo.cbImpDirecte.Checked)
        Finally
            fermerTout()
        End Try
    End Sub

    <Fact>
    Public Sub Utilisateur_ajoute_avec_ses_droits()
        Dim run As String = ouvrirSession()
        ' The reference folders a new user is made from, as start.sh makes them.
        Directory.CreateDirectory(Path.Combine(run, "ref", "modele"))
        Directory.CreateDirectory(Path.Combine(run, "ref", "bd"))
        File.WriteAllText(Path.Combine(run, "ref", "modele", "lettre.rtf"), "{\rtf1 }")
        File.Copy(Path.Combine(run, "ixranixc.mdb"), Path.Combine(run, "ref", "bd", "ixranixc.mdb"))
        Try
            Dim u As FormParamUsers = Fm.FormParamUsers
            u.Show()
            u._SSCommand1_0.PerformClick()
            u.Text_user.Text = "remplacant"
            u.Text_nom.Text = "ESSAI"
            u.Text_prenom.Text = "Paul"
            u.Text_RPPS.Text = "10001234567"
            Using New Repondeur(DialogResult.OK)
                u._SSCommand1_1.PerformClick()
            End Using
            Assert.Equal(Utilisateurs.droits_defaut(), CStr(lire("select * from utilisateurs where nomuti = 'remplacant'", "droits")))
            Assert.Equal("10001234567", CStr(lire("select * from utilisateurs where nomuti = 'remplacant'", "rpps")))
            Dim ini As String = CStr(lire("select * from utilisateurs where nomuti = 'remplacant'", "Ini"))
            Assert.Equal("ESSAI", lireIniDe(ini, "licence", "nom"))
            Assert.Contains(u.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = "remplacant")
            ' Its folder holds the reference templates and the accounting base its ini names.
            Dim id As String = Format(CInt(lire("select * from utilisateurs where nomuti = 'remplacant'", "identifiant")), "00")
            Assert.True(File.Exists(Path.Combine(run, "user", id, "modele", "lettre.rtf")))
            Dim mdbc As String = lireIniDe(ini, "path", "mdbc")
            Assert.True(File.Exists(mdbc.Replace("\"c, Path.DirectorySeparatorChar)), mdbc)
            ' Its first login finds the toolbar its ini names.
            Filenameini = ini
            Using r As New Repondeur(DialogResult.No)
                load_toolbar(Fm.MDIForm1.ToolStrip1)
                Assert.Empty(r.textes)
            End Using
            Assert.Contains(Fm.MDIForm1.ToolStrip1.Items.Cast(Of ToolStripItem)(), Function(i) i.Text = "Consultation")
        Finally
            fermerTout()
        End Try
    End Sub

    ' An AM number one character too long is refused with the error message; the number corrected and saved
    ' again is in the base's file (read apart from the program's open base).
    <Fact>
    Public Sub Utilisateur_corrige_apres_une_erreur_enregistre_dans_la_base()
        Dim run As String = ouvrirSession()
        Try
            Dim u As FormParamUsers = Fm.FormParamUsers
            u.Show()
            For Each am As String In {"1234567890", "123456789"}
                u._SSCommand1_4.PerformClick()
                u.Text_AM.Text = am
                Using r As New Repondeur(DialogResult.OK)
                    u._SSCommand1_1.PerformClick()
                    Assert.Equal(am.Length > 9, r.titres.Count = 1)
                End Using
            Next
            Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(run, "ixranix.mdb"))
                cn.Open()
                Using cmd = cn.CreateCommand()
                    cmd.CommandText = "select am from utilisateurs where nomuti = 'medecin'"
                    Assert.Equal("123456789", Convert.ToString(cmd.ExecuteScalar()))
                End Using
            End Using
        Finally
            fermerTout()
        End Try
    End Sub

    <Fact>
    Public Sub Consultation_option_enregistree_et_relue()
        ouvrirSession()
        Try
            Fm.formparamConsult.Show()
            Dim avant As Boolean = Fm.formparamConsult.Check5.Checked
            cliquer(Fm.formparamConsult.Check5)
            fermerEnEnregistrant(Fm.formparamConsult)
            Assert.Equal(If(avant, "no", "yes"), lireIni("consultation", "pj_direct"))
            Fm.formparamConsult.Show()
            Assert.Equal(Not avant, Fm.formparamConsult.Check5.Checked)
        Finally
            fermerTout()
        End Try
    End Sub

    <Fact>
    Public Sub Option_dossier_enregistree_et_relue()
        ouvrirSession()
        Try
            Fm.formparamDossier.Show()
            Dim avant As Boolean = Fm.formparamDossier.SSCheck9.Checked
            cliquer(Fm.formparamDossier.SSCheck9)
            fermerEnEnregistrant(Fm.formparamDossier)
            Assert.Equal(If(avant, "no", "yes"), lireIni("dossier", "doublon"))
            Fm.formparamDossier.Show()
            Assert.Equal(Not avant, Fm.formparamDossier.SSCheck9.Checked)
        Finally
            fermerTout()
        End Try
    End Sub

    <Fact>
    Public Sub Lien_sauvegarde_enregistre_et_relu()
        ouvrirSession()
        Try
            Dim f As Formparamfliens = Fm.Formparamfliens
            f.g_vtypelien = "save"
            f.Show()
            f.text_exesave.Text = "/usr/bin/sauvegarde"
            Dim titres As List(Of String) = fermerEnEnregistrant(f)
            Assert.Equal("/usr/bin/sauvegarde", lireIni("path", "fisibackup"))
            Assert.Contains(titres, Function(t) t.Contains("relancer IXRANIX"))
            f = Fm.Formparamfliens
            f.g_vtypelien = "save"
            f.Show()
            Assert.Equal("/usr/bin/sauvegarde", f.text_exesave.Text)
        Finally
            fermerTout()
        End Try
    End Sub

    <Fact>
    Public Sub Liens_teleservices_enregistres_et_relus()
        ouvrirSession()
        ' No MSSanté box listed yet (the shipped ini lists the stand-in's): the box typed is saved as the first one.
        WritePrivateProfileString("MsSante", "emails", "", Filenameini)
        Try
            Dim f As formparamLien = Fm.formparamLien
            f.Show()
            f.TextBox_SMTP.Text = "smtp.exemple.fr"
            ' The DMP and the INSi need the card reader: checking it lets the DMP be checked.
            f.Checklecteur.Checked = True
            f.text_bdDMP.Text = "dmp.mdb"
            f.cbEnvoiAutoDMP.Checked = True
            f.tbDelaiDMP.Text = "3"
            f.CheckActiverINSI.Checked = True
            f.rbAPCVRecupere.Checked = True
            f.RadioButton1.Checked = True
            f.tbMailMssante.Text = "medecin@medecin.mssante.fr"
            f.tbAdresseRetourMsSante.Text = "retour@medecin.mssante.fr"
            f.cbPrescMssante.Checked = True
            f.cbFreqMajAutoAnnuaire.SelectedIndex = 2
            fermerEnEnregistrant(f)
            Assert.Equal("smtp.exemple.fr", lireIni("MAIL", "SMTP"))
            Assert.Equal("1", lireIni("DMP", "lien"))
            Assert.Equal("2", lireIni("INSI", "APCV_Statut"))
            ' Every key was read: the reader type too (its list holds the types).
            Assert.Equal("0", lireIni("option", "typelecteur"))
            f = Fm.formparamLien
            f.Show()
            Assert.Equal("smtp.exemple.fr", f.TextBox_SMTP.Text)
            Assert.True(f.CheckActiverDMP.Checked)
            Assert.Equal("dmp.mdb", f.text_bdDMP.Text)
            Assert.True(f.cbEnvoiAutoDMP.Checked)
            Assert.Equal("3", f.tbDelaiDMP.Text)
            Assert.True(f.CheckActiverINSI.Checked)
            Assert.True(f.rbAPCVRecupere.Checked)
            Assert.True(f.RadioButton1.Checked)
            Assert.Equal("medecin@medecin.mssante.fr", f.tbMailMssante.Text)
            Assert.Contains(f.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.SubItems(1).Text = "medecin@medecin.mssante.fr")
            Assert.Equal("retour@medecin.mssante.fr", f.tbAdresseRetourMsSante.Text)
            Assert.True(f.cbPrescMssante.Checked)
            Assert.Equal(2, f.cbFreqMajAutoAnnuaire.SelectedIndex)
        Finally
            fermerTout()
        End Try
    End Sub

    <Fact>
    Public Sub Types_DMP_decoches_enregistres_et_relus()
        ouvrirSession()
        ' The DMP's document types table, beside the program as it reads it (DMPLibrary.Tools.Tables).
        Dim table As String = DMPLibrary.Tools.Tables.cheminTable("JDV_J66-TypeCode-DMP.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(table))
        File.WriteAllText(table, "<ValueSet><Concept code=""11488-4"" displayName=""Compte rendu de consultation""/><Concept code=""57833-6"" displayName=""Ordonnance""/></ValueSet>")
        Try
            Dim f As Form_param_typesDMP = Fm.Form_param_typesDMP
            f.Show()
            Dim it As ListViewItem = f.ListView1.Items(1)
            f.ListView1.FocusedItem = it
            ' A click on the row's box, at the left of the row.
            appeler(f.ListView1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, it.Bounds.X + 4, it.Bounds.Y + it.Bounds.Height \ 2, 0))
            it.Checked = False
            Assert.Equal(CheckState.Indeterminate, f.CheckBox_tous.CheckState)
            fermerEnEnregistrant(f)
            Assert.Equal(it.Text, lireIni("DMP", "listDmpType"))
            f = Fm.Form_param_typesDMP
            f.Show()
            Assert.Equal({it.Text}, f.ListView1.Items.Cast(Of ListViewItem)().Where(Function(i) Not i.Checked).Select(Function(i) i.Text).ToArray())
        Finally
            fermerTout()
        End Try
    End Sub

    ' A posology button named simply, then composed ("debut x fin", a number to give).
    <Fact>
    Public Sub Bouton_de_posologie_renomme_et_relu()
        Dim run As String = ouvrirSession()
        posoFileName = Path.Combine(run, "poso.ini")
        posoecran = "ecran1"
        posoindex = 3
        Try
            Fm.renamebouton.Show()
            Fm.renamebouton.debut.Text = "matin"
            Fm.renamebouton.OKButton.PerformClick()
            Assert.Equal("matin", lireIniDe(posoFileName, "ecran1", "nombouton3"))
            Fm.renamebouton.Show()
            Assert.True(Fm.renamebouton.Optionlib(0).Checked)
            Assert.Equal("matin", Fm.renamebouton.debut.Text)
            Fm.renamebouton.debut.Text = ""
            Fm.renamebouton.debut2.Text = "pendant"
            Fm.renamebouton.fin2.Text = "jours"
            Using r As New Repondeur(DialogResult.OK)
                Fm.renamebouton.OKButton.PerformClick()
                Assert.Single(r.textes)
            End Using
            Assert.Equal("pendant x jours", lireIniDe(posoFileName, "ecran1", "nombouton3"))
            Fm.renamebouton.Show()
            Assert.True(Fm.renamebouton.Optionlib(1).Checked)
            Assert.Equal("jours", Fm.renamebouton.fin2.Text)
        Finally
            fermerTout()
        End Try
    End Sub

    Private Shared Function lireIniDe(ByVal fichier As String, ByVal section As String, ByVal cle As String) As String
        Dim b As String = Space(255)
        Dim n As Integer = GetPrivateProfileString(section, cle, "", b, 255, fichier)
        Return Strings.Left(b, n)
    End Function

    <Fact>
    Public Sub Options_fenetre_du_menu_ecrites_et_relues()
        ouvrirSession()
        Try
            Dim m As MDIForm1 = Fm.MDIForm1
            m._menuoption_6.Checked = False
            m._menuoption_6.PerformClick()
            m._menuoption_7.Checked = True
            m._menuoption_7.PerformClick()
            m._menuoption_8.Checked = True
            m._menuoption_8.PerformClick()
            Assert.Equal("yes", lireIni("option", "savesize"))
            Assert.Equal("no", lireIni("option", "toolbar"))
            Assert.Equal("no", lireIni("option", "statusbar"))
            Assert.False(m.Statusbar1.Visible)
            Using New Repondeur(DialogResult.Yes)
                Fm.Formparamprop.Show()
            End Using
            Assert.Equal(CheckState.Checked, Fm.Formparamprop.G_Check1.CheckState)
            Assert.Equal(CheckState.Unchecked, Fm.Formparamprop.E_Check1.CheckState)
            Assert.Equal(CheckState.Unchecked, Fm.Formparamprop.E_Check2.CheckState)
        Finally
            fermerTout()
        End Try
    End Sub

    ' A configurable object of the patient screen for this workstation, shown there (tjs 1): its program
    ' writes the text and the screen it is given into objet.txt.
    Private Shared Sub objetDuPoste()
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pPoste Text ( 255 ); INSERT INTO typeobjet (nomcour, nomcomplet, nomecran, poste, tjs, typeobjet, nomexecreate, parametre2) VALUES ('ecg', 'Electrocardiogramme', 'fichedescriptive', pPoste, 1, 'ecg', '/bin/sh', '-c ""echo %texte %ecran > objet.txt""')")
        qd.Parameters("pPoste").Value = Trim(varposte)
        qd.Execute()
    End Sub

    ' From the main window with the patient screen active: the object is in the Objects menu and checked
    ' in the show / hide list; a click there hides it (tjs 0) and takes it out of the Objects menu.
    <Fact>
    Public Sub Objet_cache_depuis_l_ecran_actif()
        ouvrirSession()
        Using New Repondeur()
            Try
                montrerPrincipal()
                Dim m As MDIForm1 = Fm.MDIForm1
                Assert.Same(Fm.Form2, m.ActiveMdiChild)
                ' The object of this workstation (named by the start), the menus made again as the screen's activation makes them.
                objetDuPoste()
                initmenuobjet()
                Dim menu As Func(Of String()) = Function() m._menu_3.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray()
                Assert.Equal({"Electrocardiogramme"}, menu())
                Dim choix As ToolStripMenuItem = CType(m._menuobjetspara_0.DropDownItems(0), ToolStripMenuItem)
                Assert.True(choix.Checked)
                choix.PerformClick()
                Assert.Equal(0, CInt(lire("select tjs from typeobjet where nomcour = 'ecg'", "tjs")))
                Assert.Empty(menu())
                Assert.False(CType(m._menuobjetspara_0.DropDownItems(0), ToolStripMenuItem).Checked)
            Finally
                fermerTout()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Objet_du_poste_lance_par_son_nom_et_envoye_vers()
        Dim run As String = ouvrirSession()
        Try
            objetDuPoste()
            ' No patient screen active: the objects menus are emptied and greyed.
            initmenuobjet()
            Assert.False(Fm.MDIForm1._menu_3.Enabled)
            Assert.Equal(0, Fm.MDIForm1._menu_3.DropDownItems.Count)
            ' By its short name from a screen's button, by its full name from the Send to menu.
            Dim sortie As String = Path.Combine(run, "objet.txt")
            For Each appel As Action In {Sub() lanceobjet("ecg", "", "Form2", 0, "01/02/2026"), Sub() envoyervers("", "Electrocardiogramme", "Form2", 0, "01/02/2026")}
                If File.Exists(sortie) Then File.Delete(sortie)
                appel()
                Dim limite As Date = Now.AddSeconds(10)
                While Not (File.Exists(sortie) AndAlso File.ReadAllText(sortie).Contains("Form2")) AndAlso Now < limite
                    Threading.Thread.Sleep(100)
                End While
                Assert.Equal("01/02/2026 Form2", File.ReadAllText(sortie).Trim())
            Next
            ' An unknown object starts nothing.
            File.Delete(sortie)
            lanceobjet("autre", "", "Form2", 0, "")
            Threading.Thread.Sleep(300)
            Assert.False(File.Exists(sortie))
        Finally
            fermerTout()
        End Try
    End Sub

    ' A click on a row's label leaves its box as it is: with one row left unchecked the check-all
    ' box stays undetermined and closing saves that row, not "Tous".
    <Fact>
    Public Sub Types_DMP_clic_sur_un_libelle_ne_coche_pas_tout()
        ouvrirSession()
        Dim table As String = DMPLibrary.Tools.Tables.cheminTable("JDV_J66-TypeCode-DMP.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(table))
        File.WriteAllText(table, "<ValueSet><Concept code=""11488-4"" displayName=""Compte rendu de consultation""/><Concept code=""57833-6"" displayName=""Ordonnance""/></ValueSet>")
        WritePrivateProfileString("DMP", "listDmpType", "57833-6", Filenameini)
        Try
            Dim f As Form_param_typesDMP = Fm.Form_param_typesDMP
            f.Show()
            Dim it As ListViewItem = f.ListView1.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "57833-6")
            Assert.False(it.Checked)
            f.ListView1.FocusedItem = it
            Dim libelle As System.Drawing.Rectangle = it.GetBounds(ItemBoundsPortion.Label)
            appeler(f.ListView1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, libelle.X + libelle.Width \ 2, libelle.Y + libelle.Height \ 2, 0))
            Assert.False(it.Checked)
            Assert.Equal(CheckState.Indeterminate, f.CheckBox_tous.CheckState)
            fermerEnEnregistrant(f)
            Assert.Equal("57833-6", lireIni("DMP", "listDmpType"))
        Finally
            fermerTout()
        End Try
    End Sub

    ' A system colour written as VB writes it (&H8000000F, the button face) is that system colour.
    <Fact>
    Public Sub Couleur_systeme_lue_en_hexadecimal()
        Assert.Equal(GetSysColor(15), check_GetSysColor("&H8000000F"))
    End Sub

    ' The health-centre box ticked puts the card's centre number in the AM box, and unticked gives back the number the
    ' box held before; with no CPS card read (no situation), ticking it leaves the AM number as it is.
    <Fact>
    Public Sub Centre_de_sante_coche_puis_decoche_rend_le_numero_AM()
        ouvrirSession()
        Dim situations() As Teleservices.structures_publiques_cartevitale.SSVBloc = Declaration.situcps
        Try
            Declaration.situcps = Nothing
            Using New Repondeur(DialogResult.No)
                Fm.Formparamprop.Show()
            End Using
            Fm.Formparamprop.Text_AM.Text = "101234567"
            appeler(Fm.Formparamprop.Check_centredesante, "OnClick")
            Assert.Equal("101234567", Fm.Formparamprop.Text_AM.Text)
            appeler(Fm.Formparamprop.Check_centredesante, "OnClick")
            ReDim Declaration.situcps(situec)
            Declaration.situcps(situec).Fields = {"", "", "", "", "", "", "", "", "99123456", "7"}
            appeler(Fm.Formparamprop.Check_centredesante, "OnClick")
            Assert.Equal("991234567", Fm.Formparamprop.Text_AM.Text)
            appeler(Fm.Formparamprop.Check_centredesante, "OnClick")
            Assert.Equal("101234567", Fm.Formparamprop.Text_AM.Text)
        Finally
            Declaration.situcps = situations
            fermerTout()
        End Try
    End Sub

    ' The export file's Parcourir cancelled: the box keeps the whole path it held (written as the ini holds paths).
    <Fact>
    Public Sub Fichier_d_export_garde_a_l_annulation()
        Dim run As String = ouvrirSession()
        Try
            Dim fichier As String = run & "\export.txt"
            File.WriteAllText(fichier, "")
            Fm.formparamDossier.Show()
            Fm.formparamDossier.text_export.Text = fichier
            Using t As New Timer With {.Interval = 200}
                AddHandler t.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm").ToList()
                                           f.DialogResult = DialogResult.Cancel
                                       Next
                                   End Sub
                t.Start()
                cliquer(Fm.formparamDossier.Bt_FileExport)
            End Using
            Assert.Equal(fichier, Fm.formparamDossier.text_export.Text)
        Finally
            fermerTout()
        End Try
    End Sub

    ' The structured prescription's default duration and its unit stored in the ini: the screen shows them, and a
    ' save made for another option keeps them.
    <Fact>
    Public Sub Duree_par_defaut_relue_et_gardee()
        ouvrirSession()
        Try
            WritePrivateProfileString("ordo_struct", "Duree", "7", Filenameini)
            WritePrivateProfileString("ordo_struct", "DureeEn", "2", Filenameini)
            Fm.formparamordo.Show()
            Assert.Equal("7", Fm.formparamordo.text_duree.Text.Trim())
            Fm.formparamordo.Check12.Checked = Not Fm.formparamordo.Check12.Checked
            fermerEnEnregistrant(Fm.formparamordo)
            Assert.Equal("7", lireIni("ordo_struct", "Duree"))
            Assert.Equal("2", lireIni("ordo_struct", "DureeEn"))
        Finally
            fermerTout()
        End Try
    End Sub

End Class
