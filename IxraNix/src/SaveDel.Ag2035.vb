' Writes the current accounting entry from the Formcptabilisation form to the AG2035 exchange file
' named by Declaration.g_export, as comma-separated lines with quoted text fields. It first checks
' the last byte of any existing exchange file and may delete that file. It then builds the values
' shared by every line (label, total, payment mode, account) from the form and from Form2. When
' more than one act is present it writes one detail line per act, all carrying a reference drawn
' from an INI counter, followed by one total line; otherwise it writes a single line. Act,
' third-party and bank codes are looked up in agfsys rows through ADO or DAO depending on
' Declaration.g_banque. It returns -1 after writing and calling save_prix_acte, and 0 when the
' user cancels or an error reaches L13.
Partial Module SaveDel
	Public Function savag2035() As Short
		'Genere les cotations pour AG2035
		Dim octet As Byte
		Dim requete As String
		Dim quantite As String = ""
		Dim retour, ligneCcam, i, nbActes As Short
		Dim montantTmp As String = ""
		Dim tailleFichier As Long
		Dim typeReglement As String = ""
		Dim typeLigne As String = ""
		Dim typeEcriture As String = ""
		Dim zoneT As String = ""
		Dim zoneV As String = ""
		Dim codeJournal As String = ""
		Dim tauxRecette As String = ""
		Dim codeTiers As String = ""
		Dim compte As String = ""
		Dim coefficient As String = ""
		Dim dateEcriture As String = ""
		Dim reference As String = ""
		Dim codeActe As String = ""
		Dim codeBanque As String = ""
		Dim montantTotal As String = ""
		Dim montantLigne As String = ""
		Dim montantTva As String = ""
		Dim libelle As String = ""
		Dim dateEncaissement As String = ""
		Dim typeMontant As String = ""
		Dim descriptionActes As String = ""

		' Option_f_e(0) decides three things together: this last field, which total box is read
		' below, and which conversion is applied to each grid amount in the detail loop.
		If My.Forms.Formcptabilisation.Option_f_e(0).Checked Then
			typeMontant = "1"
		Else
			typeMontant = "2"
		End If
		' dateEncaissement stays "" when the field is hidden or does not hold a date, and is then
		' written as an empty quoted field.
		If My.Forms.Formcptabilisation.Text_ENC.Visible Then
			If IsDate(My.Forms.Formcptabilisation.Text_ENC.Text) Then
				dateEncaissement = Convert.ToDateTime(My.Forms.Formcptabilisation.Text_ENC.Text).ToString("dd/MM/yy")
			End If
		End If
