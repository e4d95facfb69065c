' Keeps screen layout in line and passes patient data to the Messagerie Santé program.
' Control_Taille_ante rescales the saved heights of seven zones in the main ini file
' (Filenameini), while HeightDropDownCombo and Mdi_resize_forms size controls and MDI children
' from the space that is left. The g_client_H/g_client_W globals and the enresize flag carry the
' resize state. load_MsOrdo reads the patient fields, writes them to msordo.ini through
' save_iniMSOrdo and starts the executable. unload_MsOrdo later waits for the document's process
' to end, closes that program and blanks the same ini keys, so it is meant to follow load_MsOrdo.
Partial Module Divers

	''-------------------------------------------------------
	''recalcule les hauteurs des zones visibles d'un écran
	''-------------------------------------------------------
	Public Sub Control_Taille_ante(ByRef myform As Form)
		Dim l_total As Integer
		Dim l_nb As Integer
		Dim l_visible As Integer
		Dim l_haut As Integer
		Dim l_pct As Integer
		Dim l_moyenne As Integer = 0
		Dim i As Short
		Dim l_cle As String

		' Any form not listed here leaves the ini untouched; the section and the visibility key
		' prefix depend on the form.
		Select Case myform.Name
			Case "Form3"
				appnameini = "consultation"
				l_cle = "CAv"
			Case "Form4ord"
				appnameini = "ordonnance"
				l_cle = "CAv"
			Case "Form2"
				appnameini = "dossier"
				l_cle = "av"
			Case Else
				Exit Sub
		End Select

		' First pass counts the visible zones (flag defaults to 1) and sums their stored heights
		' (default 14).
		For i = 0 To 6
			l_visible = GetPrivateProfileInt(appnameini, l_cle & Trim(CStr(i)), 1, Filenameini)
			If l_visible = 1 Then
				l_nb = l_nb + 1
				l_haut = GetPrivateProfileInt(appnameini, "ah" & Trim(CStr(i)), 14, Filenameini)
				l_total = l_total + l_haut
			End If
		Next

		If l_nb = 0 Then Exit Sub
		' A total of exactly 100 is taken as already being percentages.
		If l_total = 100 Then Exit Sub
		' A total no greater than 8 plus the visible count (for example two zones at 2 and 3,
		' total 5 ≤ 10) is too small to scale, so each visible zone gets an equal share, here 50.
		' This branch also covers a total of 0, so the division below never sees zero.
		If Not (l_total > 8 + l_nb) Then
			l_total = 100
			l_moyenne = CInt(l_total / l_nb)
		End If

		For i = 0 To 6
			l_visible = GetPrivateProfileInt(appnameini, l_cle & Trim(CStr(i)), 1, Filenameini)
			If l_visible = 1 Then
				l_haut = GetPrivateProfileInt(appnameini, "ah" & Trim(CStr(i)), 14, Filenameini)
				If l_haut < 1 Then l_haut = 1
				' Proportional case: three visible zones at 14 give a total of 42, so each becomes
				' CInt(1400/42) = 33. The clamp to 1 applies only in this pass, not to the
				' first-pass sum.
				l_pct = CInt(l_haut * 100 / l_total)
				If l_moyenne > 0 Then l_pct = l_moyenne
				l_haut = WritePrivateProfileString(appnameini, "ah" & Trim(CStr(i)), CStr(l_pct), Filenameini)
			Else
				' Hidden zones are written as 0 so that they take no height.
				l_haut = WritePrivateProfileString(appnameini, "ah" & Trim(CStr(i)), "0", Filenameini)
			End If
		Next
	End Sub

	Public Sub AccesDMP_WebPS()
		' Reselects the patient only when the DMP object holds a different one, and gives up if
		' that selection fails.
		If Not (DMP.Mobjet.patient = CDbl(identgene)) Then
			If Not DMP.dmpInterface.selectionnerPatientDMP(identgene, True) Then Exit Sub
		End If
		DMP.dmpInterface.accesDirectWebPs()
	End Sub

	''-------------------------------------------------------
	''controle la taille en hauteur des items d'une combo box
	''-------------------------------------------------------
	Public Sub HeightDropDownCombo(ByRef l_combo As ComboBox, ByVal l_height As Integer, ByVal l_pos As Integer)
		Dim i_hauteur As Integer
		Dim l_tail_item As Integer
		Dim l_new_height As Integer

		' Any error skips to the next statement, so a failure does not stop the resize.
		On Error GoTo Errtaille
		i_hauteur = l_combo.Items.Count
		'heuristiquement ne redimensionner que si > 8 items
		If i_hauteur < 9 Then
			Exit Sub
		End If

		l_tail_item = l_combo.Height

		' Uses the control's own height as the per-item height, with two extra rows.
		l_new_height = l_tail_item * (i_hauteur + 2)

		Dim haut As Integer
		Dim bas As Integer

		' haut is the room below the combo and bas works out to l_pos, the room above. The list is
		' capped at the larger of the two: with height 600, pos 100, combo 20 and 30 items, 640 is
		' capped at haut = 480.
		haut = l_height - (l_pos + l_combo.Height)
		bas = l_height - (haut + l_combo.Height)

		If haut > bas Then
			If l_new_height > haut Then
				l_new_height = haut
			End If
		Else

			If l_new_height > bas Then
				l_new_height = bas
			End If
		End If

		' The last argument asks the window to repaint after the move.
		Call MoveWindow(CInt(l_combo.Handle.ToInt32()), CInt(l_combo.Left), CInt(l_combo.Top), CInt(l_combo.Width), CInt(l_new_height), CInt((-1)))
		Exit Sub
