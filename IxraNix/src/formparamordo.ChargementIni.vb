' Fills the prescription settings form from INI files and global variables. Each value is read
' with GetPrivateProfileString or GetPrivateProfileInt, mostly from Filenameini and once from
' g_posoFileName, then turned into a check state, combo selection, caption or rich-text preview.
' The shared appnameini variable chooses the INI section: it holds "ordonnance" for most reads and
' switches to "option" near the end. vinload is True while the controls are filled and is reset to
' False at the end. Runtime errors do not stop loading; the failing statement is skipped and its
' control keeps its previous state.
Imports System.Drawing.Printing

Partial Friend Class formparamordo
    Inherits System.Windows.Forms.Form
	Public Sub loadini()

		' Any runtime error jumps to erreur, whose Resume Next continues after the failing
		' statement, so a bad key or an invalid control value only skips that one step.
		On Error GoTo erreur


		' Raised before any control is changed and cleared just before the method exits.
		vinload = True
        loadIni_OrdoStruct()

		Dim i As String
        Dim j, k, Stmp As String
		Dim ret As Integer
		Dim idx As Object

        ' The API writes the value and a null terminator into this 255-space buffer. Trim removes
        ' the padding and Left drops the final character, the terminator. With the default, "9" &
        ' null & spaces becomes "9".
        i = Space(255)
        ret = DeclareCS32.GetPrivateProfileString("préférences", "nbreposo", "9", i, 255, g_posoFileName)
        i = Trim(i)
        nposo.Text = Strings.Left(i, Len(i) - 1)

		appnameini = "ordonnance"
        If g_posoauto Then
            checkposoauto.Checked = True
        Else
            checkposoauto.Checked = False
        End If


		i = Space(255)
		ret = DeclareCS32.GetPrivateProfileString(appnameini, "supordoold", "yes", i, 255, Filenameini)
		' ret is the number of characters copied, so Left keeps exactly the value without the
		' terminator or padding. A missing key gives "yes", which checks the box.
		i = Strings.Left(i, ret)
		If i = "yes" Then
			Check15.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check15.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If

		ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "queconsultant", 0, Filenameini)
		' GetPrivateProfileInt returns a number; the comparison with "1" works through VB's
		' implicit string-to-number conversion, as in the similar tests below.
		If ret = "1" Then
			Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If


		ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "sansconsultant", 0, Filenameini)
		If ret = "1" Then
			Check2.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If


		Check8.Visible = True
		ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "reprint", 1, Filenameini)
		' The integer goes straight into CheckState: 0 unchecks, 1 checks, 2 is indeterminate. A
		' value outside 0–2 raises an error that the handler skips.
		Check8.CheckState = ret


		Check4.Visible = True
		ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "panel_nbrO", 1, Filenameini)
		Check4.CheckState = ret

		CheckAanteo(0).Visible = False
		ComboZone.Visible = True
		LabelZone.Visible = True
		' The four entries are added in this order, so the stored tjsante value is their index. A
		' value above 3 makes SelectedIndex fail, and the combo stays unselected.
		ComboZone.Items.Add(FlashScreen.ChargerRessource(191))
		ComboZone.Items.Add(FlashScreen.ChargerRessource(364))
		ComboZone.Items.Add(FlashScreen.ChargerRessource(365))
		ComboZone.Items.Add(FlashScreen.ChargerRessource(376))

		ret = DeclareCS32.GetPrivateProfileInt(appnameini, "tjsante", 0, Filenameini)
		ComboZone.SelectedIndex = ret

		ret = DeclareCS32.GetPrivateProfileInt(appnameini, "identflash", 0, Filenameini)
		loadcomboflash(Comboresume, ret)
		' The "- Aucun -" entry with value 0 is added after the list is filled, so it is the last
		' item. Only a stored id of 0 selects it here.
		Comboresume.Items.Add(New ValueDescriptionPair(0, "- Aucun -"))

		If ret = 0 Then
			Comboresume.SelectedIndex = Comboresume.Items.Count - 1
		End If

		ret = DeclareCS32.GetPrivateProfileInt(appnameini, "saveauto", 0, Filenameini)
		If ret = "1" Then
			CheckAanteo(1).CheckState = System.Windows.Forms.CheckState.Checked
		Else
			CheckAanteo(1).CheckState = System.Windows.Forms.CheckState.Unchecked
		End If


		' All seven boxes are cleared first; then each key CAv0 to CAv6 that reads 1 checks its
		' box. The default is 1, so a missing key leaves the box checked.
		_Checkanteo_0.Checked = False
		_Checkanteo_1.Checked = False
		_Checkanteo_2.Checked = False
		_Checkanteo_3.Checked = False
		_Checkanteo_4.Checked = False
		_Checkanteo_5.Checked = False
		_Checkanteo_6.Checked = False

		For idx = 0 To 6
			ret = DeclareCS32.GetPrivateProfileInt(appnameini, "CAv" & Trim(idx), 1, Filenameini)
			If ret = 1 Then
				Select Case idx
					Case 0
						_Checkanteo_0.Checked = True
					Case 1
						_Checkanteo_1.Checked = True
					Case 2
						_Checkanteo_2.Checked = True
					Case 3
						_Checkanteo_3.Checked = True
					Case 4
						_Checkanteo_4.Checked = True
					Case 5
						_Checkanteo_5.Checked = True
					Case 6
						_Checkanteo_6.Checked = True
				End Select
			End If
		Next idx


		ret = DeclareCS32.GetPrivateProfileInt(appnameini, "antefocus", 0, Filenameini)
		If ret = 1 Then
			CheckAantefocus.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			CheckAantefocus.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		Checkrester.Visible = True
		' The default is passed as the string "0" and converted to the integer parameter.
		ret = DeclareCS32.GetPrivateProfileInt(appnameini, "standante", "0", Filenameini)
		If ret = 1 Then
			Checkrester.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Checkrester.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		For idx = 0 To 2
			j = Space(255)
			' Font name and size are stored per header (formatFont0..2, formatSize0..2), with
			' defaults "MS sans Serif" and 8 points.
			ret = DeclareCS32.GetPrivateProfileString(appnameini, "formatFont" & Trim(idx), "MS sans Serif", j, 255, Filenameini)
			j = Strings.Left(j, ret)
			RichTextBox(idx).Font = New System.Drawing.Font(j, DeclareCS32.GetPrivateProfileInt(appnameini, "formatSize" & Trim(idx), 8, Filenameini))

			j = Space(1000)
            ' The stored RTF is limited to 1000 characters. Text and Rtf are both emptied before
            ' it is handed to add_richtextbox, and only a non-empty value is used.
            ret = DeclareCS32.GetPrivateProfileString(appnameini, "formatTEXTRTF" & Trim(idx), " ", j, 1000, Filenameini)
            j = Strings.Left(j, ret)
            If j <> "" Then
                RichTextBox(idx).Text = ""
                RichTextBox(idx).Rtf = ""
                Call Function_Renamed.add_richtextbox(RichTextBox(idx), j, "", True, 0, 0)
            End If
		Next idx
		' Whatever was loaded, each header's plain text is forced to its fixed label. Stored
		' content survives only if its text already equals that label.
		If RichTextBox(0).Text <> "PRESCRIPTION" Then
			RichTextBox(0).Text = "PRESCRIPTION"
		End If
		If RichTextBox(1).Text <> "POSOLOGIE" Then
			RichTextBox(1).Text = "POSOLOGIE"
		End If
		If RichTextBox(2).Text <> "ORDONNANCE" Then
			RichTextBox(2).Text = "ORDONNANCE"
		End If
		For idx = 0 To 2
			' formatRTF0..2 set the three Checkformat boxes in the same index order as the
			' RichTextBox headers.
			ret = DeclareCS32.GetPrivateProfileInt(appnameini, "formatRTF" & Trim(idx), 0, Filenameini)
			If ret = "1" Then
				Checkformat(idx).CheckState = System.Windows.Forms.CheckState.Checked
			Else
				Checkformat(idx).CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
		Next idx

		ret = DeclareCS32.GetPrivateProfileInt(appnameini, "formatIMPordo", 0, Filenameini)
		If ret = "1" Then
			Checkimp.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Checkimp.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If

        ' -1 is VB's True, so this tests a Boolean held as a number; vordopoid and
        ' Varconsultantordo below follow the same rule.
        If g_sautposo = -1 Then
            Checksautposo.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Checksautposo.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        ' In "yes" mode the button captions show the paper size, and Tag records "A4" or "A5" from
        ' g_ordo_A4 and g_ordoA_A4. Otherwise the captions are plain and Tag is not touched.
        If vordottxdef = "yes" Then
            If g_ordo_A4 Then
                Command1.Tag = "A4"
                Command1.Text = "Modifier  (A4 - 2/2)"
            Else
                Command1.Tag = "A5"
                Command1.Text = "Modifier  (A5 - 2/1)"
            End If
            If g_ordoA_A4 Then
                Command3.Tag = "A4"
                Command3.Text = "Modifier  (A4 - 2/2)"
            Else
                Command3.Tag = "A5"
                Command3.Text = "Modifier  (A5 - 2/1)"
            End If
        Else
            Command1.Text = "Modifier"
            Command3.Text = "Modifier"
        End If

        i = Space(255)
        ret = DeclareCS32.GetPrivateProfileString(appnameini, "msg", "1", i, 255, Filenameini)
        i = Strings.Left(i, ret)
        If i = "1" Then
            Check6.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Check6.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


		i = Space(255)
		' colormsg holds an OLE colour number as text, converted implicitly for FromOle. An empty
		' value keeps the panel's current colour; a non-numeric one raises an error that is
		' skipped.
		ret = DeclareCS32.GetPrivateProfileString(appnameini, "colormsg", "", i, 255, Filenameini)
		i = Strings.Left(i, ret)
		If i <> "" Then

            SSPanel7.BackColor = System.Drawing.ColorTranslator.FromOle(i)
		End If


		If vordopoid = -1 Then
			Check12.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check12.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' A missing agemax shows 15.
        ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "agemax", "15", Filenameini)
        Text_age.Text = ret

		' A positive moismax checks the box and shows the stored number; for example, 12 gives a
		' checked box and "12". Zero or missing unchecks it and shows 7. moiscum below works the
		' same way with 3.
		ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "moismax", "0", Filenameini)
		If ret > 0 Then
            Check_mois.CheckState = System.Windows.Forms.CheckState.Checked
            Combo_mois.Text = ret
        Else
            Check_mois.CheckState = System.Windows.Forms.CheckState.Unchecked
            Combo_mois.Text = "7"
        End If

        ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "moiscum", "0", Filenameini)
        If ret > 0 Then
            Check_Tmois.CheckState = System.Windows.Forms.CheckState.Checked
			Combo_Tmois.Text = ret
		Else
            Check_Tmois.CheckState = System.Windows.Forms.CheckState.Unchecked
            Combo_Tmois.Text = "3"
		End If

		Stmp = Space(255)
		ret = DeclareCS32.GetPrivateProfileString(appnameini, "Bizone", "no", Stmp, 255, Filenameini)
		Stmp = Strings.Left(Stmp, ret)

		' Bizone "yes" selects the first item of Combo6 and enables Combo7; anything else selects
		' the second item and disables Combo7. Both combos need at least two items.
		If Stmp = "yes" Then
			Combo6.SelectedIndex = 0
			Combo7.Enabled = True
		Else
			Combo6.SelectedIndex = 1
			Combo7.Enabled = False
		End If


		Stmp = Space(255)
		ret = DeclareCS32.GetPrivateProfileString(appnameini, "BZ", "no", Stmp, 255, Filenameini)
		Stmp = Strings.Left(Stmp, ret)

		' BZ sets Combo7's selection even while Combo7 is disabled, so the choice is ready if
		' Bizone is turned on.
		If Stmp = "yes" Then
			Combo7.SelectedIndex = 0
		Else
			Combo7.SelectedIndex = 1
		End If

		Stmp = Space(255)
		' The rmo and nonrmo texts default to "R" and "HR" when their keys are missing.
		ret = DeclareCS32.GetPrivateProfileString(appnameini, "rmo", "R", Stmp, 255, Filenameini)
		Stmp = Strings.Left(Stmp, ret)

        Text9.Text = Stmp
        Stmp = Space(255)
        ret = DeclareCS32.GetPrivateProfileString(appnameini, "nonrmo", "HR", Stmp, 255, Filenameini)
        Stmp = Strings.Left(Stmp, ret)
        Text14.Text = Stmp

        ' The two option buttons mirror vordottxdef, the same flag that chose the button captions
        ' above.
        If vordottxdef = "yes" Then
            Option5.Checked = True
            Option4.Checked = False
        Else
            Option5.Checked = False
            Option4.Checked = True
        End If


        ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "ActiverListeOrdo", 0, Filenameini)
        If ret = "1" Then
            CheckBox_ActiverListeOrdo.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CheckBox_ActiverListeOrdo.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "ActiverRGPD", 0, Filenameini)
        If ret = "1" Then
            CheckBox_RGPD.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CheckBox_RGPD.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Stmp = Space(600)
        ret = DeclareCS32.GetPrivateProfileString("ordonnance", "textRGPD", "", Stmp, 600, Filenameini)
        Stmp = Strings.Left(Stmp, ret)
        ' An INI value holds a single line, so line breaks in the RGPD text are stored as the two
        ' characters \n and turned back into CRLF here. TextMedEx below gets no such conversion.
        TextBoxRGPD.Text = Stmp.Replace("\n", vbCrLf)


        Stmp = Space(600)
        ret = DeclareCS32.GetPrivateProfileString("ordonnance", "TextMedEx", "", Stmp, 600, Filenameini)
        Stmp = Strings.Left(Stmp, ret)
        TextBoxMedEx.Text = Stmp

        Text29.Text = Vsepaposo
        Text42.Text = Vsepaposo2
        If g_num_medic Then
            Check19.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Check19.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If g_save_num_medic Then
            Check20.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Check20.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


        If Varconsultantordo = -1 Then
            Check11.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Check11.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If g_ttes_ordo Then
            Check18.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Check18.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


		ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "ViewLinkObj", 0, Filenameini)

		If ret = "1" Then
			Check3.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If


		' A g_nbs_ordo of zero selects the first option. Any other value selects the second option
		' and shows that number in Text38.
		If g_nbs_ordo = 0 Then
            Option24(0).Checked = True

        Else
            Option24(1).Checked = True
            Text38.Text = g_nbs_ordo
        End If

		' g_gestionum only enables or disables the three numbering boxes. g_souche and g_format
		' are shown either way.
		If g_gestionum Then
            SSCheck11.Checked = True
            Text39.Enabled = True
            Text40.Enabled = True
            Text41.Enabled = True
        Else
            Text39.Enabled = False
            Text40.Enabled = False
            Text41.Enabled = False
            SSCheck11.Checked = False
        End If
        Text39.Text = g_souche
        Text41.Text = g_format

        appnameini = "ordonnance"
        Stmp = Space(255)
		' The counter is read from the "ordonnance" section, so appnameini is reset to it first; a
		' missing key shows "1".
		ret = DeclareCS32.GetPrivateProfileString(appnameini, "numero", "1", Stmp, 255, Filenameini)
		Stmp = Strings.Left(Stmp, ret)
        Text40.Text = Trim(Stmp)


        ' From here appnameini is "option", so the label keys below are read from that section.
        appnameini = "option"
        ' Each label is first reset to the caption held in its Tag, then replaced only when a
        ' non-empty LibAnte0..6 value exists.
        _Checkanteo_0.Text = _Checkanteo_0.Tag
        _Checkanteo_1.Text = _Checkanteo_1.Tag
        _Checkanteo_2.Text = _Checkanteo_2.Tag
        _Checkanteo_3.Text = _Checkanteo_3.Tag
        _Checkanteo_4.Text = _Checkanteo_4.Tag
        _Checkanteo_5.Text = _Checkanteo_5.Tag
        _Checkanteo_6.Text = _Checkanteo_6.Tag

        For idx = 0 To 6
            k = Space(255)
            j = "LibAnte" & idx
            ' The buffer holds 255 characters, but only 250 are offered to the API.
            ret = DeclareCS32.GetPrivateProfileString(appnameini, j, "", k, 250, Filenameini)
            k = Strings.Left(k, ret)
            If k <> "" Then
                Select Case idx
                    Case 0
                        _Checkanteo_0.Text = k
                    Case 1
                        _Checkanteo_1.Text = k
                    Case 2
                        _Checkanteo_2.Text = k
                    Case 3
                        _Checkanteo_3.Text = k
                    Case 4
                        _Checkanteo_4.Text = k
                    Case 5
                        _Checkanteo_5.Text = k
                    Case 6
                        _Checkanteo_6.Text = k
                End Select
            End If
        Next idx


        For idx = 0 To 2
            Dim TitreTMP As String = ""
            Dim t_ligne As String = ""
            Dim RichTMP As String


            Stmp = Space(1000)
            ' formatsep0..2 hold saved RTF templates for the date title, the exempting-condition
            ' header and the diseases header. A saved template goes to Replaceword with the label
            ' text and the keyword for that index.
            ret = DeclareCS32.GetPrivateProfileString("ordonnance", "formatsep" & Trim(idx), "", Stmp, 1000, Filenameini)
            Stmp = Strings.Left(Stmp, ret)
            Select Case idx
                Case 0                 'Format titre
                    RichTMP = FlashScreen.ChargerRessource(289) & "jj/MM/aaaa"
                    If Stmp <> "" Then
                        t_ligne = Replaceword(Stmp, RichTMP, "FORMATSEP")
                    Else
                        ' The built-in fallback is bold, underlined Arial in colour-table entry 1
                        ' (0,128,0) over highlight entry 2 (white). \fs counts half-points, so
                        ' fs24 is 12 pt, and fs22 in the other two cases is 11 pt.
                        t_ligne = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Arial;}}{\colortbl ;\red0\green128\blue0;\red255\green255\blue255;}\viewkind4\uc1\pard\cf1\highlight2\lang1036\ul\b\fs24             " & RichTMP & "            \par}"

                    End If
                Case 1
                    RichTMP = "Affection exonerante"
                    If Stmp <> "" Then
                        t_ligne = Replaceword(Stmp, RichTMP, "Affection")
                    Else
                        t_ligne = "{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil\fcharset0 Arial;}}{\colortbl ;\red0\green128\blue0;\red255\green255\blue255;}\viewkind4\uc1\pard\cf1\highlight2\lang1036\ul\b\fs22                  " & RichTMP & "                 \par}"""
                    End If
                Case 2
                    RichTMP = FlashScreen.ChargerRessource(169)
                    If Stmp <> "" Then
                        t_ligne = Replaceword(Stmp, RichTMP, "Maladies")
                    Else
                        t_ligne = "{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil\fcharset0 Arial;}}{\colortbl ;\red0\green128\blue0;\red255\green255\blue255;}\viewkind4\uc1\pard\cf1\highlight2\lang1036\ul\b\fs22                  " & RichTMP & "                 \par}"""
                    End If
            End Select

            ' The preview is emptied before the template is handed to add_richtextbox.
            RichTextBoxsep(idx).Text = ""
            Call Function_Renamed.add_richtextbox(RichTextBoxsep(idx), t_ligne, "", True, 0, 0)
        Next
        ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "Checkformatsep", 0, Filenameini)
        ' Checkformatsep shows or hides all three previews and the shape together, and enables
        ' Checkicosep only when set.
        If ret = "1" Then
            Checkformatsep.CheckState = System.Windows.Forms.CheckState.Checked
            RichTextBoxsep(0).Visible = True
            RichTextBoxsep(1).Visible = True
            RichTextBoxsep(2).Visible = True
            shapesep.Visible = True
            Checkicosep.Enabled = True
        Else
            Checkformatsep.CheckState = System.Windows.Forms.CheckState.Unchecked
            RichTextBoxsep(0).Visible = False
            RichTextBoxsep(1).Visible = False
            RichTextBoxsep(2).Visible = False
            shapesep.Visible = False
            Checkicosep.Enabled = False
        End If

        ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "Checkicosep", 0, Filenameini)
        If ret = "1" Then
            Checkicosep.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Checkicosep.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ret = DeclareCS32.GetPrivateProfileInt("ordonnance", "CheckTcomp", 0, Filenameini)
        ' CheckTcomp is only ever checked here; a 0 leaves its current state unchanged.
        If ret = 1 Then
            CheckTcomp.CheckState = System.Windows.Forms.CheckState.Checked
        End If

		' The tab's background is matched to the form's. Loading ends by clearing vinload and
		' setting btOK.Tag to False.
		SSTab3.BackColor = Me.BackColor
		vinload = False
		btOK.Tag = False
        Exit Sub
erreur:
        ' Resumes at the statement after the one that failed, so the remaining settings still
        ' load.
        Resume Next
    End Sub
End Class