' L0 is also the restart point after the user agrees to delete a faulty file in the case 63
' handler, so the error trap is re-armed here each time.
L0:
		On Error GoTo L13
		' In binary mode with record length 1, reading at position LOF fetches only the final
		' byte. An empty file gives position 0, which FileGet rejects as a bad record number
		' (error 63), and that sends control to the case 63 prompt.
		If Dir(Declaration.g_export, FileAttribute.Normal) <> "" Then
			FileOpen(1, Declaration.g_export, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, 1)
			tailleFichier = LOF(1)
			FileGet(1, octet, tailleFichier)
			FileClose(1)
			' The code treats a final byte of 26 as an exported result. Yes deletes the whole
			' file, so the lines appended later start a new file. No returns 0 and writes nothing.
			If octet = 26 Then
				Declaration.Title = "Attention"
				Declaration.Msg = "Le fichier d'échange contient le resultat d'un export." & vbLf & vbCr
				Declaration.Msg &= "Voulez vous l'effacer pour enregistrer ?"
				' 52 is the Yes/No buttons (4) plus the exclamation icon (48).
				Declaration.DgDef = CStr(52)
				Declaration.Response = CStr(MsgBox(Declaration.Msg, CInt(CDbl(Declaration.DgDef)), Declaration.Title))
				If CDbl(Declaration.Response) = MsgBoxResult.Yes Then
					Kill(Declaration.g_export)
				Else
					savag2035 = 0
					Exit Function
				End If
			End If
		End If
		' These three values start out the same for every line; only coefficient is later changed
		' per act.
		typeLigne = "A"
		montantTva = "0.00"
		coefficient = "1.0"
		Dim rsDao, rsAdo As ADODB.Recordset
		Dim nomPatient As String = Trim(My.Forms.Form2.nom.Text)
		Dim prenomPatient As String = Trim(My.Forms.Form2.Prenom.Text)
		' Commas are replaced because the names end up inside a comma-separated line. Doubled line
		' breaks are reduced to one.
		nomPatient = Replace(nomPatient, ",", " ")
		prenomPatient = Replace(prenomPatient, ",", " ")
		nomPatient = Replace(nomPatient, vbCrLf & vbCrLf, vbCrLf)
		prenomPatient = Replace(prenomPatient, vbCrLf & vbCrLf, vbCrLf)
		' The label gets a prefix only when Text9 differs from Text1 and Text3 joined by a space.
		' For example, Text9 "X Y" with Text1 "A" and Text3 "B" gives "X Y \ " followed by the
		' patient name. The label is cut to 36 characters when it is written.
		If My.Forms.Formcptabilisation.Text1.Text & " " & My.Forms.Formcptabilisation.Text3.Text <> My.Forms.Formcptabilisation.Text9.Text Then
			libelle = Trim(My.Forms.Formcptabilisation.Text9.Text) & " \ " & nomPatient & " " & prenomPatient
		Else
			libelle = nomPatient & " " & prenomPatient
		End If
		If My.Forms.Formcptabilisation.Option_f_e(0).Checked Then
			montantTmp = My.Forms.Formcptabilisation.textMT.Text
		Else
			montantTmp = My.Forms.Formcptabilisation.TextMTE.Text
		End If
		' The Mid statement overwrites the third character from the end with a dot, so "125,50"
		' becomes "125.50". The text must therefore hold two decimals. Text shorter than three
		' characters gives an invalid start and ends in the Case Else handler.
		Mid(montantTmp, Len(montantTmp) - 2, 1) = "."
		montantTotal = montantTmp
		' nbActes only decides between the detail-plus-total layout and the single-line layout; it
		' is not written to the file.
		nbActes = 0
		Dim tampon As String
		For i = 0 To Declaration.vnba
			If Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(4).Text) <> "" Then
				nbActes = nbActes + 1
			End If
		Next
		' A visible CCAM entry panel counts as one act; otherwise each of the four listccam rows
		' with a code in column 1 counts.
		If My.Forms.Formcptabilisation.listccam.Visible Then
			If My.Forms.Formcptabilisation.panel_saisieccam.Visible Then
				nbActes = nbActes + 1
			Else
				For ligneCcam = 0 To 3
					If My.Forms.Formcptabilisation.listccam.Items(ligneCcam).SubItems(1).Text <> "" Then
						nbActes = nbActes + 1
					End If
				Next
			End If
		End If
		' More than one act means one "F" detail line per matched act, then one "T" total line,
		' all sharing the same counter-based reference.
		If nbActes > 1 Then
			tampon = Space(255)
			' GetPrivateProfileString returns the number of characters it copied, which is at most
			' the 250 passed in, so CByte cannot overflow. Left then keeps just those characters.
			octet = CByte(DeclareCS32.GetPrivateProfileString("AG2035", "ref_sufixe", "", tampon, 250, structures_publiques_generales.Filenameini))
			reference = Left(tampon, octet)
			If Len(reference) > 3 Then
				reference = Left(reference, 3)
			End If
			' With no suffix configured, the reference starts with "FM" plus the first character
			' of varposte, for example "FM1".
			If reference = "" Then
				reference = "FM" & Left(Declaration.varposte, 1)
			End If
			tampon = Space(255)
			octet = CByte(DeclareCS32.GetPrivateProfileString("AG2035", "ref_compteur", "", tampon, 250, structures_publiques_generales.Filenameini))
			tampon = Left(tampon, octet)
			' The counter is incremented and padded to five digits, so "00041" becomes "00042".
			' Right keeps five digits, so 99999 wraps to "00000". A missing key reads as 0 and
			' gives "00001".
			tampon = Right(Format(Val(tampon) + 1, "00000"), 5)
			' The new counter is saved before any line is written, so it still advances if a later
			' step fails. A three-character suffix plus five digits fills exactly the eight
			' characters kept in the reference field.
			retour = CShort(DeclareCS32.WritePrivateProfileString("AG2035", "ref_compteur", tampon, structures_publiques_generales.Filenameini))
			reference &= tampon
			' Detail lines are dated from text2. The total line may use Text10 instead.
			dateEcriture = Convert.ToDateTime(My.Forms.Formcptabilisation.text2.Value).ToString("dd/MM/yy")
			' These detail-line values are replaced for the total line by the payer branch further
			' down.
			codeTiers = "GRAP"
			typeReglement = "9"
			codeJournal = "90"
			compte = Declaration.g_cptamo
			tauxRecette = "0"
			For i = 0 To Declaration.vnba
				' A quantity such as "3" becomes coefficient "3.0" after the locale decimal comma
				' is swapped for a dot. An empty quantity leaves "0.0". Non-numeric text makes
				' CInt raise an error.
				quantite = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(4).Text)
				coefficient = "0.0"
				If quantite <> "" Then
					coefficient = Format(CInt(quantite), "0.0")
					coefficient = Function_Renamed.replacecaractère(coefficient, ",", ".")
				End If
				' The grid amount is brought into the currency chosen by Option_f_e(0). It is
				' converted only when gf_acteeuro says the grid uses the other currency. An empty
				' cell is written as "00.00".
				If Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(6).Text) = "" Then
					montantLigne = "00.00"
				Else
					If My.Forms.Formcptabilisation.Option_f_e(0).Checked Then
						If Declaration.gf_acteeuro Then
							montantTmp = CStr(Function_Renamed.eurofranc(CDbl(Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(6).Text))))
						Else
							montantTmp = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(6).Text)
						End If
					Else
						If Declaration.gf_acteeuro Then
							montantTmp = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(6).Text)
						Else
							montantTmp = CStr(Function_Renamed.franceuro(CDbl(Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(6).Text))))
						End If
					End If
					' Format "Fixed" always gives two decimals, for example "12,50" under a comma
					' locale. The Mid step then turns it into "12.50".
					montantTmp = Format(montantTmp, "Fixed")
					Mid(montantTmp, Len(montantTmp) - 2, 1) = "."
					montantLigne = montantTmp
				End If
				' Only rows with a quantity are looked up and added to the description.
				If Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(4).Text) <> "" Then
					' A g_banque ending in "MDB" (in any case) selects the ADO path on db7.
					' Otherwise a DAO snapshot is opened on a query cut out of g_banque.
					If Right(UCase(Declaration.g_banque), 3) = "MDB" Then
						rsAdo = New ADODB.Recordset
						rsAdo.Open("select * from agfsys", Declaration.db7)
						If Not (rsAdo.BOF And rsAdo.EOF) Then
							rsAdo.MoveFirst()
							Do While Not rsAdo.EOF
								' The grid text in column 1 is matched against the label (varparam
								' "0"), the code ("1") or "code - label" ("2"). Each non-matching
								' ACT row resets codeActe to "", so a line is written only on a
								' match, and Exit Do stops at the first one.
								If rsAdo.Fields("cle").Value = "ACT" Then
									Select Case Declaration.varparam
										Case "0"
											If rsAdo.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsAdo.Fields("Code").Value & " " & Declaration.g_sufixe
											Else
												codeActe = ""
											End If
										Case "1"
											If rsAdo.Fields("Code").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsAdo.Fields("Code").Value & " " & Declaration.g_sufixe
											Else
												codeActe = ""
											End If
										Case "2"
											If rsAdo.Fields("Code").Value & " - " & rsAdo.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsAdo.Fields("Code").Value & " " & Declaration.g_sufixe
											Else
												codeActe = ""
											End If
									End Select
									If codeActe <> "" Then
										typeEcriture = "F"
										FileOpen(1, Declaration.g_export, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
										' The record has 19 fields. Amount, rate, VAT and
										' coefficient are written unquoted; every other field is
										' quoted and cut with Left to a fixed width. zoneV and
										' zoneT are written as empty quoted fields.
										PrintLine(1, """" & Left(dateEcriture, 8) & """,""" & Left(codeJournal, 2) & """,""" & Left(typeReglement, 1) & """," & Left(montantLigne, 10) & "," & Left(tauxRecette, 3) & ",""" & Left(libelle, 36) & """,""" & Left(reference, 8) & """,""" & Left(typeLigne, 1) & """,""" & Left(codeActe, 8) & """," & Left(montantTva, 10) & ",""" & Left(compte, 4) & """,""" & Left(codeTiers, 4) & """," & Left(coefficient, 8) & ",""" & Left(zoneV, 1) & """,""" & Left(codeBanque, 8) & """,""" & Left(typeEcriture, 1) & """,""" & Left(zoneT, 1) & """,""" & Left(dateEncaissement, 8) & """,""" & Left(typeMontant, 1) & """")
										FileClose(1)
										Exit Do
									End If
								End If
								rsAdo.MoveNext()
							Loop
							' The description grows for every row with a quantity, even when no
							' matching act code was found. For example, "2 x C + V" results from
							' quantities 2 and 1.
							If descriptionActes <> "" Then
								descriptionActes &= " + "
							End If
							If quantite = "1" Then
								descriptionActes &= Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text)
							Else
								descriptionActes = descriptionActes & quantite & " x " & Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text)
							End If
						End If
						rsAdo.Close()
					Else
						' The query is g_banque without its first 14 and last 4 characters. A
						' 30-character value gives the 12 characters at positions 15 to 26.
						requete = Mid(Declaration.g_banque, 15, Len(Declaration.g_banque) - 18)
						rsDao = Declaration.db.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenSnapshot)
						If Not (rsDao.BOF And rsDao.EOF) Then
							rsDao.MoveFirst()
							Do While Not rsDao.EOF
								If rsDao.Fields("cle").Value = "ACT" Then
									Select Case Declaration.varparam
										Case "0"
											If rsDao.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsDao.Fields("Code").Value & " " & Declaration.g_sufixe
											Else
												codeActe = ""
											End If
										Case "1"
											If rsDao.Fields("Code").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsDao.Fields("Code").Value & " " & Declaration.g_sufixe
											Else
												codeActe = ""
											End If
										Case "2"
											If rsDao.Fields("Code").Value & " - " & rsDao.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsDao.Fields("Code").Value & " " & Declaration.g_sufixe
											Else
												codeActe = ""
											End If
									End Select
									If codeActe <> "" Then
										typeEcriture = "F"
										FileOpen(1, Declaration.g_export, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
										PrintLine(1, """" & Left(dateEcriture, 8) & """,""" & Left(codeJournal, 2) & """,""" & Left(typeReglement, 1) & """," & Left(montantLigne, 10) & "," & Left(tauxRecette, 3) & ",""" & Left(libelle, 36) & """,""" & Left(reference, 8) & """,""" & Left(typeLigne, 1) & """,""" & Left(codeActe, 8) & """," & Left(montantTva, 10) & ",""" & Left(compte, 4) & """,""" & Left(codeTiers, 4) & """," & Left(coefficient, 8) & ",""" & Left(zoneV, 1) & """,""" & Left(codeBanque, 8) & """,""" & Left(typeEcriture, 1) & """,""" & Left(zoneT, 1) & """,""" & Left(dateEncaissement, 8) & """,""" & Left(typeMontant, 1) & """")
										FileClose(1)
										Exit Do
									End If
								End If
								rsDao.MoveNext()
							Loop
							If descriptionActes <> "" Then
								descriptionActes &= " + "
							End If
							If quantite = "1" Then
								descriptionActes &= Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text)
							Else
								descriptionActes = descriptionActes & quantite & " x " & Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text)
							End If
						End If
						rsDao.Close()
					End If
				End If
			Next
			' CCAM lines reuse the detail settings with coefficient "1.0". typeEcriture keeps
			' whatever the grid loop left, which is "F" only if at least one grid line was
			' written.
			coefficient = "1.0"
			If Declaration.g_ccam Then
				If My.Forms.Formcptabilisation.panel_saisieccam.Visible Then
					codeActe = My.Forms.Formcptabilisation.Text_saisieccam.Text
					' The CCAM amount only has its comma swapped for a dot; it gets no currency
					' conversion or Fixed formatting, unlike grid amounts.
					montantLigne = Function_Renamed.replacecaractère(My.Forms.Formcptabilisation.Text_saisiemt.Text, ",", ".")
					FileOpen(1, Declaration.g_export, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
					PrintLine(1, """" & Left(dateEcriture, 8) & """,""" & Left(codeJournal, 2) & """,""" & Left(typeReglement, 1) & """," & Left(montantLigne, 10) & "," & Left(tauxRecette, 3) & ",""" & Left(libelle, 36) & """,""" & Left(reference, 8) & """,""" & Left(typeLigne, 1) & """,""" & Left(codeActe, 8) & """," & Left(montantTva, 10) & ",""" & Left(compte, 4) & """,""" & Left(codeTiers, 4) & """," & Left(coefficient, 8) & ",""" & Left(zoneV, 1) & """,""" & Left(codeBanque, 8) & """,""" & Left(typeEcriture, 1) & """,""" & Left(zoneT, 1) & """,""" & Left(dateEncaissement, 8) & """,""" & Left(typeMontant, 1) & """")
					FileClose(1)
					If descriptionActes <> "" Then
						descriptionActes &= " + "
					End If
					descriptionActes &= codeActe
				Else
					For ligneCcam = 0 To 3
						If My.Forms.Formcptabilisation.listccam.Items(ligneCcam).SubItems(1).Text <> "" Then
							codeActe = My.Forms.Formcptabilisation.listccam.Items(ligneCcam).SubItems(1).Text
							montantLigne = Function_Renamed.replacecaractère(My.Forms.Formcptabilisation.listccam.Items(ligneCcam).SubItems(6).Text, ",", ".")
							FileOpen(1, Declaration.g_export, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
							PrintLine(1, """" & Left(dateEcriture, 8) & """,""" & Left(codeJournal, 2) & """,""" & Left(typeReglement, 1) & """," & Left(montantLigne, 10) & "," & Left(tauxRecette, 3) & ",""" & Left(libelle, 36) & """,""" & Left(reference, 8) & """,""" & Left(typeLigne, 1) & """,""" & Left(codeActe, 8) & """," & Left(montantTva, 10) & ",""" & Left(compte, 4) & """,""" & Left(codeTiers, 4) & """," & Left(coefficient, 8) & ",""" & Left(zoneV, 1) & """,""" & Left(codeBanque, 8) & """,""" & Left(typeEcriture, 1) & """,""" & Left(zoneT, 1) & """,""" & Left(dateEncaissement, 8) & """,""" & Left(typeMontant, 1) & """")
							FileClose(1)
							If descriptionActes <> "" Then
								descriptionActes &= " + "
							End If
							descriptionActes &= codeActe
						End If
					Next
				End If
			End If
			' If Text10 is not a valid date, the total line keeps the text2 date used by the
			' detail lines.
			If IsDate(My.Forms.Formcptabilisation.Text10.Value) Then
				dateEcriture = Convert.ToDateTime(My.Forms.Formcptabilisation.Text10.Value).ToString("dd/MM/yy")
			End If
			' The total line is always coded "REG" and typed "T", and it carries montantTotal
			' rather than a per-act amount.
			codeActe = "REG"
			coefficient = "1.0"
			typeEcriture = "T"
			' Any payer other than "Patient" is looked up as a TIE row by label. If no row
			' matches, codeTiers keeps "GRAP" from the detail lines.
			If My.Forms.Formcptabilisation.Combotype.Text <> "Patient" Then
				If Right(UCase(Declaration.g_banque), 3) = "MDB" Then
					rsAdo = New ADODB.Recordset
					rsAdo.Open("select * from agfsys", Declaration.db7)
					If Not (rsAdo.BOF And rsAdo.EOF) Then
						rsAdo.MoveFirst()
						Do While Not rsAdo.EOF
							If rsAdo.Fields("cle").Value = "TIE" Then
								If rsAdo.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Combotype.Text) Then
									codeTiers = CStr(rsAdo.Fields("Code").Value)
									Exit Do
								End If
							End If
							rsAdo.MoveNext()
						Loop
					End If
					rsAdo.Close()
				Else
					requete = Mid(Declaration.g_banque, 15, Len(Declaration.g_banque) - 18)
					rsDao = Declaration.db.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenSnapshot)
					If Not (rsDao.BOF And rsDao.EOF) Then
						rsDao.MoveFirst()
						Do While Not rsDao.EOF
							If rsDao.Fields("cle").Value = "TIE" Then
								If rsDao.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Combotype.Text) Then
									codeTiers = CStr(rsDao.Fields("Code").Value)
									Exit Do
								End If
							End If
							rsDao.MoveNext()
						Loop
					End If
					rsDao.Close()
				End If
				typeReglement = "9"
				codeJournal = "90"
				compte = Declaration.g_cptamo
				tauxRecette = "0"
			Else
				' For a patient the third-party code is cleared. The payment type is "0" for
				' Option3d1, "7" for Option3d4 and "6" otherwise, and only "6" triggers a bank
				' lookup.
				codeTiers = ""
				If My.Forms.Formcptabilisation.Option3d1.Checked Then
					typeReglement = "0"
				Else
					If My.Forms.Formcptabilisation.Option3d4.Checked Then
						typeReglement = "7"
					Else
						typeReglement = "6"
						' The bank code comes from the BQE row whose label equals the combo text.
						' An empty combo leaves the bank field blank.
						If My.Forms.Formcptabilisation.Combobanque.Text <> "" Then
							If Right(UCase(Declaration.g_banque), 3) = "MDB" Then
								rsAdo = New ADODB.Recordset
								rsAdo.Open("select * from agfsys", Declaration.db7)
								If Not (rsAdo.BOF And rsAdo.EOF) Then
									rsAdo.MoveFirst()
									Do While Not rsAdo.EOF
										If rsAdo.Fields("cle").Value = "BQE" Then
											If rsAdo.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Combobanque.Text) Then
												codeBanque = CStr(rsAdo.Fields("Code").Value)
												Exit Do
											End If
										End If
										rsAdo.MoveNext()
									Loop
								End If
								rsAdo.Close()
							Else
								requete = Mid(Declaration.g_banque, 15, Len(Declaration.g_banque) - 18)
								rsDao = Declaration.db.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenSnapshot)
								If Not (rsDao.BOF And rsDao.EOF) Then
									rsDao.MoveFirst()
									Do While Not rsDao.EOF
										If rsDao.Fields("cle").Value = "BQE" Then
											If rsDao.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Combobanque.Text) Then
												codeBanque = CStr(rsDao.Fields("Code").Value)
												Exit Do
											End If
										End If
										rsDao.MoveNext()
									Loop
								End If
								rsDao.Close()
							End If
						Else
							codeBanque = ""
						End If
					End If
				End If
				' Patient payments go to journal "01" on the g_cptrecette account at rate "100",
				' while payer entries use "90", g_cptamo and "0".
				codeJournal = "01"
				compte = Declaration.g_cptrecette
				tauxRecette = "100"
			End If
			FileOpen(1, Declaration.g_export, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
			' Exactly one total line closes the multi-act entry.
			PrintLine(1, """" & Left(dateEcriture, 8) & """,""" & Left(codeJournal, 2) & """,""" & Left(typeReglement, 1) & """," & Left(montantTotal, 10) & "," & Left(tauxRecette, 3) & ",""" & Left(libelle, 36) & """,""" & Left(reference, 8) & """,""" & Left(typeLigne, 1) & """,""" & Left(codeActe, 8) & """," & Left(montantTva, 10) & ",""" & Left(compte, 4) & """,""" & Left(codeTiers, 4) & """," & Left(coefficient, 8) & ",""" & Left(zoneV, 1) & """,""" & Left(codeBanque, 8) & """,""" & Left(typeEcriture, 1) & """,""" & Left(zoneT, 1) & """,""" & Left(dateEncaissement, 8) & """,""" & Left(typeMontant, 1) & """")
			FileClose(1)
		Else
			' On the single-line path, dateEcriture stays "" if Text10 is not a date, and
			' reference and typeEcriture stay "", so those fields are written empty.
			If IsDate(My.Forms.Formcptabilisation.Text10.Value) Then
				dateEcriture = Convert.ToDateTime(My.Forms.Formcptabilisation.Text10.Value).ToString("dd/MM/yy")
			End If
			' Only the first grid row with a quantity is examined, and Exit For leaves after it
			' whether or not a code matched. The ADO path requires Val of the quantity to be above
			' 0, while the DAO path accepts any non-empty text.
			If Right(UCase(Declaration.g_banque), 3) = "MDB" Then
				rsAdo = New ADODB.Recordset
				rsAdo.Open("select * from agfsys", Declaration.db7)
				If Not (rsAdo.BOF And rsAdo.EOF) Then
					For i = 0 To Declaration.vnba
						If Val(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(4).Text) > 0 Then
							quantite = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(4).Text)
							coefficient = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(4).Text)
							' The coefficient is the row quantity, for example "2" becomes "2.0".
							coefficient = Format(CInt(coefficient), "0.0")
							coefficient = Function_Renamed.replacecaractère(coefficient, ",", ".")
							rsAdo.MoveFirst()
							Do While Not rsAdo.EOF
								If rsAdo.Fields("cle").Value = "ACT" Then
									Select Case Declaration.varparam
										Case "0"
											If rsAdo.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsAdo.Fields("Code").Value & " " & Declaration.g_sufixe
												Exit Do
											End If
										Case "1"
											If rsAdo.Fields("Code").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsAdo.Fields("Code").Value & " " & Declaration.g_sufixe
												Exit Do
											End If
										Case "2"
											If rsAdo.Fields("Code").Value & " - " & rsAdo.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsAdo.Fields("Code").Value & " " & Declaration.g_sufixe
												Exit Do
											End If
									End Select
								End If
								rsAdo.MoveNext()
							Loop
							Exit For
						End If
					Next
				End If
				rsAdo.Close()
			Else
				requete = Mid(Declaration.g_banque, 15, Len(Declaration.g_banque) - 18)
				rsDao = Declaration.db.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenSnapshot)
				If Not (rsDao.BOF And rsDao.EOF) Then
					For i = 0 To Declaration.vnba
						If My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(4).Text <> "" Then
							quantite = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(4).Text)
							coefficient = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(4).Text)
							coefficient = Format(CInt(coefficient), "0.0")
							coefficient = Function_Renamed.replacecaractère(coefficient, ",", ".")
							rsDao.MoveFirst()
							Do While Not rsDao.EOF
								If rsDao.Fields("cle").Value = "ACT" Then
									Select Case Declaration.varparam
										Case "0"
											If rsDao.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsDao.Fields("Code").Value & " " & Declaration.g_sufixe
												Exit Do
											End If
										Case "1"
											If rsDao.Fields("Code").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsDao.Fields("Code").Value & " " & Declaration.g_sufixe
												Exit Do
											End If
										Case "2"
											If rsDao.Fields("Code").Value & " - " & rsDao.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Grid1.Items(i).SubItems(1).Text) Then
												codeActe = rsDao.Fields("Code").Value & " " & Declaration.g_sufixe
												Exit Do
											End If
									End Select
								End If
								rsDao.MoveNext()
							Loop
							Exit For
						End If
					Next
				End If
				rsDao.Close()
			End If
			' When no grid act matched, the code falls back to the CCAM panel code or to the first
			' non-empty listccam row, with coefficient "1.0".
			If codeActe = "" Then
				coefficient = "1.0"
				If My.Forms.Formcptabilisation.panel_saisieccam.Visible Then
					codeActe = My.Forms.Formcptabilisation.Text_saisieccam.Text
				Else
					For ligneCcam = 0 To 3
						If My.Forms.Formcptabilisation.listccam.Items(ligneCcam).SubItems(1).Text <> "" Then
							codeActe = My.Forms.Formcptabilisation.listccam.Items(ligneCcam).SubItems(1).Text
							Exit For
						End If
					Next
				End If
			End If
			' This is a string comparison: "2" and "10" are above "1" and get the "n x " prefix,
			' while "1" and "" do not.
			If quantite > "1" Then
				descriptionActes = quantite & " x " & codeActe
			Else
				descriptionActes = codeActe
			End If
			' This is the same payer logic as for the total line above, except codeTiers stays ""
			' when no TIE row matches.
			If My.Forms.Formcptabilisation.Combotype.Text <> "Patient" Then
				If Right(UCase(Declaration.g_banque), 3) = "MDB" Then
					rsAdo = New ADODB.Recordset
					rsAdo.Open("select * from agfsys", Declaration.db7)
					If Not (rsAdo.BOF And rsAdo.EOF) Then
						rsAdo.MoveFirst()
						Do While Not rsAdo.EOF
							If rsAdo.Fields("cle").Value = "TIE" Then
								If rsAdo.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Combotype.Text) Then
									codeTiers = CStr(rsAdo.Fields("Code").Value)
									Exit Do
								End If
							End If
							rsAdo.MoveNext()
						Loop
					End If
					rsAdo.Close()
				Else
					' This DAO branch opens the agfsys table by name instead of the query taken
					' from g_banque.
					rsDao = Declaration.db.OpenRecordset("agfsys")
					If Not (rsDao.BOF And rsDao.EOF) Then
						rsDao.MoveFirst()
						Do While Not rsDao.EOF
							If rsDao.Fields("cle").Value = "TIE" Then
								If rsDao.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Combotype.Text) Then
									codeTiers = CStr(rsDao.Fields("Code").Value)
									Exit Do
								End If
							End If
							rsDao.MoveNext()
						Loop
					End If
					rsDao.Close()
				End If
				typeReglement = "9"
				codeJournal = "90"
				compte = Declaration.g_cptamo
				tauxRecette = "0"
			Else
				If My.Forms.Formcptabilisation.Option3d1.Checked Then
					typeReglement = "0"
				Else
					If My.Forms.Formcptabilisation.Option3d4.Checked Then
						typeReglement = "7"
					Else
						typeReglement = "6"
						If My.Forms.Formcptabilisation.Combobanque.Text <> "" Then
							If Right(UCase(Declaration.g_banque), 3) = "MDB" Then
								rsAdo = New ADODB.Recordset
								rsAdo.Open("select * from agfsys", Declaration.db7)
								requete = Mid(Declaration.g_export, 15, Len(Declaration.g_banque) - 18)
								If Not (rsAdo.BOF And rsAdo.EOF) Then
									rsAdo.MoveFirst()
									Do While Not rsAdo.EOF
										If rsAdo.Fields("cle").Value = "BQE" Then
											If rsAdo.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Combobanque.Text) Then
												codeBanque = CStr(rsAdo.Fields("Code").Value)
												Exit Do
											End If
										End If
										rsAdo.MoveNext()
									Loop
								End If
								rsAdo.Close()
							Else
								rsDao = Declaration.db.OpenRecordset(Mid(Declaration.g_banque, 15, Len(Declaration.g_banque) - 18))
								requete = Mid(Declaration.g_export, 15, Len(Declaration.g_banque) - 18)
								If Not (rsDao.BOF And rsDao.EOF) Then
									rsDao.MoveFirst()
									Do While Not rsDao.EOF
										If rsDao.Fields("cle").Value = "BQE" Then
											If rsDao.Fields("Libelle").Value = Trim(My.Forms.Formcptabilisation.Combobanque.Text) Then
												codeBanque = CStr(rsDao.Fields("Code").Value)
												Exit Do
											End If
										End If
										rsDao.MoveNext()
									Loop
								End If
								rsDao.Close()
							End If
						Else
							codeBanque = ""
						End If
					End If
				End If
				codeJournal = "01"
				compte = Declaration.g_cptrecette
				tauxRecette = "100"
				' A patient entry whose total is exactly "0.00" is forced to payment type "9",
				' whatever option was chosen.
				If montantTotal = "0.00" Then
					typeReglement = "9"
				End If
			End If
			' The single line carries the total amount together with the one act code found.
			FileOpen(1, Declaration.g_export, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
			PrintLine(1, """" & Left(dateEcriture, 8) & """,""" & Left(codeJournal, 2) & """,""" & Left(typeReglement, 1) & """," & Left(montantTotal, 10) & "," & Left(tauxRecette, 3) & ",""" & Left(libelle, 36) & """,""" & Left(reference, 8) & """,""" & Left(typeLigne, 1) & """,""" & Left(codeActe, 8) & """," & Left(montantTva, 10) & ",""" & Left(compte, 4) & """,""" & Left(codeTiers, 4) & """," & Left(coefficient, 8) & ",""" & Left(zoneV, 1) & """,""" & Left(codeBanque, 8) & """,""" & Left(typeEcriture, 1) & """,""" & Left(zoneT, 1) & """,""" & Left(dateEncaissement, 8) & """,""" & Left(typeMontant, 1) & """")
			FileClose(1)
		End If
		' The return value is set to -1 before save_prix_acte runs. That call always receives
		' TextMTE, whatever Option_f_e(0) says, and an error raised in it goes to L13 after the
		' lines are already in the file.
		savag2035 = -1
		save_prix_acte(My.Forms.Formcptabilisation.TextMTE.Text, descriptionActes, CStr(My.Forms.Formcptabilisation.text2.Value))
		Exit Function
' Every handled case except 55 ends with a return of 0 or a restart at L0.
L13:
		Select Case Err.Number
			' Error 3051 raised while opening data is reported as an open AG2035 session, and the
			' function returns 0.
			Case 3051
				MsgBox("Une session d'AG2035 est ouverte !" & vbCrLf & "Fermer cette session pour comptabiliser des actes.", MsgBoxStyle.Critical, "Attention")
				Resume L14
			' Error 55 (file number 1 already open) closes channel 1 and resumes at the statement
			' after the one that failed, so that statement is not retried.
			Case 55
				FileClose(1)
				Resume Next
			' Error 63, which an empty exchange file produces at the last-byte read, asks the user
			' whether to delete the file.
			Case 63
				Declaration.Title = "Enregistrement vers AG2035"
				Declaration.Msg = "Le fichier d'échange avec l'ag2035 semble erroné." & vbCrLf
				Declaration.Msg &= "Pour poursuivre l'enregistrement, il doit être supprimer" & vbCrLf
				Declaration.Msg &= "afin d'être régénérer automatiquement." & vbCrLf & vbCrLf
				Declaration.Msg &= "Voulez-vous le supprimer ?" & vbCrLf
				Declaration.DgDef = CStr(52)
				Declaration.Response = CStr(MsgBox(Declaration.Msg, CInt(CDbl(Declaration.DgDef)), Declaration.Title))
				If CDbl(Declaration.Response) = MsgBoxResult.Yes Then
					If Dir(Declaration.g_export, FileAttribute.Normal) <> "" Then
						FileClose(1)
						Kill(Declaration.g_export)
					End If
					' After the deletion, execution restarts at L0, where the existence check now
					' finds no file and goes straight to building the lines.
					Resume L0
				End If
				FileClose(1)
				Resume L14
			Case Else
				' Other errors are reported, file number 1 is closed, and the function ends with
				' 0.
				MsgBox("Erreur n° " & Str(Err.Number) & ". impossible enregistrement!", MsgBoxStyle.Critical, "Annulé")
				FileClose(1)
				Resume L14
		End Select
' Both the cancelled and the failed paths end here with 0, telling the caller that nothing was
' fully recorded.
L14:
		savag2035 = 0
	End Function
End Module
