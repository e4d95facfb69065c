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
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

    ' A payment of the patient (his share in REPARTITIONREGLEMENTS), as the accounting screen records it.
    Private Shared Sub paiement(ByVal patient As String, ByVal visite As Date, ByVal du As Double, ByVal rep As Integer)
        Dim rs As DAO.Recordset = mydbc.OpenRecordset("REPARTITIONREGLEMENTS", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("Identifiantrepartition").Value = rep
        rs.Fields("NOMORGANISME").Value = "Patient"
        rs.Update()
        rs.Close()
        rs = mydbc.OpenRecordset("PAIEMENT", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("PATIENT").Value = patient
        rs.Fields("PAYEUR").Value = patient
        rs.Fields("DateVISITE").Value = visite
        rs.Fields("Datepaiement").Value = visite
        rs.Fields("CODEPAIEMENT").Value = "E"
        rs.Fields("devise").Value = "E"
        rs.Fields("Montanttotal").Value = du
        rs.Fields("MontantDu").Value = du
        rs.Fields("Montantpaye").Value = du
        rs.Fields("identifiantrepartition").Value = rep
        rs.Update()
        rs.Close()
    End Sub

    <Fact(Skip:="formetat can't be created yet: its ImageList1.ImageStream resource is missing (see notes/comptabio.md)")>
    Public Sub Etat_des_recettes_sur_une_periode()
        ouvrirSession()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Dim t As Repondeur = repondeur()
        Dim f As New formetat
        Try
            ' The organisms the statements offer (absent from the shipped base: see notes/comptabio-data.md).
            mydbc.Execute("INSERT INTO ORGANISMES (NOMORGANISME) VALUES ('Patient')")
            paiement("DUPONT Jean", New Date(2026, 1, 15), 30, 1)
            paiement("MARTIN Paul", New Date(2026, 3, 2), 50, 2)
            f.Show()
            Application.DoEvents()
            f.Comboorganisme.SelectedIndex = 0
            f.Text1.Text = "01/01/2026"
            f.Text2.Text = "31/01/2026"
            cliquer(f.BTvisu)
            Dim lignes As String = String.Join(vbLf, f.grid2.Items.Cast(Of ListViewItem).Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))))
            Assert.Contains("DUPONT Jean", lignes)
            Assert.Contains("30,00", lignes)
            Assert.DoesNotContain("MARTIN Paul", lignes)
        Finally
            t.Dispose()
            f.Dispose()
            fermerTout(True)
        End Try
    End Sub

    <Fact>
    Public Sub Resultat_de_biologie_enregistre_et_relu_dans_l_historique()
        ouvrirSession()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Dim t As Repondeur = repondeur()
        Try
            ' The LOINC base the exam display looks types up in (not shipped: see notes/comptabio-data.md), empty here.
            Dim loinc As String = Path.Combine(Environment.CurrentDirectory, "loincFR.mdb")
            Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & loinc)
                cn.Open()
                Using cmd = cn.CreateCommand()
                    cmd.CommandText = "CREATE TABLE TableLoinc (CodeLOINC TEXT(10), Libelle TEXT(255), Echelle TEXT(50))"
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Dim id As Integer = patientCourant("LEROY", "Marc")
            F2.nom.Text = "LEROY"
            F2.Prenom.Text = "Marc"
            Dim b As Bio_Form = IxraNix.My.MyProject.Forms.Bio_Form
            b.Show()
            Application.DoEvents()
            ' A line of the exam entered: name, result, unit, lower and upper bounds, comment.
            Dim it As ListViewItem = b.FisiPresc.Items.Add("Glycémie")
            For Each v As String In New String() {"1,05", "g/l", "0,70", "1,10", ""}
                it.SubItems.Add(v)
            Next
            b.TxtLibEx.Text = "Bilan glycémique"
            Teleservices.structures_publiques_generalesVB.NomCompletBaseLoinc = loinc
            cliquer(b.BTenregistrer)
            Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from bioexamen where id_patient = " & id, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Assert.False(rs.EOF)
            Dim ex As Integer = CInt(rs.Fields("id_ex").Value)
            rs.Close()
            rs = mydb.OpenRecordset("select * from bioligneexamen where id_exam = " & ex, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Assert.Equal("1,05", rs.Fields("valeur_lign_ex").Value)
            rs.Close()
            Assert.Equal("Bilan glycémique", b.CmbLibelEx.Text)
        Finally
            t.Dispose()
            fermerTout(True)
        End Try
    End Sub

End Class
