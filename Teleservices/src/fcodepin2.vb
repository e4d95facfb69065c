' Collects a numeric PIN for the professional card and records the outcome in the shared flags
' lectureOK and annuleCPS. The caller reads these flags after the dialog closes. Both buttons
' close with an OK result whether or not the read succeeded, so the flags, not DialogResult, carry
' the outcome. When the ini options allow, it also offers a ProSanteConnect sign-in that waits on
' a companion window and passes the choice to accesPSC.
Option Compare Text
Imports System.Windows.Forms
Imports TLSi_AssertionLibrary2
Partial Public Class fcodepin2
	Public autoriseMdp As Boolean = True
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim codepin As String = ""

		Cursor.Current = Cursors.WaitCursor
		' A blank or all-space entry is sent as vbNullString; otherwise the text goes through
		' untrimmed.
		If Trim(Text1.Text) = "" Then
			codepin = vbNullString
		Else
			codepin = Text1.Text
		End If
        lectureOK = lireCartePS_CodePin(codepin)
        If lectureOK Then
            ' annuleCPS is cleared only on success; a failed read leaves it unchanged and
            ' lectureOK False.
            annuleCPS = False
        End If
		Cursor.Current = Cursors.Default
		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

	Private Sub Command1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command1.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		If Me.Cursor <> System.Windows.Forms.Cursors.Arrow Then Me.Cursor = System.Windows.Forms.Cursors.Arrow
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		lectureOK = False
		annuleCPS = True
		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub


	Private Sub fcodepin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' The window's close box yields Cancel, which is treated like the cancel button; the
		' button handlers set OK first, so their flags are kept.
		If Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
			annuleCPS = True
		End If
		Me.Dispose()
	End Sub


	Private Sub fcodepin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Command1.Enabled = False
        lectureOK = False
        Label3.Text = Format(Now, "dddd dd MMMM yyyy")
		If autoriseMdp = False Then
			Command2.Visible = False
		End If
		' With PSC nonzero and no CIBA key, CIBA defaults to 1, so both sign-in buttons appear.
		If DeclareCS32.GetPrivateProfileInt("option", "PSC", 0, Filenameini) Then
			If DeclareCS32.GetPrivateProfileInt("option", "CIBA", 1, Filenameini) = 1 Then
				btPSC.Visible = True
				btCGU_PSC.Visible = True
			End If

		End If

	End Sub

	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		' Four characters are needed: "123" keeps validation disabled, "1234" enables it.
		If Len(Text1.Text) > 3 Then
			Command1.Enabled = True
		Else
			Command1.Enabled = False
		End If
	End Sub
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' Only codes 48 to 57, the digits, and 8, backspace, pass; anything else beeps and is
		' dropped by setting Chr(0) and Handled.
		If KeyAscii > 57 Or KeyAscii < 48 Then
			If KeyAscii <> 8 Then
				Beep()
				KeyAscii = 0
			End If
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
		If Me.Cursor <> System.Windows.Forms.Cursors.Arrow Then Me.Cursor = System.Windows.Forms.Cursors.Arrow
	End Sub

	Private Sub btCGU_PSC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCGU_PSC.Click
		Try
			Dim p As New Process()
			p.StartInfo.FileName = "https://dalneria.fr/download/contratLogicielIxraNixPSC.pdf"
			p.StartInfo.Arguments = ""
			p.EnableRaisingEvents = False
			If Not p.Start() Then

			End If
		Catch ex As Exception

		End Try
	End Sub

	Public Shared Sub authentifierProSanteConnectOuverture()
		Dim valeur As String = Space(255)
		' The return value is the count of characters copied, used to cut the padded buffer; the
		' licence RPPS key is the fallback.
		Dim longueur As Integer = gereBaseSqlDALNERIAModule.GetPrivateProfileString("MsSante", "nationalId", "", valeur, 255, structures_publiques_generalesVB.teleservices_dossier_patient.getConfigIniMsSante())
		valeur = Strings.Left(valeur, longueur)

		If valeur.Length = 0 Then
			valeur = Space(255)
			longueur = gereBaseSqlDALNERIAModule.GetPrivateProfileString("licence", "RPPS", "", valeur, 255, Filenameini)
			valeur = Strings.Left(valeur, longueur)
		End If
		' A 13-character value loses its last character, for example "1234567890123" becomes
		' "123456789012".
		If valeur.Length = 13 Then
			valeur = Strings.Left(valeur, 12)
		End If

		Dim oup As New OuverturePSC
		oup.TopMost = True
		oup.Show()
		' Polls every 200 ms while pumping messages until the window sets mode.
		While oup.mode = ""
			Application.DoEvents()
			System.Threading.Thread.Sleep(200)
		End While

        accesPSC.AuthentifierProSanteConnect(oup.codeAffiche, oup.mode, valeur, "")
		oup.Close()
	End Sub

	Private Sub btPSC_Click(sender As Object, e As EventArgs) Handles btPSC.Click
        ' Preset as unread and cancelled, so a failed sign-in leaves the form open; on success the
        ' caller must check accesPSC.connectePSC, since annuleCPS stays True.
        lectureOK = False
        annuleCPS = True
		authentifierProSanteConnectOuverture()
		If accesPSC.connectePSC Then
			Me.DialogResult = Windows.Forms.DialogResult.OK
			Me.Close()

		End If
		If accesPSC._tokenPrincipalPSC IsNot Nothing Then
		End If


	End Sub
End Class
