' Edits how one button is labelled, stored in a private profile (INI) file under the section
' posoecran, with keys suffixed by posoindex; both are set before the form opens. On load it reads
' affdebut and afffin and picks simple mode when afffin is empty, otherwise start/end composite
' mode. The key handlers keep only one mode's fields filled. OK writes affdebut, afffin and the
' displayed name nombouton back to the same file.
Option Strict Off
Option Explicit On
Friend Class renamebouton
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Cancelling resets the shared posonewbouton flag before closing; OK leaves it unchanged.
	''' </summary>
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		posonewbouton = False
		Me.Close()
	End Sub
	
	''' <summary>
	''' Any key in the simple field, even Backspace, clears both composite fields, so
	''' OKButton_Click, which tests debut first, never mixes the two modes.
	''' </summary>
	Private Sub debut_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles debut.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		debut2.Text = ""
		fin2.Text = ""
		' The character is written back unchanged; only a null character is swallowed.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Typing in a composite field clears the simple field, so OK falls through to the composite
	''' branch.
	''' </summary>
	Private Sub debut2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles debut2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		debut.Text = ""
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub fin2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles fin2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		debut.Text = ""
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub renamebouton_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		MyBase.Dispose()
	End Sub
	
	Private Sub renamebouton_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim Result As String = ""
		Dim ToSize As Short
		Dim ss1 As String = ""
		Dim ss2 As String = ""
		
		centerform(Me)
		ss1 = "afffin" & CStr(posoindex)
		Result = Space(250)
		' The API returns the count of characters copied into the 250-space buffer, and Left trims
		' the padding; a missing key yields the empty default and a count of 0.
		ToSize = GetPrivateProfileString(posoecran, ss1, "", Result, 250, posoFileName)
		ss1 = Microsoft.VisualBasic.Left(Result, ToSize)

		ss2 = "affdebut" & CStr(posoindex)
		Result = Space(250)
		ToSize = GetPrivateProfileString(posoecran, ss2, "", Result, 250, posoFileName)
		ss2 = Microsoft.VisualBasic.Left(Result, ToSize)

		' For example, afffin "5" and affdebut "2" select composite mode with debut2 "2" and fin2
		' "5"; with no afffin, affdebut goes into debut.
		If ss1 = "" Then
			Optionlib(0).Checked = True
			debut.Enabled = True
			debut2.Enabled = False
			fin2.Enabled = False
			debut.Text = ss2
		Else
			Optionlib(1).Checked = True
			debut.Enabled = False
			debut2.Enabled = True
			fin2.Enabled = True
			debut2.Text = ss2
			fin2.Text = ss1
		End If
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Dim sdebut As String = ""
		Dim sfin As String = ""
		Dim snombouton As String = ""
		Dim ss1 As String = ""
		
		If debut.Text <> "" Then
			sdebut = debut.Text
			snombouton = sdebut
		Else
			sdebut = debut2.Text
			sfin = fin2.Text
			' With debut2 "2" and fin2 "5" the stored name becomes "2 x 5".
			snombouton = sdebut & " x " & sfin
		End If
		
		' If both parts are empty, or the second composite part is empty, nothing is written and
		' the dialog stays open. Simple mode writes an empty afffin, so the next load picks simple mode.
		If debut.Text <> "" Or sfin <> "" Then
			ss1 = "affdebut" & CStr(posoindex)
			WritePrivateProfileString(posoecran, ss1, sdebut, posoFileName)

			ss1 = "afffin" & CStr(posoindex)
			WritePrivateProfileString(posoecran, ss1, sfin, posoFileName)


			ss1 = "nombouton" & CStr(posoindex)
			WritePrivateProfileString(posoecran, ss1, snombouton, posoFileName)
			
			If debut.Text = "" Then
				MsgBox("Ce bouton doit etre dirigé vers un écran de chiffre, ' x ' représentant un chiffre à déterminer en créant la posologie", MsgBoxStyle.OkOnly)
			End If
			Me.Close()
		End If
	End Sub
	
	Private Sub Option1_Click()
		
	End Sub
	
	Private Sub Optionlib_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionlib.CheckedChanged
		' Both radio buttons raise CheckedChanged on a switch; only the newly checked one acts,
		' and its index in the Optionlib array picks which fields are editable. Text in the
		' disabled fields is kept.
		If eventSender.Checked Then
			Dim Index As Short = Optionlib.GetIndex(eventSender)
			If Index = 0 Then
				debut.Enabled = True
				debut2.Enabled = False
				fin2.Enabled = False
			Else
				debut.Enabled = False
				debut2.Enabled = True
				fin2.Enabled = True
			End If
		End If
	End Sub
End Class
