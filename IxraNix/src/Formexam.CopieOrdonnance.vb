Option Strict Off
Option Explicit On

''' <summary>Further handlers of the exams screen: the prescription flag and the copy of the
''' exam into the prescription being written.</summary>
Partial Friend Class Formexam
    Inherits System.Windows.Forms.Form

    Private Sub Check1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Check1.Click
        If gl_inload Then Exit Sub
        varsauve = True
        BTenregistrexam.Enabled = True
        BTannulexam.Enabled = True
    End Sub

    ''' <summary>Copies the exam's text into the prescription of the prescription screen.</summary>
    Private Sub Btcopieordo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btcopieordo.Click
        If Not is_form_load("Form4ord", False) Then Exit Sub
        add_richtextbox(Form4ord.ordonnance, text2.Rtf, text2.Text, True, 0, 1)
        Me.Close()
    End Sub

End Class
