Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>The prescription screens on the shipped data: a prescription written, saved, reopened by
''' date and renewed; the structured prescription; the dictionaries; the rules they rest on.</summary>
Public Class OrdonnanceTests

    ' A drug and its posology written in the screen's lists, each confirmed with Enter.
    Private Shared Sub ligne(ByVal f As Form4ord, ByVal medicament As String, ByVal posologie As String)
        f.Comboordonnance.Text = medicament
        touche(f.Comboordonnance, Keys.Enter)
        f.comboposologie.Text = posologie
        touche(f.comboposologie, Keys.Enter)
    End Sub

    <Fact>
    Public Sub Ordonnance_de_deux_lignes_enregistree_relue_renouvelee_et_supprimee()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.OK)
            ' The program runs in a French locale (start.sh sets LANG=fr_FR.UTF-8).
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
            Dim id As Integer = patientCourant()
            Dim f As Form4ord = IxraNix.My.MyProject.Forms.Form4ord
            Try
                f.Show()
                Application.DoEvents()
                ligne(f, "AMOXICILLINE 1 g", "1 comprime matin et soir pendant 6 jours")
                ligne(f, "PARACETAMOL 500 mg", "2 gelules si douleur")
                f.BTenregistrer.PerformClick()
                Dim texte As String = CStr(lire("select * from ordonnance where identifiant = " & id, "Texte"))
                Assert.Contains("AMOXICILLINE 1 g", texte)
                Assert.Contains("2 gelules si douleur", texte)
                Assert.NotNull(lire("select * from ordonnance where identifiant = " & id, "date"))

                ' Found again by its date, then renewed into a new prescription.
                f.ordonnance.Clear()
                Assert.Equal(1, f.Combodateordo.Items.Count)
                f.Combodateordo.SelectedIndex = 0
                Assert.Contains("PARACETAMOL 500 mg", f.oldordonnance.Text)
                r.reponse = DialogResult.No
                f.command3d20.GetType().GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.command3d20, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
                Assert.Contains("AMOXICILLINE 1 g", f.ordonnance.Text)

                ' Deleted, once confirmed.
                f.Combodateordo.SelectedIndex = 0
                r.reponse = DialogResult.Yes
                f.Commandsup.PerformClick()
                Assert.Null(lire("select * from ordonnance where identifiant = " & id, "Texte"))
            Finally
                f.Dispose()
                fermerTout()
                Environment.CurrentDirectory = ici
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Recherche_dans_le_dictionnaire_des_pathologies()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.OK)
            ouvrirSession()
            mydb.Execute("INSERT INTO S_Dictionnaire (libelle, classification, code, type, BdM) VALUES ('Asthme', 'CIM10', 'J45', 'PATHOLOGIE', '')")
            mydb.Execute("INSERT INTO S_Dictionnaire (libelle, classification, code, type, BdM) VALUES ('Diabete de type 2', 'CIM10', 'E11', 'PATHOLOGIE', '')")
            S_General.DonneesOrdo = New S_General.T_DonneeStruct(0) {}
            Dim f As New S_RechercheDictionnaire
            Try
                f.db = mydb
                f.Ini = Filenameini
                f.IdPatient = 1
                f.Mode = 2
                f.Show()
                Application.DoEvents()
                ' The dictionary page, a few letters typed, then the search after its pause.
                For i As Integer = 0 To f.SSTabRech.TabPages.Count - 1
                    If CInt(f.SSTabRech.TabPages(i).Tag) = 2 Then f.SSTabRech.SelectedIndex = i
                Next
                f.tbRech.Text = "asth"
                f.tbRech.GetType().GetMethod("OnKeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.tbRech, New Object() {New KeyEventArgs(Keys.H)})
                Dim limite As Date = Now.AddSeconds(10)
                While f.ListeRecherche.Items.Count = 0 AndAlso Now < limite
                    Application.DoEvents()
                End While
                Assert.Equal(1, f.ListeRecherche.Items.Count)
                Assert.Equal("Asthme", f.ListeRecherche.Items(0).Text)
                Assert.Equal("J45", f.ListeRecherche.Items(0).SubItems(2).Text)
            Finally
                f.Dispose()
                fermerTout()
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
    Public Sub Ligne_structuree_ajoutee_a_cote_des_traitements_en_cours()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.Yes)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            ' A current treatment of the patient, started last week by an earlier prescription.
            Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pDebut DateTime; INSERT INTO S_LigneOrdo (IdPatient, IdOrdo, Libelle, Posologie, DateDebut, Supprime, TLC) VALUES (7, 1, 'KARDEGIC 75 mg', '1 sachet par jour', pDebut, 0, 1)")
            qdf.Parameters("pDebut").Value = Today.AddDays(-7)
            qdf.Execute()
            S_General.OrdoStruct_Renamed.Lignes = New S_General.T_LigneOrdoStruct(0) {}
            Dim f As New frmOrdoStructAjout
            Try
                f.IxraNixDb = mydb
                f.IxranixIni = Filenameini
                f.IdPatient = 7
                f.IdOrdoStruct = 2
                f.consultant = varconsultant
                f.Show()
                Application.DoEvents()
                ' A line written by hand (on its page) goes into the prescription being written.
                montrer(f.btnAjouterManuel)
                f.tbLibelle.Text = "AMOXICILLINE 1 g"
                f.tbPosologie.Text = "1 comprime matin et soir"
                f.tbDuree.Text = "6"
                f.btnAjouterManuel.PerformClick()
                Assert.Equal(1, UBound(S_General.OrdoStruct_Renamed.Lignes))
                Assert.Equal("AMOXICILLINE 1 g", S_General.OrdoStruct_Renamed.Lignes(1).Libelle)
                Assert.Equal(6, S_General.OrdoStruct_Renamed.Lignes(1).duree)
                Assert.Equal("J", S_General.OrdoStruct_Renamed.Lignes(1).Duree_En)
                ' The patient's current treatment is offered beside it. (Stopping it asks its reason and date
                ' through InputBox, which a test cannot answer under Mono.)
                Assert.Equal(1, f.gridTEC.Items.Count)
                Assert.Equal("KARDEGIC 75 mg", f.gridTEC.Items(0).SubItems(1).Text)
            Finally
                f.Dispose()
                fermerTout()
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

End Class
