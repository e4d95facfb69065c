''' <summary>
''' Form showing a patient's birth date and sex, copied into its labels when it loads.
''' </summary>
Public Class AlerteInfosPatient
    Public sexe As String = ""
    Public dateNaiss As String = ""

    Private Sub AlerteInfosPatient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblDateNaiss.Text = dateNaiss
        Me.lblSexe.Text = sexe

    End Sub
End Class
