''' <summary>
''' Fills the biology result list from BioTab and colours each row against its reference range, and
''' provides small string helpers for numeric checks, SQL quoting and database nulls. RechargeTab
''' reads the value, unit and reference bounds of each entry at its indexParcoursLie position and
''' adds one list row for each entry. It then calls RendreBo on the form and shows the list again.
''' ModeRec enables or disables the form's navigation and renewal controls according to the
''' ModifOldPresc flag.
''' </summary>
Module Bio_module
	
	Public Sub RechargeTab()
		Dim l As Object
		Dim Libel As String
		Dim Valeur As String
		Dim Unite As String
		Dim RefLow As String
		Dim RefHigh As String
		Dim Comment As String
		Dim Texte As String
		Dim lStat As Object
		Dim valeurNumerique As Boolean
		Dim refBasseNumerique As Boolean
		Dim refHauteNumerique As Boolean
		Dim valeurNb As Double
		Dim refBasseNb As Double
		Dim refHauteNb As Double
		
		valeurNumerique = refBasseNumerique <> refHauteNumerique
		
		Libel = ""
		Valeur = ""
		Unite = ""
		RefLow = ""
		RefHigh = ""
		Comment = ""
		Texte = ""
		
		' The list stays hidden while it is cleared and refilled, and is shown again at the end.
		My.Forms.Bio_Form.FisiOldPresc.Visible = False
		
		lStat = 0
		My.Forms.Bio_Form.FisiOldPresc.Items.Clear()
		For l = 0 To (BioTab.Count - 1)
			
			' Entries whose Etat is "S" or "AS" get no row; they jump straight past the per-row
			' reset.
			If (BioTab(l).Etat = "S" Or BioTab(l).Etat = "AS") Then GoTo SUITE
			
			Libel = BioTab(l).variable.libelleVariable
			Valeur = BioTab(l).variable.uniteVariable(BioTab(l).indexParcoursLie).valeurVariable
			If IsNumeric(Valeur) Then
				valeurNumerique = True
				valeurNb = Convert.ToDouble(Valeur)
			End If
			
			Unite = BioTab(l).variable.uniteVariable(BioTab(l).indexParcoursLie).uniteVariable
			
			RefLow = BioTab(l).variable.uniteVariable(BioTab(l).indexParcoursLie).lowRef
			If IsNumeric(RefLow) Then
				refBasseNumerique = True
				refBasseNb = Convert.ToDouble(RefLow)
			End If
			
			RefHigh = BioTab(l).variable.uniteVariable(BioTab(l).indexParcoursLie).highRef
			If IsNumeric(RefHigh) Then
				refHauteNumerique = True
				refHauteNb = Convert.ToDouble(RefHigh)
			End If
			Comment = BioTab(l).Comment
			
			With My.Forms.Bio_Form.FisiOldPresc.Items.Add(Libel)
				.SubItems.add(Valeur)
				.SubItems.add(Unite)
				.SubItems.add(RefLow)
				.SubItems.add(RefHigh)
				.SubItems.add(Comment)
				
				' A row is coloured only when the value and both bounds parsed as numbers and the
				' low bound is strictly below the high one; otherwise it keeps the default colour.
				If (refHauteNumerique And refBasseNumerique And valeurNumerique) Then
					
					
					If (refBasseNb < refHauteNb) Then
						
						' Both bounds are inclusive. For example, with low 3.5 and high 5, a value
						' of 5 gets the in-range colour, 5.1 gets the above-range colour and 3.4
						' gets light blue.
						If ((valeurNb <= refHauteNb) And (valeurNb >= refBasseNb)) Then .BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFC0)
						If (valeurNb > refHauteNb) Then .BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0FF) Else If (valeurNb < refBasseNb) Then .BackColor = System.Drawing.Color.LightBlue
						
					End If
					
				End If
			End With
			
			' The parsed numbers and flags are reset after each row, so the next row is never
			' compared using values left over from this one.
			valeurNb = 0
			valeurNumerique = False
			
			refBasseNb = 0
			refBasseNumerique = False
			
			refHauteNb = 0
			refHauteNumerique = False
			
