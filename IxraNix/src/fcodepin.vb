' Dialog that takes the card holder's PIN, reads the CPS card through FISISV_LireCartePS and
' records the outcome in Vitale_declaration.lectureOK. Only digits can be typed, and the read
' button unlocks after four characters. An invalid PIN or an invalidated card clears the field and
' keeps the dialog open for another try, while success, any other error and Cancel close it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Teleservices
Friend Class fcodepin
	Inherits System.Windows.Forms.Form
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		Dim Retour As Integer
		Dim P As String
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		' A blank or whitespace-only entry is passed as vbNullString rather than as the typed
		' spaces.
		If Trim(Text1.Text) = "" Then
			P = vbNullString
		Else
			P = Text1.Text
		End If
		Retour = FISISV_LireCartePS(G_resCPS, G_resVitale, P)
		' These codes, like 61443 below, return without closing so the user can retry; only the
		' final Else path closes the dialog.
		If (Retour = 61442) Or (Retour = 61444) Then
			Text1.Text = ""
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			MsgBox("Votre carte semble invalidée." & vbCrLf & "Vérifiez-la avant de continuer." & vbCrLf & "Vérifiez également la date de votre lecteur SESAM-Vitale.")
			Vitale_declaration.lectureOK = False
		ElseIf Retour = 61443 Then 
			MsgBox("Code porteur invalide : vérifiez-le et réessayez." & vbCrLf & "ATTENTION : vous risquez de bloquer votre carte au bout de trois tentatives")
			Text1.Text = ""
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Vitale_declaration.lectureOK = False
		Else
			' Any other non-zero code is reported, clears the field and marks the read as failed,
			' then falls through to the common close.
			If Retour <> 0 Then 
				Select Case Retour
					Case 61441
						MsgBox("Le lecteur de cartes ne contient pas de carte CPS.")
					Case 61445
						MsgBox("ERREUR : carte CPS arrachée du lecteur.")
					Case Else
						MsgBox("Impossible de lire la carte CPS : erreur " & CStr(Retour))
				End Select 
				Text1.Text = ""
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				P = vbNullChar
				Vitale_declaration.lectureOK = False
			Else
				' On a zero return, LireCartePS is called with the same result buffers and PIN
				' before the read is flagged as successful.
				LireCartePS(G_resCPS, G_resVitale, P)
				Vitale_declaration.lectureOK = True
			End If
			P = vbNullChar
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Me.Close()
		End If
		
	End Sub
	
	Private Sub Command1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command1.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		
		If Me.Cursor <> System.Windows.Forms.Cursors.Arrow Then
			Me.Cursor = System.Windows.Forms.Cursors.Arrow
		End If
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Vitale_declaration.lectureOK = False
		Me.Close()
	End Sub
	
	Private Sub fcodepin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Me.Dispose()
	End Sub
	
	Private Sub fcodepin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Stays disabled until the field holds more than three characters.
		Command1.Enabled = False
		Label3.Text = Now.ToString("dddd dd MMMM yyyy")
		
	End Sub
	
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		' For example, "123" keeps the button disabled and "1234" enables it.
		If VB.Len(Text1.Text) > 3 Then
			Command1.Enabled = True
		Else
			Command1.Enabled = False
		End If
	End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Only codes 48 to 57 (digits) and 8 (backspace) pass; anything else, such as "A" (65),
		' beeps and is marked Handled so it never reaches the box.
		If ((KeyAscii > 57) Or (KeyAscii < 48)) And (KeyAscii <> 8) Then
			Beep()
			KeyAscii = 0
		Else
			
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Text1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Text1.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		If Me.Cursor <> System.Windows.Forms.Cursors.Arrow Then
			Me.Cursor = System.Windows.Forms.Cursors.Arrow
		End If
	End Sub
End Class
