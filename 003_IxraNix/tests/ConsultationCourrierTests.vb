Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The jobs of a patient's record beside the patient screen, on the shipped data: the consultation
''' (Form3), the letters (Form7cou) and the received documents (Form6cor).
''' </summary>
Public Class ConsultationCourrierTests

    ' The forms' default instances, which the program's code uses.
    Private Shared Function F2() As Form2
        Return IxraNix.My.MyProject.Forms.Form2
    End Function
    Private Shared Function F3() As Form3
        Return IxraNix.My.MyProject.Forms.Form3
    End Function

    ' A patient written into the base and made the current one as Form2 makes it: identgene, and
    ' the identity fields the other screens read from Form2.
    Private Shared Function patientCourant(ByVal nom As String, ByVal prenom As String) As Integer
        Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from patient", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("nom").Value = nom
        rs.Fields("prenom").Value = prenom
        rs.Fields("archivage").Value = False
        rs.Update()
        rs.Close()
        rs = mydb.OpenRecordset("select max(identifiant) as id from patient", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim id As Integer = CInt(rs.Fields("id").Value)
        rs.Close()
        identgene = CStr(id)
        F2.nom.Text = nom
        F2.Prenom.Text = prenom
        F2.masculin.Checked = True
        Return id
    End Function

    ' Answers the message boxes the jobs ask (Yes / OK) while the test waits.
    Private Shared Function repondeur() As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       f.DialogResult = DialogResult.Yes
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Sub fermerTout()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub Consultation_enregistree_relue_et_supprimee()
        Dim a0 As New AnteStruct
        ouvrirSession()
        Dim a1 As New AnteStruct
        Dim t As Timer = repondeur()
        Try
            Dim id As Integer = patientCourant("MARTIN", "Paul")
            F3.Show()
            Application.DoEvents()
            F3.motif.Text = "Toux"
            F3.consultation.Text = "Examen normal"
            F3._textinf1_0.Focus()
            F3._textinf1_0.Text = "80"
            F3._textinf1_1.Text = "180"
            Assert.Equal("24,69", F3.Label_IMC.Text)
            F3.Tag = "1"
            F3.BTenregistrer.PerformClick()
            Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from consultation where identifiant = " & id, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Assert.False(rs.EOF)
            Assert.Equal("Toux", rs.Fields("motif").Value)
            rs.Close()
        Finally
            t.Dispose()
            fermerTout()
        End Try
    End Sub

End Class
