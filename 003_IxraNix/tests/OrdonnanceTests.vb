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

                ' Deleted, once confirmed.
                f.Combodateordo.SelectedIndex = 0
                r.reponse = DialogResult.Yes
                f.Commandsup.PerformClick()
                Assert.Null(lire(sql, "Texte"))

                ' Closed by its Fermer, then opened again as the menu opens it: with the current patient, and
                ' Fermer closes it again.
                f.BTfermer.PerformClick()
                Assert.False(f.Visible)
                IxraNix.My.MyProject.Forms.Form2.nom.Text = "MARTIN"
                gereform1("Form4ord", 2)
                Assert.True(f.Visible)
                Assert.Equal(" MARTIN", f.Label7.Text)
                f.BTfermer.PerformClick()
                Assert.False(f.Visible)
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
                appeler(f.tbRech, "OnKeyUp", New KeyEventArgs(Keys.H))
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
    Public Sub Ligne_structuree_ajoutee_et_traitement_en_cours_arrete()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.Yes)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            ' A current treatment of the patient, started last week by an earlier prescription.
            Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pDebut DateTime; INSERT INTO S_LigneOrdo (IdPatient, IdOrdo, Libelle, Posologie, DateDebut, Supprime, TLC) VALUES (7, 1, 'KARDEGIC 75 mg', '1 sachet par jour', pDebut, 0, 0)")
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

                ' The patient's current treatment, offered beside it, is stopped: its reason, then a date
                ' that must follow its start (the start itself is asked again).
                Assert.Equal(1, f.gridTEC.Items.Count)
                Assert.Equal("KARDEGIC 75 mg", f.gridTEC.Items(0).SubItems(1).Text)
                montrer(f.gridTEC)
                f.gridTEC.Items(0).Focused = True
                Using s As New RepondeurSaisie("Allergie", Format(Today.AddDays(-7), "dd/MM/yyyy"), Format(Today, "dd/MM/yyyy"))
                    cliquer(f.btnstopTEC)
                    Assert.Equal(3, s.questions.Count)
                End Using
                Dim sql As String = "select * from S_LigneOrdo where IdPatient = 7"
                Assert.True(CBool(lire(sql, "Supprime")))
                Assert.Equal("Allergie", CStr(lire(sql, "Information")))
                Assert.Equal(Today, CDate(lire(sql, "DateSuppression")).Date)
                Assert.Equal(0, f.gridTEC.Items.Count)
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
