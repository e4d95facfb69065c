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

    ' A session on the shipped data, the main window up, and a patient written into the base and made
    ' the current one as Form2 makes it (identgene and the identity fields the other screens read).
    Private Shared Function session() As Integer
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        ouvrirSession()
        Fm.MDIForm1.Timer2.Enabled = False
        Dim id As Integer = patientCourant()
        Fm.Form2.nom.Text = "MARTIN"
        Fm.Form2.Prenom.Text = "Paul"
        Fm.Form2.masculin.Checked = True
        Return id
    End Function

    <Fact>
    Public Sub Consultation_enregistree_et_relue()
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
            Finally
                fermerTout()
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

End Class