Errtaille:
		Resume Next
	End Sub
	Public Sub Mdi_resize_forms()
		Dim l_tailletitre As Short
		Dim l_taillegauche As Short
		Dim lv_form As Form

		l_tailletitre = MDIForm1.MainMenu1.Height
		l_taillegauche = 0
		If MDIForm1.ToolStrip1.Visible Then
			' A toolstrip docked left or right takes width; any other dock adds to the vertical
			' offset.
			If MDIForm1.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left Or MDIForm1.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right Then
				If MDIForm1.ToolStrip1.Visible Then
					l_taillegauche = l_taillegauche + MDIForm1.ToolStrip1.Width
				End If
			Else
				If MDIForm1.ToolStrip1.Visible Then
					l_tailletitre = l_tailletitre + MDIForm1.ToolStrip1.Height
				End If
			End If
		End If

		If MDIForm1.Statusbar1.Visible Then
			l_tailletitre = l_tailletitre + MDIForm1.Statusbar1.Height
		End If

		' Five pixels are kept as a margin on each axis.
		g_client_H = MDIForm1.ClientRectangle.Height - l_tailletitre - 5
		g_client_W = MDIForm1.ClientRectangle.Width - l_taillegauche - 5

		' Marquer l'opération de redimensionnement pour chaque fenêtre enfant
		enresize = True
		Try
			' With no active child, no form is moved.
			If MDIForm1.ActiveMdiChild Is Nothing Then
			Else
				MDIForm1.ActiveMdiChild.Location = New System.Drawing.Point(0, 0)
				MDIForm1.ActiveMdiChild.Size = New Size(g_client_W, g_client_H)
				Dim l_form_active As Form = MDIForm1.ActiveMdiChild
				For Each lv_form In MDIForm1.MdiChildren
					Select Case lv_form.Name
						Case "fisiform"
						' The active form has already been sized, and "fisiform" is always left as
						' it is.
						Case l_form_active.Name
						Case Else
							lv_form.Location = New System.Drawing.Point(0, 0)
							lv_form.Size = New Size(g_client_W, g_client_H)
					End Select
				Next
			End If
		Catch ex As Exception
			''Erreur : formulaire non encore chargé
		End Try
		' Reached even after an error, because the Catch swallows it.
		enresize = False
	End Sub

	Sub save_iniMSOrdo(ByVal l_Nom As String, ByVal l_Prenom As String, ByVal l_date As String, ByVal l_Email As String)

		Dim l_buffer As String
		Dim l_lg As Integer
		Dim l_buffer1 As String
		Dim l_pathini As String

		l_buffer = Microsoft.VisualBasic.Space(255)
		' The length returned by the call trims the space-filled buffer; the folder comes from the
		' main ini.
		l_lg = GetPrivateProfileString("MsOrdo", "pathini", "c:\Depot\INI", l_buffer, 250, Filenameini)
		l_pathini = Microsoft.VisualBasic.Left(l_buffer, l_lg)
		l_pathini = l_pathini & "\" & "msordo.ini"

		' Empty arguments blank these keys, and unload_MsOrdo relies on this.
		l_lg = WritePrivateProfileString("Date", "Nom", l_Nom, l_pathini)
		l_lg = WritePrivateProfileString("Date", "Prenon", l_Prenom, l_pathini)
		l_lg = WritePrivateProfileString("Date", "dn", l_date, l_pathini)
		l_lg = WritePrivateProfileString("Date", "Email", l_Email, l_pathini)

	End Sub

	Function load_MsOrdo(ByVal l_ecran As String, Optional ByVal l_ident As Integer = 0) As Boolean

		Dim l_buffer As String
		Dim l_lg As Integer
		Dim l_RTFstring As String
		Dim l_Prenom As String
		Dim l_date As String
		Dim l_Email As String
		Dim l_retour As Boolean 'Long

		l_retour = False
		Try
			' Mode 2 asks first, with No as the default button, mode 3 sends without asking, and
			' any other mode returns False.
			Select Case g_MsOrdo
				Case 2
					Title = "Impression"
					Msg = "Envoyer par Messagerie Santé ?"
					DgDef = vbYesNo + vbQuestion + vbDefaultButton2

					Response = MsgBox(Msg, DgDef, Title)
					If Response = vbNo Then
						Exit Function
					End If
				Case 3
				Case Else
					Exit Function
			End Select

			'gestion du dossier
			l_buffer = Microsoft.VisualBasic.Space(255)
			l_RTFstring = Form2.nom.Text
			l_Prenom = Form2.Prenom.Text
			l_date = Form2.dnaiss.Text
			l_Email = Form2._Text_phone_4.Text

			' Starts from Form2's fields; letter and CRO screens replace only the email, while
			' Formflash rebuilds all four fields for l_ident.
			Select Case l_ecran
				Case "Form7cou", "courrier"
					l_Email = Form7cou.TextBox_mail.Text
				Case "Form8cro", "CRO", "cro"
					l_Email = Declaration.Form8cro.TextBox_mail.Text
				Case "Formflash"
					l_RTFstring = replace_new_rtf("nom", 0, 0, 0, l_ident, "")
					l_Prenom = replace_new_rtf("prenom", 0, 0, 0, l_ident, "")
					l_date = replace_new_rtf("dnaiss", 0, 0, 0, l_ident, "")
					l_Email = replace_new_rtf("telsup4", 0, 0, 0, l_ident, "")
				Case Else
			End Select
			save_iniMSOrdo(l_RTFstring, l_Prenom, l_date, l_Email)

			l_buffer = Microsoft.VisualBasic.Space(255)
			l_lg = GetPrivateProfileString("MsOrdo", "pathexe", "C:\Program Files (x86)\Messagerie Santé\Messagerie Santé.exe", l_buffer, 250, Filenameini)
			l_buffer = Microsoft.VisualBasic.Left(l_buffer, l_lg)

			' Set before the launch, so an exception from Process.Start returns False through the
			' Catch.
			load_MsOrdo = True
			Process.Start(l_buffer)
		Catch ex As Exception
			MsgBox("Erreur, impossible d'envoyer vers la Messagerie Santé")
			load_MsOrdo = False
			Exit Function
		End Try

	End Function

	Sub unload_MsOrdo(ByVal l_fichier As String)


		'Pour tester les fichiers ouverts et identifier sa vision
		Dim processStructure As System.Diagnostics.Process
		Dim processlist() As System.Diagnostics.Process
		Dim l_wind As Integer
		Dim l_RTFstring As String
		Dim l_result As Integer

		Select Case g_MsOrdo
			Case 2, 3
				'Ferme le doc dans msOrdo
				Try
					l_fichier = GetFileName(l_fichier)
					'si la fenetre exist : on continue à sauvegarder
					While True
						processlist = Process.GetProcesses()
						l_wind = -1
						For Each processStructure In processlist
							l_RTFstring = processStructure.ProcessName
							l_wind = l_RTFstring.IndexOf(l_fichier)
							If l_wind >= 0 Then Exit For
						Next

						' Pas de fichier ouvert : on sort
						If l_wind < 0 Then
							Exit While
						End If

					End While

				Catch ex As Exception

					MsgBox("Erreur, impossible d'ouvrir le fichier : " & l_fichier)

				End Try
				'ferme l'appli
				Try
					processlist = Process.GetProcesses()
					For Each processStructure In processlist
						' Closes only the first process with this exact name, through its main
						' window.
						If processStructure.ProcessName = "Messagerie Santé" Then
							processStructure.CloseMainWindow()
							Exit For
						End If
					Next
				Catch ex As Exception

					MsgBox("Erreur, impossible de fermer la Messagerie Santé")

				End Try
		End Select

		' Runs whatever g_MsOrdo is, so the patient data in msordo.ini is always cleared.
		save_iniMSOrdo("", "", "", "")

	End Sub

	Sub unload_MsOrdo_d(ByVal l_fichier As String)
		unload_MsOrdo(l_fichier)
	End Sub
End Module
