' Builds two on-screen reports in the form's grid2, one row at a time through add_ligne, from DAO
' queries on mydbc. visu1 lists paid acts grouped by act name, or by label for "SAISIE CCAM" acts,
' with a subtotal per group. visu2 lists cheques waiting for a bank deposit, with optional
' subtotals per bank and a grand total. Both read their margin, title and separator character from
' an ini file under varpathmod and write header lines back into it. They share the fields
' l_titreetat, l_chrsepa and mi_margegauche.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class formetat
	Inherits System.Windows.Forms.Form

	Private Sub visu1()
		'on traite le résultat
		
		Dim i_nb As Object
		Dim s_filtre As String
		
		Dim myrs As DAO.Recordset
		Dim n_nbcars As Integer
		Dim s_nom_tmp As String
		Dim nb_acte As Integer
		Dim mntacte As Double
		Dim p As Short
		Dim excel As Short
		
		Dim s_requete As String
		Dim s_nomacte As String
		Dim l_datevisite As String
		Dim l_montantpaye As String
		Dim l_montanttotal As String
		Dim l_orderby As String
		Dim s_paiement As String
		Dim ret As Short
		
		Dim l_libacte As String
		Dim l_libacte_tmp As String
		Dim l_nomacte_tmp As String
		Dim l_nomacte As String
		Dim l_montanttotal_tmp As String
		
		i_nb = 0
		nb_acte = 0
		mntacte = 0
		l_libacte = ""
		l_nomacte_tmp = ""
		l_datevisite = ""
		l_nomacte = ""
		l_libacte_tmp = ""
		l_montanttotal = ""
		l_montantpaye = ""
		l_montanttotal_tmp = ""
		
		mi_margegauche = GetPrivateProfileInt("impressions", "margegauche", 1000, varpathmod & "etat1.ini")
		
		s_nom_tmp = Space(255)
		' Reads into a 255-space buffer, at most 250 characters; the returned count is used to cut
		' the padding off with Left.
		n_nbcars = GetPrivateProfileString("impressions", "titreetat", "ETAT DES ACTES", s_nom_tmp, 250, varpathmod & "etat1.ini")
		l_titreetat = VB.Left(s_nom_tmp, n_nbcars)
		' traitement des euros
		s_paiement = "normal"
		' s_paiement ends as "normal" when the currency options are hidden, "tous" when shown but
		' neither is checked, "euro", or "franc"; it drives both the WHERE clause and whether
		' amount subtotals are printed.
		If Option_f_e_recette(1).Visible Then
			s_paiement = "tous"
			If Option_f_e_recette(1).Checked Then
				s_paiement = "euro"
				l_titreetat = l_titreetat & " - *** EUROS SEULS ***"
			Else
				If Option_f_e_recette(0).Checked Then
					s_paiement = "franc"
					l_titreetat = l_titreetat & " - *** " & UCase(Option_f_e(0).Text) & " SEULS ***"
				End If
			End If
		End If
		' lecture du caractere separateur
		s_nom_tmp = Space(255)
		n_nbcars = GetPrivateProfileString("impressions", "chrsepa", "_", s_nom_tmp, 250, varpathmod & "etat1.ini")
		l_chrsepa = VB.Left(s_nom_tmp, n_nbcars)
		' The String-to-Char conversion keeps only the first character of the configured
		' separator, repeated 100 times to form the rule rows.
		l_chrsepa = New String(l_chrsepa, 100)
		
		'entete
		ret = WritePrivateProfileString("impressions", "entetel2", "Nom : " & Me.ndoc.Text & "  " & Me.pdoc.Text, varpathmod & "etat1.ini")
		Dim s_periode As String
		s_periode = ""
		If Checkafficheperiode.Checked Then s_periode = "Du " & Text1.Text & " au " & Text2.Text
		ret = WritePrivateProfileString("impressions", "entetel4", s_periode, varpathmod & "etat1.ini")
		' From here a runtime error jumps to gestion_err, which resumes at the statement after the
		' failing one, so the report goes on building.
		On Error GoTo gestion_err
		
		'filtre de l'état-----------------------------------------
		s_filtre = ""
		
		Select Case Comboactes.Text
			Case "Tous"
			Case Else
				' Doubling any quote keeps an act name containing " inside the Jet string literal.
				s_filtre = "ACTES.NOMACTE=""" & Replace(Comboactes.Text, """", """""") & """"
		End Select
		
		' The end date adds a bound only when Text2 differs from today's date in dd/MM/yyyy form,
		' so leaving today's date means no upper limit.
		If Text1.Text <> "" Or Text2.Text <> Format(Now, "dd/MM/yyyy") Then
			If Text1.Text <> "" Then
				If s_filtre <> "" Then s_filtre = s_filtre & " and "
				' Turns dd/MM/yyyy into the month-first Jet literal: day 05, month 03 becomes
				' #03/05/yyyy#. The form's caption serves as scratch storage, so it keeps the last
				' literal built.
				Me.Text = VB.Mid(Text1.Text, 4, 2) & "/" & VB.Left(Text1.Text, 2) & "/" & VB.Right(Text1.Text, 4)
				Me.Text = " #" & Trim(Me.Text) & "#"
				s_filtre = s_filtre & "PAIEMENT.DateVISITE >=" & Me.Text
			End If
			
			If Text2.Text <> Format(Now, "dd/MM/yyyy") Then
				If s_filtre <> "" Then s_filtre = s_filtre & " and "
				Me.Text = VB.Mid(Text2.Text, 4, 2) & "/" & VB.Left(Text2.Text, 2) & "/" & VB.Right(Text2.Text, 4)
				Me.Text = " #" & Trim(Me.Text) & "#"
				s_filtre = s_filtre & "PAIEMENT.DateVISITE <=" & Me.Text
			End If
		End If
		'critère des euros
		
		Select Case s_paiement
			Case "normal"
			Case "franc"
				If s_filtre <> "" Then s_filtre = s_filtre & " and "
				' Francs are every row whose devise is not 'E', including rows where it is Null.
				s_filtre = s_filtre & "((PAIEMENT.devise) <> 'E' or (PAIEMENT.devise)Is Null) "
			Case "euro"
				If s_filtre <> "" Then s_filtre = s_filtre & " and "
				s_filtre = s_filtre & "(PAIEMENT.devise) = 'E' "
			Case "tous"
		End Select
		If s_filtre <> "" Then s_filtre = s_filtre & " and "
		' This condition is always appended, so s_filtre is never empty and the WHERE clause below
		' is always valid.
		s_filtre = s_filtre & "PAIEMENT.Datepaiement Is Not Null "
		
		s_requete = "SELECT DISTINCTROW PAIEMENT.*,ACTES.*, ACTESPAIEMENTS.*"
		s_requete = s_requete & " FROM PAIEMENT INNER JOIN (ACTES INNER JOIN ACTESPAIEMENTS ON ACTES.IDENTACTE = ACTESPAIEMENTS.IDENTACTE) ON PAIEMENT.NOVISITE = ACTESPAIEMENTS.NOVISITE"
		
		s_requete = s_requete & " where " & s_filtre
		' Grouping in the loop only compares each row with the previous one. Because visit date
		' sorts first, one act seen on several dates between other acts gets several group blocks.
		l_orderby = " ORDER BY  PAIEMENT.DateVISITE,ACTES.NOMACTE,ACTESPAIEMENTS.LIBACTE;"
		s_requete = s_requete & l_orderby
		myrs = mydbc.OpenRecordset(s_requete, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		
		'--------------------------------------------------------
		
		If myrs.EOF And myrs.BOF Then
			myrs.Close()
			Exit Sub
		End If
		
		grid2.Clear()
		Dim c_cols_1 As Object = grid2.Columns.Add("")
		c_cols_1.width = 10
		Dim c_cols_2 As Object = grid2.Columns.Add("")
		c_cols_2.width = 110
		c_cols_2.textalign = 2
		' With patient names shown, column 3 is 500 wide. Otherwise column 3 has width 0, and
		' column 4 takes the 500 width to hold the group titles.
		If Checkaffichenom.Checked Then
			p = 4
			c_cols_2.textalign = 0
			Dim c_cols_3 As Object = grid2.Columns.Add("")
			c_cols_3.width = 500
			c_cols_3.textalign = 0
			
			Dim c_cols_4 As Object = grid2.Columns.Add("")
			c_cols_4.width = 100
			c_cols_4.textalign = 1
			Dim c_cols_5 As Object = grid2.Columns.Add("")
			c_cols_5.width = 100
			c_cols_5.textalign = 1
		Else
			p = 3
			c_cols_2.textalign = 0
			Dim c_cols_3 As Object = grid2.Columns.Add("")
			c_cols_3.width = 0
			c_cols_3.textalign = 0
			Dim c_cols_4 As Object = grid2.Columns.Add("")
			c_cols_4.width = 500
			c_cols_4.textalign = 1
			Dim c_cols_5 As Object = grid2.Columns.Add("")
			c_cols_5.width = 100
			c_cols_5.textalign = 1
		End If
		
		If Checkaffichenom.Checked Then
			l_datevisite = ""
			l_nomacte = "DATE VISITE"
			l_libacte_tmp = "PATIENT"
			l_montanttotal = "SOMME"
			l_montantpaye = "NOMBRE"
		Else
			l_datevisite = ""
			l_nomacte = "DATE VISITE"
			l_libacte_tmp = ""
			l_montanttotal = "SOMME"
			l_montantpaye = "NOMBRE"
		End If
		
		add_ligne("", l_nomacte, l_libacte_tmp, l_montanttotal, l_montantpaye, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite)
		
		add_ligne("", l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa)
		
		s_nomacte = ""
		Do While Not myrs.EOF
			
			l_datevisite = ""
			l_nomacte = ""
			l_libacte_tmp = ""
			l_montanttotal = ""
			l_montantpaye = ""
			
			'******** traitement des rubriques numeros
			
			Dim l_test As Boolean
			l_test = False
			' A new group starts when the act name differs from l_nomacte_tmp. The first row
			' always starts one while that value is still "".
			If Not IsDBNull(myrs.Fields("nomacte").Value) Then
				If l_nomacte_tmp <> myrs.Fields("nomacte").Value Then l_test = True
			End If
			
			' For "SAISIE CCAM" the act-name test is overridden: only a change of libacte,
			' compared with the label saved at the last group start, opens a new group.
			Select Case UCase(myrs.Fields("nomacte").Value)
				Case "SAISIE CCAM"
					If l_libacte <> myrs.Fields("libacte").Value Then
						l_test = True
					Else
						l_test = False
					End If
			End Select
			
			If l_test Then
				' No subtotal is written before the first group. The amount subtotal is left blank
				' for "tous", where francs and euros would be mixed. The counters then restart for
				' the next group.
				If l_nomacte_tmp <> "" Then
					add_ligne("", l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa)
					If Checkaffichenom.Checked Then
						l_libacte_tmp = "                                          Totaux :"
					Else
						l_nomacte = " Totaux :"
					End If
					If s_paiement <> "tous" Then l_montanttotal = Format(mntacte, "fixed")
					l_montantpaye = nb_acte
					add_ligne("", l_nomacte, l_libacte_tmp, l_montanttotal, l_montantpaye, "", "", "", "", "")
					add_ligne("", "", "", "", "", "", "", "", "", "")
					nb_acte = 0
					mntacte = 0
				End If
				' The group title is libacte when it is non-null and non-empty, otherwise nomacte.
				If Not IsDBNull(myrs.Fields("libacte").Value) Then
					If myrs.Fields("libacte").Value <> "" Then
						l_nomacte_tmp = myrs.Fields("libacte").Value
						
					Else
						If Not IsDBNull(myrs.Fields("nomacte").Value) Then
							l_nomacte_tmp = myrs.Fields("nomacte").Value
						End If
					End If
				Else
					If Not IsDBNull(myrs.Fields("nomacte").Value) Then
						l_nomacte_tmp = myrs.Fields("nomacte").Value
					End If
				End If
				If excel > 0 Then
					s_nomacte = Space(CInt(excel / 2))
				End If
				l_datevisite = ""
				If Checkaffichenom.Checked Then
					l_nomacte_tmp = "[ " & l_nomacte_tmp & " ]"
					add_ligne("", l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite)
					' Centers the title in 50 characters. For example, "[ C ]" has 5 characters,
					' (50-5)/2 = 22.5, and CInt rounds it to 22 leading spaces. 100 trailing
					' spaces follow.
					l_nomacte_tmp = VB.Right(New String(" ", 100), CInt(Val(50 - Len(l_nomacte_tmp)) / 2)) & l_nomacte_tmp & New String(" ", 100)
					add_ligne("", l_datevisite, l_nomacte_tmp, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite)
					add_ligne("", l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite)
				Else
					l_nomacte_tmp = "[ " & l_nomacte_tmp & " ]"
					l_nomacte_tmp = VB.Right(New String(" ", 100), CInt(Val(50 - Len(l_nomacte_tmp)) / 2)) & l_nomacte_tmp & New String(" ", 100)
					add_ligne("", l_datevisite, l_datevisite, l_nomacte_tmp, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite, l_datevisite)
				End If
				' The raw nomacte and libacte are saved after the title is built, because the next
				' row's group tests compare against them.
				l_nomacte_tmp = myrs.Fields("nomacte").Value
				l_libacte = ""
				If Not IsDBNull(myrs.Fields("libacte").Value) Then
					l_libacte = myrs.Fields("libacte").Value
				End If
			End If
			
			l_nomacte = myrs.Fields("DateVISITE").Value
			l_libacte_tmp = myrs.Fields("Patient").Value
			' Rows with no saved label take Montanttotal, and labelled rows take somme.
			If l_libacte = "" Then
				l_montanttotal_tmp = myrs.Fields("Montanttotal").Value
			Else
				l_montanttotal_tmp = myrs.Fields("somme").Value
			End If
			
			' The "Fixed" text, with two decimals, is added to the Double through late conversion
			' under Option Strict Off, so it follows the current culture's decimal separator.
			l_montanttotal = Format(l_montanttotal_tmp, "Fixed")
			If l_montanttotal <> "" Then mntacte = mntacte + l_montanttotal
			l_montantpaye = myrs.Fields("NOMBRES").Value
			' NOMBRES adds to the group count, so a row can count for several acts.
			nb_acte = nb_acte + l_montantpaye
			i_nb = i_nb + l_montantpaye
			
			add_ligne("", l_nomacte, l_libacte_tmp, l_montanttotal, l_montantpaye, "", "", "", "", "")
			
			myrs.MoveNext()
		Loop 
		
		
		' The closing totals are those of the last group only, because the counters were reset at
		' each group change.
		add_ligne("", l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa)
		
		If Checkaffichenom.Checked Then
			l_libacte_tmp = "                                          Totaux :"
			l_nomacte = ""
		Else
			l_libacte_tmp = ""
			l_nomacte = "Totaux :"
		End If
		l_montanttotal = ""
		If s_paiement <> "tous" Then l_montanttotal = Format(mntacte, "Fixed")
		l_montantpaye = nb_acte
		nb_acte = 0
		mntacte = 0
		
		add_ligne("", l_nomacte, l_libacte_tmp, l_montanttotal, l_montantpaye, "", "", "", "", "")
		add_ligne("", l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa)
		myrs.Close()
		
		Exit Sub
gestion_err: 
		Resume Next
		'Affichage de l'erreur------------------------------------------------
		' traitement de l'erreur
		If Err.Number <> 0 Then
			Msg = "L'erreur N°:" & Str(Err.Number) & " a été générée par " & Err.Source & Chr(13) & Err.Description
			MsgBox(Msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
		Else
			MsgBox(" vérifiez si votre imprimante est bien connectée. ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention erreur N° : " & Err.Number)
		End If
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	Private Sub visu2()
		'on traite le résultat
		
		Dim s_requete As String
		Dim s_nomacte As String
		Dim ret As Short
		
		Dim myrs As DAO.Recordset
		
		Dim nb_acte As Short
		Dim nbbanque As Short
		Dim totacte As Double
		Dim totbanque As Double
		Dim numbanque As String
		Dim l_numbanque As String
		
		Dim n_nbcars As Integer
		Dim s_nom_tmp As String
		Dim s_nom_tmp2 As String
		
		totacte = CDbl(0)
		totbanque = CDbl(0)
		numbanque = ""
		l_numbanque = ""
		
		nb_acte = 0
		nbbanque = 0
		
		' Uses etat2.ini, with a default left margin of 200.
		mi_margegauche = GetPrivateProfileInt("impressions", "margegauche", 200, varpathmod & "etat2.ini")
		
		s_nom_tmp = Space(255)
		n_nbcars = GetPrivateProfileString("impressions", "titreetat", "ETAT DE REMISE EN BANQUE", s_nom_tmp, 250, varpathmod & "etat2.ini")
		l_titreetat = VB.Left(s_nom_tmp, n_nbcars)
		' traitement des euros -------------------------
		If Option_f_e(1).Visible Then
			If Option_f_e(1).Checked Then
				l_titreetat = l_titreetat & " - *** EUROS ***"
			Else
				l_titreetat = l_titreetat & " - *** " & UCase(Option_f_e(0).Text) & " ***"
			End If
		End If
		
		' lecture du caractere separateur
		s_nom_tmp = Space(255)
		n_nbcars = GetPrivateProfileString("impressions", "chrsepa", "_", s_nom_tmp, 250, varpathmod & "etat2.ini")
		l_chrsepa = VB.Left(s_nom_tmp, n_nbcars)
		l_chrsepa = New String(l_chrsepa, 100)
		
		'entete
		ret = WritePrivateProfileString("impressions", "entetel2", "Nom : " & Me.ndoc.Text & "  " & Me.pdoc.Text, varpathmod & "etat2.ini")
		ret = WritePrivateProfileString("impressions", "entetel4", "Banques : " & Me.Label13.Text, varpathmod & "etat2.ini")
		ret = WritePrivateProfileString("impressions", "entetel7", " " & Me.Label26.Text & "         " & Me.Label27.Text & "        " & Me.Label28.Text, varpathmod & "etat2.ini")
		
		On Error GoTo gestion_err
		
		'--------------------------------------------------------
		grid2.Clear()
		' Column 1 is hidden. Bank, payer and amount follow, with amounts in the fourth column.
		Dim c_cols_1 As Object = grid2.Columns.Add("")
		c_cols_1.width = 0
		Dim c_cols_2 As Object = grid2.Columns.Add("")
		c_cols_2.width = 320
		c_cols_2.textalign = 0
		Dim c_cols_3 As Object = grid2.Columns.Add("")
		c_cols_3.width = 270
		c_cols_3.textalign = 0
		
		Dim c_cols_4 As Object = grid2.Columns.Add("")
		c_cols_4.width = 110
		c_cols_4.textalign = 1
		s_nomacte = ""
		
		l_numbanque = "ETABLISSEMENT PAYEUR - AGENCE"
		s_nom_tmp = "EMETTEUR DU CHEQUE"
		s_nom_tmp2 = "MONTANT"
		add_ligne("", l_numbanque, s_nom_tmp, s_nom_tmp2, s_nomacte, s_nomacte, s_nomacte, s_nomacte, s_nomacte, s_nomacte)
		
		add_ligne("", l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa)
		
		'-----------
		
		On Error GoTo gestion_err
		
		'--------------------------------------------------------
		
		
		s_requete = "SELECT * From PAIEMENT WHERE CODEPAIEMENT=""C"" AND crystal=""X"""
		' When subtotals are on, rows are sorted by BANQUEPAYEUR before PAYEUR.
		If Check1.Checked Then
			s_requete = s_requete & " ORDER BY PAIEMENT.BANQUEPAYEUR,PAIEMENT.PAYEUR"
		Else
			s_requete = s_requete & " ORDER BY PAIEMENT.PAYEUR"
		End If
		
		myrs = mydbc.OpenRecordset(s_requete, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		
		
		If Not (myrs.BOF And myrs.EOF) Then
			Do While Not myrs.EOF
				s_nomacte = ""
				
				' nb_acte <> 0 skips the test on the first row and right after a subtotal. The
				' subtotal is emitted when the bank differs from the last non-null bank seen.
				If Check1.Checked And nb_acte <> 0 Then
					If numbanque <> myrs.Fields("BANQUEPAYEUR").Value Then
						
						add_ligne("", l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa)
						l_numbanque = "    Nombres de chèques: " & CStr(nb_acte)
						s_nom_tmp = "                  Total :"
						s_nom_tmp2 = Format(totbanque, "Fixed")
						nb_acte = 0
						totbanque = 0
						add_ligne("", l_numbanque, s_nom_tmp, s_nom_tmp2, "", "", "", "", "", "")
						
						add_ligne("", l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa)
					End If
				End If
				'********************************************
				l_numbanque = ""
				s_nom_tmp = ""
				s_nom_tmp2 = ""
				If Not IsDBNull(myrs.Fields("BANQUEPAYEUR").Value) Then
					l_numbanque = Trim(myrs.Fields("BANQUEPAYEUR").Value)
				End If
				' numbanque changes only for non-null banks, so a row with a null bank keeps the
				' previous bank for the next comparison.
				If Not IsDBNull(myrs.Fields("BANQUEPAYEUR").Value) Then
					numbanque = Trim(myrs.Fields("BANQUEPAYEUR").Value)
				End If
				s_nom_tmp = Trim(myrs.Fields("PAYEUR").Value)
				' A null Montantpaye leaves the amount cell blank and adds nothing to the totals,
				' but the cheque is still counted below.
				If Not IsDBNull(myrs.Fields("Montantpaye").Value) Then
					s_nom_tmp2 = Format(myrs.Fields("Montantpaye").Value, "Fixed")
					totacte = totacte + Format(myrs.Fields("Montantpaye").Value, "Fixed")
					totbanque = totbanque + Format(myrs.Fields("Montantpaye").Value, "Fixed")
				End If
				' nbbanque counts cheques for the grand total, and nb_acte counts them for the
				' current bank. Both are Short, so they hold up to 32767.
				nbbanque = nbbanque + 1
				nb_acte = nb_acte + 1
				
				add_ligne("", l_numbanque, s_nom_tmp, s_nom_tmp2, "", "", "", "", "", "")
				
				myrs.MoveNext()
			Loop 
			' Writes the subtotal of the last bank, which no bank change inside the loop triggers.
			If Check1.Checked And nb_acte <> 0 Then
				add_ligne("", l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa)
				l_numbanque = "    Nombres de chèques: " & CStr(nb_acte)
				s_nom_tmp = "                  Total :"
				s_nom_tmp2 = Format(totbanque, "Fixed")
				add_ligne("", l_numbanque, s_nom_tmp, s_nom_tmp2, "", "", "", "", "", "")
				nb_acte = 0
				totbanque = 0
			End If
			add_ligne("", l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa, l_chrsepa)
			If Check1.Checked Then
				lignegrid(l_chrsepa, 3, 110)
			End If
			l_numbanque = "    Nombres de chèques: " & CStr(nbbanque)
			
			s_nom_tmp = "          Montant total :"
			
			s_nom_tmp2 = Format(totacte, "Fixed")
			add_ligne("", l_numbanque, s_nom_tmp, s_nom_tmp2, "", "", "", "", "", "")
		End If
		
		' Both the empty and the filled paths reach this line, so varsaveremise is set even when
		' no cheque matched.
		myrs.Close()
		' This is reached only when the slip was built without a runtime error.
		varsaveremise = 1
		Exit Sub
' The error path reports the error and closes the recordset only if it was opened. It restores the
' cursor and leaves varsaveremise unchanged.
gestion_err: 
		Msg = "L'erreur N°:" & Str(Err.Number) & " a été générée par " & Err.Source & Chr(13) & Err.Description
		MsgBox(Msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
		If Not myrs Is Nothing Then myrs.Close()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		Exit Sub
	End Sub
End Class
