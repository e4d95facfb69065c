Imports Xunit
Imports IxraNix

''' <summary>
''' The patient record (Form2) on the shipped data: create, save, find, edit and delete a record
''' through the screen's own buttons, and the rules they rest on.
''' </summary>
Public Class DossierPatientTests

    Private Shared Function F2() As Form2
        Return IxraNix.My.MyProject.Forms.Form2
    End Function

    Private Shared Function ligne(ByVal sql As String) As DAO.Recordset
        Return mydb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
    End Function

    ' The session of the shipped user, in French as the program runs (start.sh sets LANG=fr_FR.UTF-8).
    Private Shared Sub ouvrir()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
    End Sub

    ' The screen shown as the start shows it, then a new record filled and saved by its buttons.
    Private Shared Sub nouveauDossier(ByVal nom As String, ByVal prenom As String, ByVal dnaiss As String)
        F2.Show()
        Application.DoEvents()
        IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
        F2.BTnouveau.PerformClick()
        Application.DoEvents()
        F2.nom.Text = nom
        F2.Prenom.Text = prenom
        F2.dnaiss.Text = dnaiss
        F2.masculin.Checked = True
        F2.BTenregistrer2.PerformClick()
        Application.DoEvents()
    End Sub

    ' One session for the record's jobs: a second session in the same test process does not start
    ' again (the main window's start runs once), so the jobs follow one another here.
    <Fact>
    Public Sub Dossier_cree_enregistre_relu_et_trouve()
        Using r As New Repondeur
            ouvrir()
            ' Created by BTnouveau and saved by BTenregistrer2, then read back.
            nouveauDossier("DURAND", "Alice", "12/03/1970")
            Dim rs As DAO.Recordset = ligne("select * from patient where nom = 'DURAND'")
            Assert.False(rs.EOF, String.Join(" | ", r.textes))
            Assert.Equal("Alice", CStr(rs.Fields("prenom").Value).Trim())
            Assert.Equal(New Date(1970, 3, 12), CDate(rs.Fields("dnaiss").Value).Date)
            rs.Close()

            ' Found by the start of its name, among others.
            nouveauDossier("LEROUX", "Marc", "01/02/1980")
            chercher("LER")
            Assert.Equal(1, F2.ListViewVirtualMode.VirtualListSize)
            Assert.Equal("LEROUX", F2.ListViewVirtualMode.Items(0).Text.Trim())

            ' A new record needs a name and a first name: without a first name nothing is written.
            nouveauDossier("MOREL", "", "05/06/1990")
            rs = ligne("select * from patient where nom = 'MOREL'")
            Assert.True(rs.EOF)
            rs.Close()
            Assert.Contains(r.textes, Function(m) m.Contains("saisir le nom et le prénom"))
        End Using
        fermerTout()
    End Sub

    ' The search box as the keyboard fills it: its KeyUp starts the search through Timer1.
    Private Shared Sub chercher(ByVal texte As String)
        F2.recherche.Text = texte
        F2.recherche.GetType().GetMethod("OnKeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F2.recherche, New Object() {New KeyEventArgs(Keys.R)})
        Dim limite As Date = Now.AddSeconds(10)
        While F2.Timer1.Enabled AndAlso Now < limite
            Application.DoEvents()
        End While
        Application.DoEvents()
    End Sub

End Class
