' Edits one button's settings in a profile file. On load it reads the screen name and the button's
' name, value, unit and target screen from section posoecran, using keys suffixed with posoindex,
' and it fills the target list from every numbered screen section. A button named ">>" switches
' the dialog into a new-screen mode that hides the button fields. OK writes the value, unit,
' target and screen name back to that section. Cancel only copies its Tag to poso.Tag before
' closing.
Imports VB = Microsoft.VisualBasic

Friend Class propriétébouton
	Inherits System.Windows.Forms.Form
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click

		' poso.Tag receives this button's Tag, which the load handler sets to "annuler ecran" in
		' new-screen mode.
		poso.Tag = CancelButton_Renamed.Tag
		Me.Close()
		
	End Sub
	
	
	Private Sub propriétébouton_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
	End Sub

    Private Sub propriétébouton_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim d, TailleRetour As Short
        Dim e, retour As String
        Dim f, celui As Short
        Dim i As Integer
        MODUL_MP.centerform(Me)

        ' The unit field is shown only when posoecran equals "ecran" plus the number stored under
        ' configuration/menunité; for example, 3 gives "ecran3".
        i = GetPrivateProfileInt("configuration", "menunité", 0, posoFileName)
        If posoecran = "ecran" & CStr(i) Then
            unitébouton.Visible = True
            e = "unité" & CStr(posoindex)
            ' GetPrivateProfileString fills the 250-space buffer and returns the length it copied,
            ' so Left strips the padding. The same pattern repeats below.
            retour = Space(250)
            TailleRetour = GetPrivateProfileString(posoecran, e, "", retour, 250, posoFileName)
            unitébouton.Text = VB.Left(retour, CInt(TailleRetour))
        Else
            unitébouton.Visible = False
            unitébouton.Text = ""
        End If

        'determine le nom de l'ecran
        retour = Space(250)
        TailleRetour = GetPrivateProfileString(posoecran, "nom", "", retour, 250, posoFileName)
        ecran.Text = VB.Left(retour, CInt(TailleRetour))

        'nom du bouton
        e = "nombouton" & CStr(posoindex)
        retour = Space(250)
        TailleRetour = GetPrivateProfileString(posoecran, e, "", retour, 250, posoFileName)
        nombouton.Text = VB.Left(retour, CInt(TailleRetour))


        ' Any name other than ">>" edits an existing button with screen and name locked; ">>"
        ' takes the new-screen branch.
        If nombouton.Text <> ">>" Then
            e = "valeur" & CStr(posoindex)
            retour = Space(250)
            TailleRetour = GetPrivateProfileString(posoecran, e, "", retour, 250, posoFileName)
            valeurbouton.Text = VB.Left(retour, CInt(TailleRetour))
            Me.Text = "Propriété du bouton - Posologie"
            Label3.Text = "Sur l'écran"
            Label1.Text = "Nom du bouton"
            ecran.Enabled = False 'ecran  portant le bouton
            nombouton.Enabled = False
            Labunité.Visible = False
        Else
            'nouvel ecran
            Me.Text = "Nouvel écran - Posologie"
            CancelButton_Renamed.Tag = "annuler ecran"
            Label1.Visible = False
            nombouton.Visible = False
            Label2.Visible = False
            Label2.Visible = False
            Labunité.Visible = False
            valeurbouton.Visible = False
            valeurbouton.Text = ""

        End If

        'ecran suivant
        e = "versecran" & CStr(posoindex)
        celui = GetPrivateProfileInt(posoecran, e, 0, posoFileName)
        f = GetPrivateProfileInt("configuration", "nbrecran", 0, posoFileName)
        ' The loop runs from 0 to nbrecran inclusive and skips sections with an empty name. Each
        ' item keeps its screen number d as Value.
        For d = 0 To f
            e = "ecran" & CStr(d)
            retour = Space(250)
            TailleRetour = GetPrivateProfileString(e, "nom", "", retour, 250, posoFileName)
            If VB.Left(retour, CInt(TailleRetour)) <> "" Then versecran.Items.Add(New Declaration.ValueDescriptionPair(CObj(d), VB.Left(retour, CInt(TailleRetour))))
        Next d

        e = "ecran" & CStr(celui)
        TailleRetour = GetPrivateProfileInt(e, "nbrbouton", 0, posoFileName)
        ' The stored target is preselected only if that screen's nbrbouton is nonzero. Otherwise
        ' nothing is selected, and OK will not save until the user picks one.
        If TailleRetour <> 0 Then
            For i = 0 To versecran.Items.Count - 1
                If CInt(CType(versecran.Items(i), Declaration.ValueDescriptionPair).Value) = celui Then versecran.SelectedIndex = i 'ecran vers lequel pointe le bouton
            Next i
        End If

    End Sub


	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Dim e As String
		
        ' With no target chosen, the dialog stays open and nothing is written.
        If versecran.Text = "" Then Exit Sub
		
		e = "valeur" & CStr(posoindex)
		WritePrivateProfileString(posoecran, e, valeurbouton.Text, posoFileName)
		
		e = "unité" & CStr(posoindex)
		WritePrivateProfileString(posoecran, e, unitébouton.Text, posoFileName)
		
		
        e = "versecran" & CStr(posoindex)
        ' The saved target is the screen number held in the item's Value, written as text, for
        ' example "4".
        Dim chaine As String = CStr(CType(versecran.SelectedItem, Declaration.ValueDescriptionPair).Value)
        WritePrivateProfileString(posoecran, e, chaine, posoFileName)

        ' An empty screen name falls back to the section name itself.
        If ecran.Text = "" Then ecran.Text = posoecran
        WritePrivateProfileString(posoecran, "nom", ecran.Text, posoFileName)
		
		Me.Close()
		
	End Sub


    Private Sub valeurbouton_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles valeurbouton.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Keys.D0 to D9 match the codes of '0' to '9', and 44 is the comma. Any other key except
        ' Backspace becomes 0 and is marked handled, so the box ignores it.
        If (KeyAscii < System.Windows.Forms.Keys.D0 Or KeyAscii > System.Windows.Forms.Keys.D9) And KeyAscii <> System.Windows.Forms.Keys.Back And KeyAscii <> 44 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
End Class
