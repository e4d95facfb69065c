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
            fermerEnEnregistrant(Fm.formparamordo)
            Assert.Equal(If(avant, "no", "yes"), lireIni("ordonnance", "ordopoids"))
            Fm.formparamordo.Show()
            Assert.Equal(Not avant, Fm.formparamordo.Check12.Checked)
        Finally
            fermerTout()
        End Try
    End Sub

    <Fact(Skip:="open: the new user's droits read back Null after FormParamUsers' save (issue 14)")>
    Public Sub Utilisateur_ajoute_avec_ses_droits()
        ouvrirSession()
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
            Dim b As String = Space(255)
            Assert.Equal("ESSAI", Strings.Left(b, GetPrivateProfileString("licence", "nom", "", b, 255, ini)))
            Assert.Contains(u.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = "remplacant")
        Finally
            fermerTout()
        End Try
    End Sub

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

    <Fact>
    Public Sub Objet_du_poste_lance_par_son_nom_et_envoye_vers()
        Dim run As String = ouvrirSession()
        Try
            Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pPoste Text ( 255 ); INSERT INTO typeobjet (nomcour, nomcomplet, nomecran, poste, tjs, typeobjet, nomexecreate, parametre2) VALUES ('ecg', 'Electrocardiogramme', 'fichedescriptive', pPoste, 1, 'ecg', '/bin/sh', '-c ""echo %texte %ecran > objet.txt""')")
            qd.Parameters("pPoste").Value = Trim(varposte)
            qd.Execute()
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

End Class
