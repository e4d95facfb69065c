' Sets up the prescription window from INI settings and the patient shown in Form2. load_function
' reads size, colours, billing modes, the banner message, three text formats and the two-zone
' options. It also writes the name and an age and weight header, calls the combo and history
' loaders, and disables the save and print commands. The shared flag enresize stays True while
' loading so that Choix_raw_TLP0 does not hide and show TLP0 itself. largesizeante enlarges one
' history panel, and loadcombotab fills ListTab. Form4ord_Load wraps load_function_form in
' suspended layout.
Option Strict Off
Option Explicit On

Imports Fisi
Partial Friend Class Form4ord
	Inherits System.Windows.Forms.Form
	
	Sub load_function()
		
		Dim index As Integer
		Dim l_retour As String
		
		' Any runtime error jumps to traiterror. Error 5 is retried there, and every other error
		' is shown in a message box before the form closes.
		On Error GoTo traiterror
		
		' AvecBCB is only ever set to True here, never reset to False.
		If GetPrivateProfileInt("BCBsession", "Lien", 0, Filenameini) = 1 Then AvecBCB = True
		
		enresize = True
		Me.BackColor = MDIForm1.BackColor
		
		varformulaire = "Form4ord"
		System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
		
		vidxinter = 0
		vdowncombo = 0
		vkeycombo = 0
		maxido = 0
		vopenordo = -1
		
		Me.SuspendLayout()
		
		ReDim arraynewobjetordo(0)
		varnewobjetordo = 0
		
		Dim i As Integer
		Dim appname As String
		Dim chppath As String
		Dim acceder_vb6 As Object = -1
		' MDIForm1.Tag is used as a counter and goes up by one on each call.
		MDIForm1.Tag = CDbl(MDIForm1.Tag) + 1
		Me.Tag = 0
		vform4ord = 0
		
		varcomboordoprecedente = 0
		' initialisation de la taille de l'écran
		If WindowState <> System.Windows.Forms.FormWindowState.Maximized And g_form_max = False Then
			' The INI values are in twips, and dividing by 15 turns them into pixels: the width
			' default of 9870 gives 658. They apply only when the form is neither maximized nor
			' forced to maximize by g_form_max.
			Me.Width = CInt(GetPrivateProfileInt("ordonnance", "width", 9870, Filenameini) / 15)
			Me.Height = CInt(GetPrivateProfileInt("ordonnance", "height", 6285, Filenameini) / 15)
			Me.Top = CInt(GetPrivateProfileInt("ordonnance", "top", 60, Filenameini) / 15)
			Me.Left = CInt(GetPrivateProfileInt("ordonnance", "left", 90, Filenameini) / 15)
		End If
		' initilisationde la couleur de l'écran
		Dim l_couleur As String
		l_couleur = Space(255)
		' GetPrivateProfileString returns the number of characters copied, and the buffer size
		' passed is 12. Keeping that many characters drops the space padding, and Val then reads
		' the "&H" hex text as an OLE colour.
		i = GetPrivateProfileString("ordonnance", "color", "&H80C0FF", l_couleur, 12, Filenameini)
		l_couleur = Strings.Left(l_couleur, i)
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(Val(l_couleur))
		
		'*****************************************
		' chargement des caracteristiques de tailles
		'*****************************************
		BCOLOR = loadsize(Me, "ordonnance")
		
		'******************
		Label6.BackColor = Combodateordo.BackColor
		Label7.BackColor = Combodateordo.BackColor
		Label6.ForeColor = Combodateordo.ForeColor
		TLP0.Controls.Add(TLP_ordo, 3, 3)
		TLP2.Controls.Add(TLP2_2, 0, 1)
		Call Choix_Column_TLP2_2(1)
		
		
		If g_form_max = True Then
			WindowState = System.Windows.Forms.FormWindowState.Maximized
		End If
		
		
		If g_vidal = True Then
			Btcdvidal.Visible = True
			btinter.Visible = True
			If GetPrivateProfileInt("vidal", "ctlcid", 1, Filenameini) = 1 Then
				btinter.Text = "Int&eraction && C.Indic."
				ToolTip1.SetToolTip(btinter, "Rechercher les interactions et les contre-indications.")
			Else
				btinter.Text = "Contrôle d'interaction"
				ToolTip1.SetToolTip(btinter, "Rechercher les interactions.")
			End If
			' The two layout calls differ only in the sixth and seventh arguments, in step with
			' showing or hiding the two Vidal buttons.
			Call Choix_Column_TLP3_2(2, 0, 2, 2, 2, 1, 1, 2, 2)
		Else
			Btcdvidal.Visible = False
			btinter.Visible = False
			Call Choix_Column_TLP3_2(2, 0, 2, 2, 2, 0, 0, 2, 2)
		End If
		
		'' mode de facturation chargement  ***************
		'' -------------------------------
		' mode rmo
		chppath = Space(255)
		i = GetPrivateProfileString(appnameini, "rmo", "", chppath, 255, Filenameini)
		' The API leaves a terminating null after the value and space padding after that. Trim
		' removes the padding, and Left(..., Len - 1) removes the null. An empty value therefore
		' ends up as "".
		chppath = Trim(chppath)
		vrmos = Strings.Left(chppath, Len(chppath) - 1)
		
		' mode non rmo
		chppath = Space(255)
		i = GetPrivateProfileString(appnameini, "nonrmo", "", chppath, 255, Filenameini)
		chppath = Trim(chppath)
		vnonrmos = Strings.Left(chppath, Len(chppath) - 1)
		'' fin mode de facturation
		
		''initialisation du message en haut de la fenêtre
		
		load_message()
		
		''date de création de l'ordonnance
		
		Text1.Value = CDate(Format(Now, "dd/MM/yyyy"))
		''patiente actuelle
		Label7.Text = " " & Form2.nom.Text
		Label6.Text = " " & Form2.Prenom.Text
		If g_droitINS = False Then
			Label7.Text = replace_all(Label7.Text, "*")
			Label6.Text = replace_all(Label6.Text, "*")
		End If
		
		'comparer la nouvelle ordonnance à l'ancienne  default "yes"
		appnameini = "ordonnance"
		chppath = Space(255)
		i = GetPrivateProfileString(appnameini, "supordoold", "yes", chppath, 255, Filenameini)
		chppath = Trim(chppath)
		chppath = Strings.Left(chppath, Len(chppath) - 1)
		' Only the exact text "yes" turns vsupordoold on; any other value, including an empty one,
		' leaves it False.
		If chppath = "yes" Then
			vsupordoold = True
		Else
			vsupordoold = False
		End If
		
		Line1.BackColor = _SSPanel3_1.ForeColor
		Line2.BackColor = _SSPanel3_1.ForeColor
		Label6.ForeColor = Combodateordo.ForeColor
		Label7.ForeColor = Combodateordo.ForeColor
		Call Choix_raw_TLP0(2)
		
		chppath = Space(255)
		i = GetPrivateProfileString(appnameini, "msg", "1", chppath, 255, Filenameini)
		chppath = Trim(chppath)
		chppath = Strings.Left(chppath, Len(chppath) - 1)
		' With msg at "1" and a non-empty option/message, the buttons move to the top and SSPanel4
		' shows the text. Row 3 of TLP0 is then opened through Choix_raw_TLP0(3) instead of row 2.
		If chppath = "1" Then
			appnameini = "option"
			chppath = Space(255)
			i = GetPrivateProfileString(appnameini, "message", "", chppath, 255, Filenameini)
			chppath = Trim(chppath)
			chppath = Strings.Left(chppath, Len(chppath) - 1)
			If chppath <> "" Then
				BTenregistrer.Top = 0
				BTimprimer.Top = 0
				BTfermer.Top = 0
				Btannuler.Top = 0
				Btdirectprint.Top = 0
				SSPanel4.Visible = True
				SSPanel4.Text = chppath
				BTimprimer.PerformClick()
				chppath = Space(255)
				i = GetPrivateProfileString("ordonnance", "colormsg", "", chppath, 255, Filenameini)
				chppath = Trim(chppath)
				chppath = Strings.Left(chppath, Len(chppath) - 1)
				If chppath <> "" Then
					SSPanel4.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(chppath))
					Line1.BackColor = SSPanel4.BackColor
				End If
				Call Choix_raw_TLP0(3)
				
			End If
		End If
		TLP3_2.BackColor = System.Drawing.SystemColors.ButtonFace
		TLP_Format.BackColor = System.Drawing.SystemColors.ButtonFace
		Checkbz.ForeColor = System.Drawing.Color.Black
		If controle_droit("Form4ord", "Création") = True Then
			Call controlobjet(Me.Name)
		End If
		If g_form_max = True Then
			WindowState = System.Windows.Forms.FormWindowState.Maximized
		End If
		' formatTab keeps three entries, 0 to 2, each read from keys carrying that index, for
		' example formatFont1 and formatSize1. Entry 2's enabled flag decides below how the
		' prescription boxes are filled.
		ReDim Preserve formatTab(2)
		For i = 0 To 2
			chppath = Space(1000)
			index = GetPrivateProfileString("ordonnance", "formatTEXTRTF" & Trim(CStr(i)), " ", chppath, 1000, Filenameini)
			chppath = Trim(chppath)
			chppath = Strings.Left(chppath, Len(chppath) - 1)
			formatTab(i).rtftext = chppath
			
			chppath = Space(255)
			index = GetPrivateProfileString("ordonnance", "formatFont" & Trim(CStr(i)), "MS sans Serif", chppath, 255, Filenameini)
			chppath = Trim(chppath)
			chppath = Strings.Left(chppath, Len(chppath) - 1)
			formatTab(i).FontName = chppath
			formatTab(i).FontSize = GetPrivateProfileInt("ordonnance", "formatSize" & Trim(CStr(i)), 8, Filenameini)
			index = GetPrivateProfileInt("ordonnance", "formatRTF" & Trim(CStr(i)), 0, Filenameini)
			' With Option Strict Off the string "1" is converted to a number, so only an INI value
			' of exactly 1 enables the format.
			If index = "1" Then
				formatTab(i).enabled = True
			Else
				formatTab(i).enabled = False
			End If
		Next 
		' chargement du format du texte FIN
		'''''''''''''''''''''''''''''''''''''''''''''
		l_agepoids = ""
		
		''''''''''''''''''''''''''''''''''''''''''''''
		' 20/12/2002 mettreAGE & POIDS dans ordonance
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		If Form2.dnaiss.Text <> "" Then
			' The header is built only when the patient is younger than agemax (default 15) and
			' vordopoid is set. An 8-year-old with the default gets a weight line, then an age
			' line, each ending in Chr(10).
			index = GetPrivateProfileInt("ordonnance", "agemax", CInt("15"), Filenameini)
			If ecartannee(Form2.dnaiss.Text) < index And vordopoid = True Then
				l_saut = Chr(10)
				l_poids = FlashScreen.ChargerRessource(172) & Form2._textinf1_0.Text & FlashScreen.ChargerRessource(173)
				l_age = FlashScreen.ChargerRessource(174) & recup_age
				l_agepoids = l_poids & l_saut & l_age & l_saut
			End If
		End If
		
		vordo = ordonnance
		' With format 2 active, both boxes are cleared and formatted by si_vide_format before the
		' header goes in as SelectedText, so the header takes that format. Otherwise the header is
		' set as plain Text with the caret at its end. The font is then made bold or regular from
		' vstyletext, unless g_police_resize is set.
		If formatTab(2).enabled = True Then
			ordonnance.Text = ""
			ordo2.Text = ""
			si_vide_format(ordonnance)
			si_vide_format(ordo2)
			If l_agepoids <> "" Then ordonnance.SelectedText = l_agepoids
		Else 
			If l_agepoids <> "" Then
				ordonnance.Text = l_agepoids
				vordo.SelectionStart = Len(vordo.Text)
			End If
			If vstyletext = True And g_police_resize = False Then
				ordonnance.Font = New System.Drawing.Font(ordonnance.Font, System.Drawing.FontStyle.Bold)
				ordo2.Font = New System.Drawing.Font(ordo2.Font, System.Drawing.FontStyle.Bold)
				oldordonnance.Font = New System.Drawing.Font(oldordonnance.Font, System.Drawing.FontStyle.Bold)
				
			Else
				ordonnance.Font = New System.Drawing.Font(ordonnance.Font, System.Drawing.FontStyle.Regular)
				ordo2.Font = New System.Drawing.Font(ordo2.Font, System.Drawing.FontStyle.Regular)
				oldordonnance.Font = New System.Drawing.Font(oldordonnance.Font, System.Drawing.FontStyle.Regular)
			End If
		End If
		ordo2.Text = ""
		oldordonnance.Text = ""
		
		''tootiptext_sur_les controls
		
		
		ToolTip1.SetToolTip(Combodateordo, Combodateordo.Text)
		ToolTip1.SetToolTip(Comboordonnance, Comboordonnance.Text)
		ToolTip1.SetToolTip(comboposologie, comboposologie.Text)
		ToolTip1.SetToolTip(Comboexamen, Comboexamen.Text)
		
		
		''nombre d'order afficher
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		i = GetPrivateProfileInt("ordonnance", "panel_nbrO", 1, Filenameini)
		If i = 1 Then SSLabel_nbrO.Visible = True
		
		loadIni_OrdoStruct() '' cette ligne doit etre avant la suivante
		vordo = ordonnance
		vordo.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
		
		''chargement de la combox de la posologie
		
		Call loadposologie()
		
		''chargement de la combox de la prescription
		
		Call loadprescription()
		
		Call loadexam()
		
		''chargement de la combox des onglets
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		Call loadcombotab()
		
		''chargement de la combox Cip ou LD LR
		
		Call loadciptld()
		
		''couleur des label de controles
		
		''
		Label2.ForeColor = _SSPanel3_1.ForeColor
		
		' chargement des antecedents
		' configuration du bandeau de 7 info supplementaires//
		' desactivation de la rubrique si ANTE n'est pas dans le
		' fichier .ini
		''Parametres de paysage des antecedents//
		
		
		''
		AnteStruct1.FMFontsize = text0.Font.SizeInPoints
		AnteStruct1.FMbackcolorZS = text0.BackColor
		AnteStruct1.FMforecolorZS = text0.ForeColor
		''chargemennt dans la combox
		
		Call loadpa()
		l_savetextante = False
		Call load_menu_ante()
		Call loadphysio()
		l_savephysio = False
		Call sizeante()
		
		''
		''bouton inactifs pour enregistre imprime etc.
		
		TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer,imprimer", False)
		Timer_panel_gauche.Enabled = True
		''recherche des droits
		If Combodateordo.Items.Count = 0 Then active_control_droit(Me.Name)
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Label2.BackColor = Label1.BackColor '' changement de couleur sur winndows7

		' The image is copied into a new Bitmap so that its yellow pixels can be made transparent
		' and the copy put back on the button.
		Dim bmp As New Bitmap(command3d2.Image)
		bmp.MakeTransparent(System.Drawing.Color.Yellow)
		command3d2.Image = bmp
		MDIForm1._menufichier_13.Enabled = False
		BTimprimer.Enabled = False
		Btdirectprint.Enabled = False
		BTenregistrer.Enabled = False
		Btannuler.Enabled = False
		MDIForm1._menufichier_2.Enabled = False
		SSLabel_nbrO.ForeColor = _SSPanel3_1.ForeColor
		'''maximiser la fenetre ordonnance
		TLP_ordo.Dock = DockStyle.Fill
		
		TLP2_2.Dock = DockStyle.Fill
		TLP0.Dock = DockStyle.Fill
		
		
		
		
		
		appnameini = "ordonnance"
		chppath = Space(255)
		i = GetPrivateProfileString(appnameini, "%Z1", "50", chppath, 250, Filenameini)
		' Val reads the leading digits and stops at the null, so text that is not a number gives
		' 0. The value is then held between 5 and 95: 0 becomes 5 and 120 becomes 95.
		If IsNumeric(Val(Strings.Left(chppath, Len(chppath) - 1))) Then
			varbz = CInt(Val(Strings.Left(chppath, Len(chppath) - 1)))
		Else
			varbz = 50
		End If
		If varbz < 5 Then
			varbz = 5
		End If
		If varbz > 95 Then
			varbz = 95
		End If
		
		chppath = Space(255)
		i = GetPrivateProfileString(appnameini, "Bizone", "no", chppath, 255, Filenameini)
		' Here the returned length trims the buffer, so chppath holds exactly the stored value.
		chppath = Strings.Left(chppath, i)
		' SSRibbonALD follows Form2's ALD box. Its Tag reads "en cours" only while Checked is
		' being set.
		If Form2.CheckALD.Checked = True Then
			SSRibbonALD.Tag = "en cours"
			SSRibbonALD.Checked = True
			SSRibbonALD.Tag = ""
		End If
		If chppath = "yes" Then
			Checkbz.Visible = True
			SSRibbonALD.Visible = True
			chppath = Space(255)
			i = GetPrivateProfileString(appnameini, "BZ", "no", chppath, 255, Filenameini)
			Dim l_bz As String
			l_bz = Strings.Left(chppath, i)
			' Checkbz, vbizone and vbizone_tjs are turned on together when BZ is "yes" or the ALD
			' ribbon is checked, and turned off together otherwise.
			If l_bz = "yes" Or SSRibbonALD.Checked Then
				Checkbz.Checked = True
				vbizone_tjs = True
				vbizone = True
				
			Else
				Checkbz.Checked = False
				vbizone = False
				vbizone_tjs = False
			End If
			chppath = Space(255)
		Else
			Checkbz.Visible = False
			SSRibbonALD.Visible = False
		End If
		Me.ResumeLayout()
		enresize = False
		Me.Tag = "0"
		
		TLP0.Visible = True
		Color_Barre(Me.BackColor)
		ResizeWallpaper(Me, Me.Name)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		On Error GoTo 0
		Exit Sub
traiterror: 
		' For error 5, i counts the retries and Resume runs the failing statement again. Once i
		' passes 10, it is reset and Resume Next skips that statement. The count starts from
		' whatever i held, since i is also the loop variable above.
		Select Case Err.Number
			Case 5
				i = i + 1
				If i > 10 Then
					i = 0
					Resume Next
				End If
				Resume 
		End Select
		'%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
		' la gestion des erreurs on recuper on affiche puis
		' on ferme la fenetre
		g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source
		g_MSG1 = Err.Description & Chr(10) & Chr(13) & FlashScreen.ChargerRessource(102)
		MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
		BTfermer.PerformClick()
		' Resume L1 clears the error state before enresize is reset, after the close has been
		' requested.
		Resume L1
L1: 
		enresize = False
	End Sub
	''' <summary>
	''' Counts the visible panels among PA(0) to PA(6) and stacks them with 30-twip (2-pixel) gaps.
	''' Each visible panel other than vi gets two Comboante(vi) heights plus 15 twips, and panel vi
	''' gets the rest. With TLP_Ante 400 px high, three visible panels and a 21 px combo, the others
	''' get 645 twips (43 px). vi gets 6000 − 120 − 1290 = 4590 twips, which is 306 px.
	''' </summary>
	Sub largesizeante(ByRef vi As Short)
		
		Dim i As Object
		Dim nb_ante As Integer
		Dim hauttot As Integer
		Dim hautpa As Integer
		Dim l_haut As Integer
		Dim l_topmin As Short
		Dim l_top As Integer
		Dim fin As Short
		
		
		For i = 0 To 6
			If PA(i).Visible = True Then nb_ante = nb_ante + 1
		Next 
		l_haut = 30
		hauttot = (nb_ante + 1) * l_haut
		hautpa = ((15 * Comboante(vi).Height * 2) + 15)
		hauttot = (15 * TLP_Ante.Height) - hauttot
		hauttot = hauttot - (hautpa * (nb_ante - 1))
		l_top = l_haut
		For i = 0 To 6
			If PA(i).Visible = True Then
				PA(i).Top = CInt(l_top / 15)
				If i = vi Then
					PA(i).Height = CInt(hauttot / 15)
				Else
					PA(i).Height = CInt(hautpa / 15)
				End If
				' The next panel's top is read back from the rounded pixel values, so rounding
				' does not build up a drift between the panels.
				l_top = (15 * PA(i).Top) + (15 * PA(i).Height) + l_haut
			End If
		Next 
		Call sizeante()
	End Sub
	
	''' <summary>
	''' Rows of TLP0 are counted from 1, and only rows 2 and 3 are changed. cl picks which one
	''' opens: 2 gives row 2 a height of 4 and shows Line2, and 3 gives row 3 a height of 14 and
	''' shows SSPanel4. The other row collapses to 0, and any other cl collapses both.
	''' </summary>
	Sub Choix_raw_TLP0(ByVal cl As Integer)
		'  colonne | Width,Unité |  1 * Title,1 * Popup,1 * DoublePopup,1 * Toolbar,1 * All
		'   ligne  | Width, (unité)
		'		ligne 1 |      40 |  15 , Pixel , 15 , Pixel ,  15  ,  Pixel  ,  15  ,  Pixel
		' 		ligne 2 |      4   | 0.00 , Pixel , 1.50 , Pixel ,  1.50 ,  Pixel  ,  1.50  ,  Pixel
		'		ligne 3 |      14  |              ,            , 100.00, Pixel ,100.00,  Pixel  ,100.00,  Pixel
		' 		ligne 4 |	   40  |  15 , Pixel , 15 , Pixel ,  15 ,  Pixel  ,  15  ,  Pixel
		'		ligne 5 |      0   | 0.00 , Pixel , 0.00 , Pixel , 0.00 ,  Pixel  , 0.00  ,  Pixel
		
		Dim cell As System.Windows.Forms.RowStyle
		Dim l As Integer
		' TLP0 is hidden during the change only when no load is under way, so that the table is
		' not redrawn row by row.
		If enresize = False Then TLP0.Visible = False ' bloquage de l'écran
		For Each cell In TLP0.RowStyles
			l = l + 1
			
			Select Case l
				Case 2
					If l = cl Then
						cell.Height = 4
						Line2.Visible = True
						
					Else
						cell.Height = 0
						Line2.Visible = False
					End If
				Case 3
					If l = cl Then
						cell.Height = 14
						SSPanel4.Visible = True
						
					Else
						cell.Height = 0
						SSPanel4.Visible = False
					End If
				Case Else
			End Select
		Next cell
		If enresize = False Then TLP0.Visible = True
	End Sub
	
	''' <summary>
	''' Layout stays suspended and TLP0 hidden while the form loads. Patient data is loaded only
	''' when g_form_max is False, and chargee is set only when it is True.
	''' </summary>
	Private Sub Form4ord_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		AddClickHandlers(Me)
		sub_DoubleBuffered()
		Me.SuspendLayout()
		TLP0.Visible = False
		load_function_form()
		If g_form_max = False Then load_function_patient()
		TLP0.Visible = True
		Me.ResumeLayout()
		enresize = False
		If g_form_max = True Then chargee = True
	End Sub
	
	'*************************************************************************************
	'Nom de la procedure: loadcombotab
	'Objet: charger dans la combox tab
	'Variables entrantes:
	'Détail des modifications:
	' Date Initiales Raison de la modification
	' 28/01/2004 création
	
	''^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
	Sub loadcombotab(Optional ByRef l_ttes As Boolean = False)
		
		' Nothing is reloaded while the first column of TLP2_2 has zero width, and ListTab keeps
		' its old items. Otherwise the first item is resource 191 or 190 depending on l_ttes,
		' mirrored in Label1, followed by three fixed entries, with the first item selected.
		If TLP2_2.ColumnStyles(0).Width = 0 Then Exit Sub
		Dim i As Integer
		ListTab.Items.Clear()
		
		''chargement  table motif
		If l_ttes = True Then
			ListTab.Items.Add(FlashScreen.ChargerRessource(191))
			Label1.Text = FlashScreen.ChargerRessource(191)
		Else
			ListTab.Items.Add(FlashScreen.ChargerRessource(190))
			Label1.Text = FlashScreen.ChargerRessource(190)
		End If
		ListTab.Items.Add(FlashScreen.ChargerRessource(365))
		ListTab.Items.Add(FlashScreen.ChargerRessource(364))
		ListTab.Items.Add(FlashScreen.ChargerRessource(376))
		ListTab.SelectedIndex = 0
	End Sub
End Class
