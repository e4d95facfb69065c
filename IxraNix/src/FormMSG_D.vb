' Lets the user choose a date, either typed in text_date or picked in the dtdate control, and
' hands the choice back through the shared Declaration.v_type_MSG_C.MSG_C_name field. Each text
' change re-parses the text, moves the picker to match, colours the text and enables or disables
' OK. OK stores the picker value formatted with dtdate.CustomFormat, while Command2 stores an
' empty string. The form disposes itself once closed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FormMSG_D
	Inherits System.Windows.Forms.Form
	Private Sub Cmd_Ok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Ok.Click
		Dim ladate As Date
		ladate = Now()
		If IsDate(dtdate.Value) Or dtdate.CustomFormat = "yyyy" Then
			ladate = dtdate.Value
			' The picker's CustomFormat decides the result; with "yyyy" only the year is stored.
			Declaration.v_type_MSG_C.MSG_C_name = ladate.ToString(dtdate.CustomFormat)
		Else
			Declaration.v_type_MSG_C.MSG_C_name = ""
		End If
		Me.Close()
	End Sub
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		'---> Formulaire
		Declaration.v_type_MSG_C.MSG_C_name = ""
		'---> Formulaire
		Me.Close()
	End Sub
	Private Sub FormMSG_D_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Me.Dispose()
	End Sub



	Private Sub Text_date_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text_date.TextChanged
		Call date_sepa_auto(text_date)
		' Past seven characters, a valid date is rewritten into the picker's format, normalising
		' the typed text.
		If Len(text_date.Text) > 7 And IsDate(text_date.Text) Then
			text_date.Text = Convert.ToDateTime(text_date.Text).ToString(dtdate.CustomFormat)
		End If
		If IsDate(text_date.Text) Then
			If CDate(text_date.Text) >= dtdate.MinDate And CDate(text_date.Text) <= dtdate.MaxDate Then
				dtdate.Value = CDate(text_date.Text)
			Else
				' Dates outside the picker's range fall back to today rather than raising.
				dtdate.Value = CDate(Now.ToString(dtdate.CustomFormat))
			End If
			text_date.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
			Cmd_Ok.Enabled = True
		Else
			' A four-digit year in "yyyy" mode borrows today's day and month; if that day cannot
			' exist, such as 29/02 with 2023, 28/02 is used instead.
			If Len(text_date.Text) = 4 And dtdate.CustomFormat = "yyyy" AndAlso IsDate("01/01/" & text_date.Text) Then
				Dim prefixe As String = Now.ToString("dd/MM/")
				If Not IsDate(prefixe & text_date.Text) Then prefixe = "28/02/"
				If CDate(prefixe & text_date.Text) >= dtdate.MinDate And CDate(prefixe & text_date.Text) <= dtdate.MaxDate Then
					dtdate.Value = CDate(prefixe & text_date.Text)
				Else
					dtdate.Value = Now
				End If
				text_date.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
				Cmd_Ok.Enabled = True
			Else
				dtdate.Value = Now
				' Unparseable text is drawn in a non-black colour and OK is disabled.
				text_date.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
				Cmd_Ok.Enabled = False
			End If
		End If
		' Empty text re-enables OK, so an empty choice can still be confirmed.
		If text_date.Text = "" Then Cmd_Ok.Enabled = True

	End Sub

	Private Sub TLP0_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TLP0.Resize
		If My.Forms.MDIForm1.WindowState = FormWindowState.Minimized Then
			Exit Sub
		End If
		If enresize = False Then
			' The Tag holds the last "height,width", so fonts are rescaled only when the size
			' really changes.
			If TLP0.Tag <> TLP0.Height & "," & TLP0.Width Then
				TLP0.Tag = TLP0.Height & "," & TLP0.Width
				TLP0.SuspendLayout()
				Call Gere_Resize_police(Me, False)
				TLP0.ResumeLayout()
			End If
		End If
	End Sub
End Class
