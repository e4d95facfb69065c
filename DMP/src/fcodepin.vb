' Collects a numeric card PIN, passes it to Fisisv32.FISISV_LireCartePS and reports the outcome
' through the shared flag lectureOK. Text1 accepts only digits and backspace, and Command1 is
' enabled once the entry is longer than three characters. Command1 attempts the read, while
' Command2 cancels with lectureOK False.
Option Strict Off
Option Explicit On

Public Class fcodepin
	Inherits System.Windows.Forms.Form
	
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim resCPSaux As Integer
		Dim strCodePin As String
		
		strCodePin = ""
		
		'Verification de la lecture de la carte
		Cursor.Current = Cursors.WaitCursor
		
		' A blank or whitespace-only entry is sent as vbNullString rather than as the typed text.
		If Trim(Text1.Text) = "" Then
			strCodePin = vbNullString
		Else
			strCodePin = Text1.Text
		End If
		
		resCPSaux = Fisisv32.FISISV_LireCartePS(G_resCPS, G_resVitale, strCodePin)
		' The local PIN copy is overwritten right after the call, but Text1 keeps the text unless
		' a failure branch below clears it.
		strCodePin = vbNullChar
		
		' Card-state and wrong-PIN results clear the entry and keep the dialog open for another
		' try, with lectureOK False.
		If resCPSaux = 61442 Or resCPSaux = 61444 Then 'Lecture ok, erreur de la carte
			Text1.Text = ""
			Cursor.Current = Cursors.Default
			MsgBox("Votre carte semble invalidée." & vbCrLf & "Vérifiez-la avant de continuer." & vbCrLf & "Vérifiez également la date de votre lecteur SESAM-Vitale.")
			lectureOK = False
		ElseIf resCPSaux = 61443 Then 'Erreur mot de passe
			MsgBox("Code porteur invalide : vérifiez-le et réessayez." & vbCrLf & "ATTENTION : vous risquez de bloquer votre carte au bout de trois tentatives")
			Text1.Text = ""
			Cursor.Current = Cursors.Default
			lectureOK = False
			
		Else
			' Every other result closes the form: nonzero codes report an error and set lectureOK
			' False, and zero sets it True.
			If resCPSaux <> 0 Then
				
				If resCPSaux = 61441 Then
					MsgBox("Le lecteur de cartes ne contient pas de carte CPS.")
				ElseIf resCPSaux = 61445 Then
					MsgBox("ERREUR : carte CPS arrachée du lecteur.")
				Else
					Fisisv32.TrapSSVError(resCPSaux, 1, "")
				End If
				
				Text1.Text = ""
				Cursor.Current = Cursors.Default
				strCodePin = vbNullChar
				lectureOK = False
			Else
				lectureOK = True
			End If
			
			Cursor.Current = Cursors.Default
			Me.Close()
		End If
	End Sub
	
	
	
	Private Sub Command1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command1.MouseMove
		If Me.Cursor <> System.Windows.Forms.Cursors.Arrow Then Me.Cursor = System.Windows.Forms.Cursors.Arrow
	End Sub
	
	
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		' Cancelling leaves lectureOK False, so the caller treats the card as unread.
		lectureOK = False
		Me.Close()
	End Sub
	
	Private Sub fcodepin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		MyBase.Dispose()
	End Sub
	
	
	Private Sub fcodepin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Stays disabled until Text1_TextChanged sees at least four characters.
		Command1.Enabled = False
		Label3.Text = Now.ToString("dddd dd MMMM yyyy")
	End Sub
	
	
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		If Len(Text1.Text) > 3 Then
			Command1.Enabled = True
		Else
			Command1.Enabled = False
		End If
		
	End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Only codes 48–57 (digits) and 8 (backspace) pass. For example, 'a' is 97, which is above
		' 57, so it beeps and Handled discards it.
		If (KeyAscii > 57 Or KeyAscii < 48) And KeyAscii <> 8 Then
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
		If Me.Cursor <> System.Windows.Forms.Cursors.Arrow Then Me.Cursor = System.Windows.Forms.Cursors.Arrow
	End Sub
End Class
