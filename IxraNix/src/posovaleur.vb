' Edits a quantity and unit held in the shared variables posoquantité and posounit: loading copies
' them into the text boxes, and OK writes both back and closes only when the quantity is a
' non-negative number.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class posovaleur
	Inherits System.Windows.Forms.Form

	Private Sub CancelButton_Click()
		Me.Close()
	End Sub

	Private Sub posovaleur_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		MyBase.Dispose()
	End Sub

	Private Sub posovaleur_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		centerform(Me)

		txt_quantité.Text = posoquantité
		txt_unité.Text = posounit
	End Sub

	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		' Checked as a number, so an empty or non-numeric quantity is rejected.
		If Not IsNumeric(txt_quantité.Text) OrElse CDbl(txt_quantité.Text) < 0 Then
			' On invalid input the previous quantity is put back and the form stays open, so
			' neither shared value changes.
			txt_quantité.Text = posoquantité
		Else
			posoquantité = txt_quantité.Text
			posounit = txt_unité.Text
			Me.Close()
		End If
	End Sub
End Class