SUITE: 
		Next l
		
		l_FisiOldPresc_sel = False
		
		My.Forms.Bio_Form.RendreBo()
		
		My.Forms.Bio_Form.FisiOldPresc.Visible = True
	End Sub
	
	Function CNumerique(ByRef chaine As String) As Boolean
		
		Dim i As Short
		Dim lettre As String
		
		' A blank or all-space string never sets the result, so the function returns False. Digits
		' are accepted anywhere, and "+" or "-" only as the first character.
		If Trim(chaine) <> "" Then
			For i = 1 To Trim(CStr(Len(chaine)))
				lettre = Mid(chaine, i, 1)
				If lettre = "0" Or lettre = "1" Or lettre = "2" Or lettre = "3" Or lettre = "4" Or lettre = "5" Or lettre = "6" Or lettre = "7" Or lettre = "8" Or lettre = "9" Then  
					
				Else
					If (i = 1) And ((lettre = "+") Or (lettre = "-")) Then
						
					Else
						CNumerique = False
						Exit Function
					End If
				End If
				
				CNumerique = True
			Next i
			
		End If
		
	End Function
	
	''' <summary>
	''' Replaces each apostrophe, square bracket and double quote with a space, so the result keeps
	''' the input's length. For example, "l'eau" becomes "l eau".
	''' </summary>
	Function PreparerPourSQL(ByRef p As String) As String
		
		Dim a As Short
		Dim d As String
		
		d = ""
		
		For a = 1 To Len(p)
			Dim lettre As String = Mid(p, a, 1)
			If lettre = "'" Then d = d & " " : Continue For
			If lettre = "[" Then d = d & " " : Continue For
			If lettre = "]" Then d = d & " " : Continue For
			If lettre = """" Then d = d & " " : Continue For
			
			d = d & Mid(p, a, 1)
		Next a
		
		Return d
	End Function
	
	''' <summary>
	''' Doubles each apostrophe instead of removing it, so "l'eau" becomes "l''eau" and the text can
	''' sit inside a single-quoted SQL literal.
	''' </summary>
	Function MySQLConv(ByRef p As String) As String
		
		MySQLConv = ""
		
		Dim i As Short
		Dim c As String = ""
		
		For i = 1 To Len(p)
			c = Mid(p, i, 1)
			If c <> "'" Then
				MySQLConv = MySQLConv & c
			Else
				MySQLConv = MySQLConv & "''"
			End If
		Next i
		
	End Function

	'===========================================================================================================================================
	Function NulleDonneVide(ByRef v As Object) As String
		
		' A database null becomes an empty string; any other value is converted to String on
		' return.
		If IsDBNull(v) Then
			NulleDonneVide = ""
		Else
			NulleDonneVide = v
		End If
		
	End Function

	'===========================================================================================================================================
	Public Sub ModeRec()
		
		' The controls are only toggled when Bio_Comment.Tag is not "FisiPresc". The six controls
		' are disabled while ModifOldPresc is True and enabled otherwise.
		If Not Bio_Comment.Tag = "FisiPresc" Then
			With My.Forms.Bio_Form
				'30/07/2021
				If ModifOldPresc = True Then
					.CmbLibelEx.Enabled = False
					.CmbDate.Enabled = False
					.SSRUp.Enabled = False
					.SSRDown.Enabled = False
					.SSCmdRenouvel.Enabled = False
					.SSCmdRenouvelCom.Enabled = False
				Else
					.CmbLibelEx.Enabled = True
					.CmbDate.Enabled = True
					.SSRUp.Enabled = True
					.SSRDown.Enabled = True
					.SSCmdRenouvel.Enabled = True
					.SSCmdRenouvelCom.Enabled = True
				End If
			End With
		End If
		
	End Sub
	
End Module
