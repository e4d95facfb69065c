' Handles the prescription form's user interaction: double buffering for the form and its layout
' panels, a hover-select list that forwards to four section buttons, the arrow panels and combo
' boxes, autocomplete in the flash combo, and the print and reset paths. An ePrescription print
' goes through imprimer_Eprescription_interne, which may defer to the message loop. It then checks
' narcotic products and renewal durations, waits for the service status, prints with imprimer_ordo
' and saves through enregistrerOrdonnance. Shared state lives in globals such as vkeycombo,
' g_Eordonnance and g_PDFprint, and in the ini file named by Filenameini. RAZ_function empties the
' form and reloads the patient record, while FormClosed_function stores window geometry on close.
Option Strict Off
Option Explicit On
Imports Teleservices

Partial Friend Class Form4ord
	Inherits System.Windows.Forms.Form
	
	Private Sub sub_DoubleBuffered()
		' Active le DoubleBuffered pour certains objets 
		' Sans le double buffering, lorsque l'on modifie la couleur d'un composant chevauchant, l'affichage se deforme...
		' Mais avec le double buffering, les composants sont moins beaux.... Dommage....
		
		' Ordonnance.vb -------------------------------------------------------------------------------------------------------
		Dim myType1 As Type = Me.GetType()
		' DoubleBuffered is a protected member of Control, so it can only be set from outside
		' through reflection with NonPublic and Instance flags. Every block below repeats this
		' get-then-set pattern on one control. Each control must already exist when this runs,
		' otherwise GetType on an unset field throws.
		Dim myPropertyInfo1 As System.Reflection.PropertyInfo = myType1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfo1.SetValue(Me, True, Nothing)
		
		' TLP0 -------------------------------------------------------------------------------------------------------
		Dim myType_TLP0 As Type = TLP0.GetType()
		Dim myPropertyInfoTLP0 As System.Reflection.PropertyInfo = myType_TLP0.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP0.SetValue(TLP0, True, Nothing)

		' TLP1 -------------------------------------------------------------------------------------------------------
		Dim myType_TLP1 As Type = TLP1.GetType()
		Dim myPropertyInfoTLP1 As System.Reflection.PropertyInfo = myType_TLP1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP1.SetValue(TLP1, True, Nothing)
		
		' TLP2 -------------------------------------------------------------------------------------------------------
		Dim myType_TLP2 As Type = TLP2.GetType()
		Dim myPropertyInfoTLP2 As System.Reflection.PropertyInfo = myType_TLP2.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP2.SetValue(TLP2, True, Nothing)
		
		' TLP2_1 -------------------------------------------------------------------------------------------------------
		Dim myType_TLP2_1 As Type = TLP2_1.GetType()
		Dim myPropertyInfoTLP2_1 As System.Reflection.PropertyInfo = myType_TLP2_1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP2_1.SetValue(TLP2_1, True, Nothing)
		
		' TLP2_2_1 -------------------------------------------------------------------------------------------------------
		Dim myType_TLP2_2_1 As Type = TLP2_2_1.GetType()
		Dim myPropertyInfoTLP2_2_1 As System.Reflection.PropertyInfo = myType_TLP2_2_1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP2_2_1.SetValue(TLP2_2_1, True, Nothing)

		' TLP2_2_1_1 -------------------------------------------------------------------------------------------------------
		Dim myType_TLP2_2_1_1 As Type = TLP2_2_1_1.GetType()
		Dim myPropertyInfoTLP2_2_1_1 As System.Reflection.PropertyInfo = myType_TLP2_2_1_1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP2_2_1_1.SetValue(TLP2_2_1_1, True, Nothing)
		
		' TLP3_1 -------------------------------------------------------------------------------------------------------
		Dim myType_TLP3_1 As Type = TLP3_1.GetType()
		Dim myPropertyInfoTLP3_1 As System.Reflection.PropertyInfo = myType_TLP3_1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP3_1.SetValue(TLP3_1, True, Nothing)

		' TLP_Ante -------------------------------------------------------------------------------------------------------
		Dim myType_TLP_Ante As Type = TLP_Ante.GetType()
		Dim myPropertyInfoTLP_Ante As System.Reflection.PropertyInfo = myType_TLP_Ante.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP_Ante.SetValue(TLP_Ante, True, Nothing)

		' TLP_Combo_Ordo -------------------------------------------------------------------------------------------------------
		Dim myType_TLP_Combo_Ordo As Type = TLP_Combo_Ordo.GetType()
		Dim myPropertyInfoTLP_Combo_Ordo As System.Reflection.PropertyInfo = myType_TLP_Combo_Ordo.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP_Combo_Ordo.SetValue(TLP_Combo_Ordo, True, Nothing)

		' TLP_Combo_Poso -------------------------------------------------------------------------------------------------------
		Dim myType_TLP_Combo_Poso As Type = TLP_Combo_Poso.GetType()
		Dim myPropertyInfoTLP_Combo_Poso As System.Reflection.PropertyInfo = myType_TLP_Combo_Poso.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP_Combo_Poso.SetValue(TLP_Combo_Poso, True, Nothing)

		' TLP_Combo_presc -------------------------------------------------------------------------------------------------------
		Dim myType_TLP_Combo_presc As Type = TLP_Combo_presc.GetType()
		Dim myPropertyInfoTLP_Combo_presc As System.Reflection.PropertyInfo = myType_TLP_Combo_presc.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP_Combo_presc.SetValue(TLP_Combo_presc, True, Nothing)

		' TLP_Format -------------------------------------------------------------------------------------------------------
		Dim myType_TLP_Format As Type = TLP_Format.GetType()
		Dim myPropertyInfoTLP_Format As System.Reflection.PropertyInfo = myType_TLP_Format.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP_Format.SetValue(TLP_Format, True, Nothing)

		' TLP_info -------------------------------------------------------------------------------------------------------
		Dim myType_TLP_info As Type = TLP_info.GetType()
		Dim myPropertyInfoTLP_info As System.Reflection.PropertyInfo = myType_TLP_info.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP_info.SetValue(TLP_info, True, Nothing)

		' TLP_ordo -------------------------------------------------------------------------------------------------------
		Dim myType_TLP_ordo As Type = TLP_ordo.GetType()
		Dim myPropertyInfoTLP_ordo As System.Reflection.PropertyInfo = myType_TLP_ordo.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfoTLP_ordo.SetValue(TLP_ordo, True, Nothing)
		
		' OldOrdonnance -------------------------------------------------------------------------------------------------------
		Dim myType_Old As Type = oldordonnance.GetType()
		' The history rich text box and the Os control receive the same treatment as the layout
		' panels.
		Dim myPropertyInfo_OldOrdonnance As System.Reflection.PropertyInfo = myType_Old.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfo_OldOrdonnance.SetValue(oldordonnance, True, Nothing)
		
		' OrdoStruct -------------------------------------------------------------------------------------------------------
		Dim myType_OrdoStruct As Type = Os.GetType()
		Dim myPropertyInfo_OrdoStruct As System.Reflection.PropertyInfo = myType_OrdoStruct.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		myPropertyInfo_OrdoStruct.SetValue(Os, True, Nothing)
		
	End Sub
	
	Private Sub ListTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListTab.Click
		' If the label already shows the hovered entry, the click is ignored and the list is left
		' open.
		If Label1.Text = ListTab.Text Then Exit Sub
		' The selected index maps to one section button: 0 ordo, 1 physio, 2 ante, 3 flash. Any
		' other index only hides the list.
		Select Case ListTab.SelectedIndex
			Case 0
				Bt_ordo.PerformClick()
			Case 1
				Bt_physio.PerformClick()
			Case 2
				Bt_ante.PerformClick()
			Case 3
				Bt_flash.PerformClick()
		End Select
		
		ListTab.Visible = False
	End Sub
	
	Private Sub ListTab_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ListTab.MouseLeave
		' Leaving the list with the pointer closes it without choosing anything.
		ListTab.Visible = False
	End Sub
	
	Private Sub ListTab_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListTab.MouseMove
		' The screen pointer position is converted to list coordinates so it can be tested against
		' each item rectangle. The first item under the pointer becomes selected, which gives
		' hover highlighting before the click.
		Dim pos As Point = ListTab.PointToClient(Control.MousePosition)
		Dim i As Integer
		For i = 0 To ListTab.Items.Count - 1
			If ListTab.GetItemRectangle(i).Contains(pos) Then
				ListTab.SelectedIndex = i
				Exit For
			End If
		Next i
	End Sub
	
	Private Sub ListTab_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles ListTab.Resize
		Dim l_Height As Integer
		l_Height = ListTab.ItemHeight
		' The height is kept at a little more than four rows whatever size is asked for. With
		' ItemHeight 16, 16 * 4.2 = 67.2, which the implicit Integer conversion rounds to 67.
		ListTab.Height = l_Height * 4.2
	End Sub
	
	Private Sub Label1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Label1.MouseLeave
		' This undoes any hover styling left on the label.
		Label1.BorderStyle = BorderStyle.None
		Label1.BackColor = System.Drawing.Color.Transparent
	End Sub
	
	Private Sub Form4ord_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
		
		' In maximised mode, showing pins the form to the top-left corner and hiding moves it
		' right by its own width. FormClosed_function tests Left = Width to spot this parked
		' position.
		If g_form_max Then
			If Visible Then
				Left = 0
				Top = 0
			Else
				Left = Width
			End If
		End If
		
		Dim l_optionpanel As Integer
		' The counter label is placed only when the ini key panel_nbrO is 1, which is also its
		' default. Any other value leaves the label as it was.
		l_optionpanel = DeclareCS32.GetPrivateProfileInt("ordonnance", "panel_nbrO", 1, Filenameini)
		
		If l_optionpanel = 1 Then
			' The label is centred under the history box and pinned to the bottom of the client
			' area. With Left 10, Width 400 and a label 60 wide, 10 + 200 - 30 = 180.
			SSLabel_nbrO.Left = oldordonnance.Left + (oldordonnance.Width / 2) - (SSLabel_nbrO.Width / 2)
			SSLabel_nbrO.Top = ClientRectangle.Height - SSLabel_nbrO.Height
			SSLabel_nbrO.Visible = True
			SSLabel_nbrO.BringToFront()
		End If
		
	End Sub
	
	Private Sub oldordonnance_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles oldordonnance.Resize
	End Sub
	
	Private Sub _Pante_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Pante_0.Click
		' fleche des combo
		_Comboante_0.Focus()
		' Each _Pante_n arrow opens the _Comboante_n combo with the same index. Focus is moved
		' first so the opened list belongs to the focused control.
		_Comboante_0.DroppedDown = True
	End Sub
	
	Private Sub _Pante_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Pante_1.Click
		' fleche des combo
		_Comboante_1.Focus()
		_Comboante_1.DroppedDown = True
	End Sub
	
	Private Sub _Pante_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Pante_2.Click
		' fleche des combo
		_Comboante_2.Focus()
		_Comboante_2.DroppedDown = True
	End Sub
	
	Private Sub _Pante_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Pante_3.Click
		' fleche des combo
		_Comboante_3.Focus()
		_Comboante_3.DroppedDown = True
	End Sub
	
	Private Sub _Pante_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Pante_4.Click
		' fleche des combo
		_Comboante_4.Focus()
		_Comboante_4.DroppedDown = True
	End Sub
	
	Private Sub _Pante_5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Pante_5.Click
		' fleche des combo
		_Comboante_5.Focus()
		_Comboante_5.DroppedDown = True
	End Sub
	
	Private Sub _Pante_6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Pante_6.Click
		' fleche des combo
		_Comboante_6.Focus()
		_Comboante_6.DroppedDown = True
	End Sub
	
	Private Sub SSLabel_nbrO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SSLabel_nbrO.Click
 
		' A counter ending in "..." means only part of the prescriptions was loaded. Clicking
		' shows the "-/---" placeholder and then loads them all.
		If Strings.Right(SSLabel_nbrO.Text, 3) = "..." Then
			SSLabel_nbrO.Text = "-/---"
			loadallordo()
		End If
		
	End Sub
	
	Private Sub SSLabel_nbrO_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSLabel_nbrO.MouseMove
		
		' The tooltip is attached only while the counter shows a partial load.
		If Strings.Right(SSLabel_nbrO.Text, 3) = "..." Then
			ToolTip1.SetToolTip(SSLabel_nbrO, "Cliquer pour charger l'intégralité des ordonnances")
		End If
		
	End Sub
	
	Private Sub SSLabel_nbrO_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles SSLabel_nbrO.MouseEnter
		
		' The highlight set here is removed by the MouseLeave handler just below.
		SSLabel_nbrO.BackColor = System.Drawing.SystemColors.MenuHighlight
		
	End Sub
	
	Private Sub SSLabel_nbrO_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles SSLabel_nbrO.MouseLeave
		
		SSLabel_nbrO.BackColor = System.Drawing.Color.Transparent
		
	End Sub
	
	''' <summary>
	''' Decides whether a panel's icons fit on one row. The icons are assumed to share the width of
	''' the first control.
	''' </summary>
	Private Sub rezize_panel_ico(ByVal l_panel As Panel)
 
		' With one control or none there is nothing to wrap, so the panel is left alone.
		If l_panel.Controls.Count > 1 Then
			' The required width is the first control's width times (count - 1), plus 4 per gap.
			' Five controls 32 wide give 32*4 + 4*4 = 144. A narrower panel drops AutoSize and
			' gets a fixed height of 55. A wider one returns to grow-and-shrink AutoSize at height
			' 38. The state is switched only when AutoSize actually changes.
			If l_panel.Width < (l_panel.Controls.Item(0).Width * (l_panel.Controls.Count - 1) + (((l_panel.Controls.Count - 1) * 4))) Then
				If l_panel.AutoSize Then
					l_panel.AutoSize = False
					l_panel.Height = 55
				End If
			Else
				
				If Not l_panel.AutoSize Then
					l_panel.Height = 38
					l_panel.AutoSize = True
					l_panel.AutoSizeMode = AutoSizeMode.GrowAndShrink
					l_panel.Refresh()
				End If
			End If
		End If
		
	End Sub
	Public Sub FormClosed_function()
		BackgroundImage = Nothing
		' Closing the form turns off the parent window's file menu entry and save button and turns
		' the screen menu entry back on.
		MDIForm1._menufichier_2.Enabled = False
		
		Try
			' The parent window's Tag is used as a numeric counter and lowered by one. A Tag that
			' is not numeric makes CDbl throw, and the error is swallowed.
			MDIForm1.Tag = CDbl(MDIForm1.Tag) - 1
		Catch ex As Exception
			
		End Try
		MDIForm1._menuecran_0.Enabled = True
		ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
		vopenconsult = 0
		Tag = 2
		' This reads as (Left = Width) = False, which is true when Left differs from Width.
		' Geometry is therefore not saved when the form sits in the parked position set by
		' VisibleChanged.
		If Left = Width = False Then
			' Geometry is also not saved when minimised while g_ger_resize is set, or when menu
			' option 6 is unchecked.
			If Not (WindowState = System.Windows.Forms.FormWindowState.Minimized And g_ger_resize = True) Then
				If MDIForm1._menuoption_6.Checked Then
					
					appnameini = "ordonnance"
					
					Dim Formleft, Formwidth, Formtop, FormHeight, FormBackColor As Integer
					Dim Formstate As Integer
					
					Formstate = CInt(WindowState)
					' The colour is stored as an OLE integer, the same form load_message reads
					' back with FromOle.
					FormBackColor = System.Drawing.ColorTranslator.ToOle(BackColor)
					' Sizes and positions are multiplied by 15, the twips-per-pixel ratio at 96
					' DPI. A width of 800 pixels is stored as 12000.
					Formwidth = 15 * Width
					FormHeight = 15 * Height
					Formtop = 15 * Top
					Formleft = 15 * Left
					
					savesize(Formwidth, FormHeight, Formtop, Formleft, Formstate, FormBackColor, appnameini)
					
					savePA(Me)
					
				End If
				
			End If
			
		End If
		ordonnance.Text = ""
		ordo2.Text = ""
		
		' Resetting varformulaire and clearing both text boxes leaves no current prescription once
		' the form is closed.
		varformulaire = "aucun"
		
		If g_form_max Then
			Check_Form2_visible(Name)
		End If
		
	End Sub
	
	Private Sub RAZ_function()
		' enresize stays True for the whole reset and is cleared only at the end.
		enresize = True
		' fermeture de toute les ordonnances el l'ordonnance
		If Me.Btannuler.Enabled Then
			' Cancelling first closes any prescription being edited before the fields are emptied.
			Me.Btannuler.PerformClick()
		End If
		
		Label7.Text = ""
		Label6.Text = ""
		SSPanel4.Text = ""
		Choix_raw_TLP0(2)
		
		Dim l_rs As DAO.Recordset
		
		' on efface toutes les ordonances et on affiche les
		' icones
		clear_liste_icones(panel_liste)
		
		' on charge la date du jour pour naviguer dans les ordonnances
		Text1.Text = Now.ToString("dd/MM/yyyy")
		
		' The Os control is reset only when visible: its id goes to 0, then it loads and redraws.
		If Os.Visible Then
			Os.IdOrdoStruct = 0
			Os.ChargerOrdonnance(False)
			Os.Afficher()
		End If
		
		
		panel_liste.Visible = True
		
		ordonnance.Text = ""
		ordo2.Text = ""
		Checkbz.Checked = False
		oldordonnance.Clear()
		SSLabel_nbrO.Text = "0/0"
		Combodateordo.Items.Clear()
		Combodateordo.Enabled = False
		Try
			Combodateordo.Text = ""
		Catch ex As Exception
			
		End Try
		SSCommand3.Enabled = True
		Command3D0.Enabled = False
		Command3D1.Enabled = False
		command3d2.Enabled = False
		Command3d3.Enabled = False
		Commandsup.Enabled = False
		command3d20.Enabled = False
		command3d2.Enabled = False
		_textante_0.Text = ""
		_textante_1.Text = ""
		_textante_2.Text = ""
		_textante_3.Text = ""
		_textante_4.Text = ""
		_textante_5.Text = ""
		_textante_6.Text = ""
		_textinf1_0.Text = ""
		_textinf1_1.Text = ""
		_textinf1_2.Text = ""
		_textinf1_3.Text = ""
		_textinf1_4.Text = ""
		_textinf1_5.Text = ""
		_textinf1_7.Text = ""
		_textinf2_0.Text = ""
		_textinf2_1.Text = ""
		_textinf2_2.Text = ""
		_textinf2_3.Text = ""
		_textinf2_4.Text = ""
		_textinf2_5.Text = ""
		_textinf2_6.Text = ""
		_textinf1_7.Text = ""
		_textinf2_7.Text = ""
		' Val turns identgene into a number and CLng makes it an integer, so the SQL receives a
		' bare number. Text with no leading digits becomes 0.
		l_rs = mydb.OpenRecordset("select * from patient where identifiant = " & CLng(Val(identgene)), DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		' The physio author list is loaded only when the patient column is not null.
		If Not IsDBNull(l_rs.Fields("compAuteurPhysio").Value) Then Form2.loadCompAuteurPhysio(l_rs.Fields("compAuteurPhysio").Value)

		l_rs.Close()
		
		SSCheckAllait.Checked = False
		SSCheck1.Checked = False
		SSCheck2.Checked = False
		Text13.Text = ""
		
		' The three dirty flags are cleared so the freshly emptied fields do not count as unsaved
		' changes.
		l_savetextante = False
		l_savephysio = False
		l_saveordo = False
		
		_SSPanel3_3.BackColor = System.Drawing.Color.Transparent
		RichTextBoxflash.Text = ""
		
		modposo.posocip = CStr(0)
		enresize = False
	End Sub

	Private Sub ordonnance_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ordonnance.DragOver

		' Both prescription boxes accept a copy drop of any data, with no format check at this
		' stage.
		e.Effect = DragDropEffects.Copy

	End Sub

	Private Sub ordo2_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ordo2.DragOver

		e.Effect = DragDropEffects.Copy

	End Sub

	Private Sub Comboante_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles Comboante.DropDownClosed
		' leave des combobox ante
		Select Case Comboante.GetIndex(CType(sender, ComboBox))
			' Combo index n restores the columns of Panel(n+1) to widths 100 and 17. Leave does
			' the same below, so whichever event fires, the layout ends up reset.
			Case 0 : Panel1.ColumnStyles.Item(0).Width = 100 : Panel1.ColumnStyles.Item(1).Width = 17
			Case 1 : Panel2.ColumnStyles.Item(0).Width = 100 : Panel2.ColumnStyles.Item(1).Width = 17
			Case 2 : Panel3.ColumnStyles.Item(0).Width = 100 : Panel3.ColumnStyles.Item(1).Width = 17
			Case 3 : Panel4.ColumnStyles.Item(0).Width = 100 : Panel4.ColumnStyles.Item(1).Width = 17
			Case 4 : Panel5.ColumnStyles.Item(0).Width = 100 : Panel5.ColumnStyles.Item(1).Width = 17
			Case 5 : Panel6.ColumnStyles.Item(0).Width = 100 : Panel6.ColumnStyles.Item(1).Width = 17
			Case 6 : Panel7.ColumnStyles.Item(0).Width = 100 : Panel7.ColumnStyles.Item(1).Width = 17
		End Select
	End Sub
	
	Private Sub Comboante_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Comboante.KeyUp
		Dim KeyCode As Short = e.KeyCode
		' KeyData divided by &H10000 moves the modifier bits down, giving Shift 1, Ctrl 2, Alt 4.
		' Neither local is used afterwards. Only vkeycombo = -1 matters here.
		Dim Shift As Short = e.KeyData \ &H10000
		vkeycombo = (-1)
	End Sub
	
	Private Sub Comboante_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Comboante.Leave
		Select Case Comboante.GetIndex(CType(sender, ComboBox))
			Case 0 : Panel1.ColumnStyles.Item(0).Width = 100 : Panel1.ColumnStyles.Item(1).Width = 17
			Case 1 : Panel2.ColumnStyles.Item(0).Width = 100 : Panel2.ColumnStyles.Item(1).Width = 17
			Case 2 : Panel3.ColumnStyles.Item(0).Width = 100 : Panel3.ColumnStyles.Item(1).Width = 17
			Case 3 : Panel4.ColumnStyles.Item(0).Width = 100 : Panel4.ColumnStyles.Item(1).Width = 17
			Case 4 : Panel5.ColumnStyles.Item(0).Width = 100 : Panel5.ColumnStyles.Item(1).Width = 17
			Case 5 : Panel6.ColumnStyles.Item(0).Width = 100 : Panel6.ColumnStyles.Item(1).Width = 17
			Case 6 : Panel7.ColumnStyles.Item(0).Width = 100 : Panel7.ColumnStyles.Item(1).Width = 17
		End Select
		
	End Sub
	
	Private Sub Comboflash_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Comboflash.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.KeyData \ &H10000
		' vkeycombo is 0 while a key is held in this combo and goes back to -1 on KeyUp and on
		' DropDown.
		vkeycombo = 0
		' appui sur la touche enter
		If KeyCode = 13 Then
			' Enter (13) loads the chosen flash entry into the rich text box.
			loadRTBflash(Comboflash, RichTextBoxflash, SSPanelflash.Visible)
		End If
	End Sub
	
	Private Sub Comboflash_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Comboflash.KeyPress

		' Ignore les touches controles
		If Char.IsControl(e.KeyChar) Then Return

		Dim cmb As ComboBox = Comboflash
		' The search text is everything before the caret plus the typed character. With items
		' "Aspirine" and "Asthme", text "As" and caret at 2, typing "t" gives "Ast".
		Dim searchText As String = Comboflash.Text.Substring(0, Comboflash.SelectionStart) & e.KeyChar

		' Recherche l'item qui commence par le texte saisi
		Dim index As Integer = cmb.FindStringExact(searchText)

		' An exact match is preferred. Otherwise FindString returns the first item that starts
		' with the text, ignoring case.
		If index = System.Windows.Forms.ListBox.NoMatches Then index = cmb.FindString(searchText)


		' Si trouvé : sélectionner + surligner la suite
		If index > -1 Then

			' For "Ast" matching "Asthme", SelectionStart becomes 3 and SelectionLength 3, so
			' "hme" is highlighted and gets replaced by the next key. Handled stops the character
			' from being inserted a second time. With no match, the key goes through unchanged.
			cmb.SelectedIndex = index
			cmb.SelectionStart = searchText.Length
			cmb.SelectionLength = cmb.Text.Length - cmb.SelectionStart
			e.Handled = True
		End If
		cmb = Nothing
	End Sub
	
	Private Sub Comboflash_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Comboflash.KeyUp
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.KeyData \ &H10000
		
		vkeycombo = (-1)
	End Sub
	
	Private Sub Comboflash_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Comboflash.DropDown
		vdowncombo = (-1)
		vkeycombo = (-1)
	End Sub
	
	Private Sub comboposologie_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles comboposologie.KeyUp
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.KeyData \ &H10000
		vkeycombo = (-1)
	End Sub
	
	Private Sub comboposologie_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles comboposologie.MouseLeave
		' The posologie and examen combos return their TableLayoutPanel columns 1 and 2 to widths
		' 100 and 17 when the pointer leaves.
		TLP_Combo_Poso.ColumnStyles.Item(1).Width = 100
		TLP_Combo_Poso.ColumnStyles.Item(2).Width = 17
	End Sub
	
	Private Sub Comboexamen_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Comboexamen.MouseLeave
		TLP_Combo_Ordo.ColumnStyles.Item(1).Width = 100
		TLP_Combo_Ordo.ColumnStyles.Item(2).Width = 17
	End Sub
	
	Private Sub Bt_PDF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_PDF.Click
		Bt_PDF.Enabled = False
		
		' The flag is set before the print click and cleared afterwards even if the click throws,
		' because the Try catches the error. The button stays disabled for the duration.
		g_PDFprint = True
		
		Try
			Btdirectprint.PerformClick()
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical)
		End Try
		
		Bt_PDF.Enabled = True
		g_PDFprint = False
	End Sub
	
	Public Sub load_message()

		' affiche le message si il existe pour ordonnance

		Dim l_str As String = Space(255)
		Dim l_valeur As Integer

		' chercher le param dans appname ordonnance
		appnameini = "ordonnance"

		Line1.BackColor = _SSPanel3_1.ForeColor
		Line2.BackColor = _SSPanel3_1.ForeColor
		Label6.ForeColor = Combodateordo.ForeColor
		Label7.ForeColor = Combodateordo.ForeColor
		Choix_raw_TLP0(2)

		'affichage du message
		l_str = Space(255)
		l_valeur = GetPrivateProfileString(appnameini, "msg", "1", l_str, 255, Filenameini)

		l_str = Trim(l_str)

		' Trim strips the trailing spaces but not the null the API writes after the value, so the
		' last character is cut off. The default "1" comes back as "1" plus a null, and is reduced
		' to "1".
		l_str = Strings.Left(l_str, Len(l_str) - 1)

		' The message is shown unless the ini sets msg to something other than 1. Its text comes
		' from the "message" key of the "option" section.
		If l_str = "1" Then
			appnameini = "option"
			l_str = Space(255)
			l_valeur = GetPrivateProfileString(appnameini, "message", "", l_str, 255, Filenameini)

			l_str = Trim(l_str)

			l_str = Strings.Left(l_str, Len(l_str) - 1)

			If l_str <> "" Then
				'le message est en sql donc avec '' pour les texte
				BTenregistrer.Top = 0
				BTimprimer.Top = 0
				BTfermer.Top = 0
				Btannuler.Top = 0
				Btdirectprint.Top = 0
				SSPanel4.Visible = True
				SSPanel4.Text = l_str
				BTimprimer.PerformClick()

				l_str = Space(255)
				l_valeur = GetPrivateProfileString("ordonnance", "colormsg", "", l_str, 255, Filenameini)

				l_str = Trim(l_str)

				l_str = Strings.Left(l_str, Len(l_str) - 1)

				If l_str <> "" Then
					' colormsg is an OLE colour stored as text. The implicit conversion allowed by
					' Option Strict Off turns it into the integer FromOle needs.
					SSPanel4.BackColor = System.Drawing.ColorTranslator.FromOle(l_str)
					Line1.BackColor = SSPanel4.BackColor
				End If

				' The layout switches from row choice 2, set above, to 3 only when a message is
				' displayed.
				Choix_raw_TLP0(3)
			End If
		End If
	End Sub
	
	Private Sub Button_couleur_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_couleur.MouseDown
		
		' The left button applies format code 9 to vordo, and any other button applies code 10.
		If e.Button = System.Windows.Forms.MouseButtons.Left Then
			formatRTF(9, vordo, False)
		Else
			formatRTF(10, vordo, False)
		End If
		
	End Sub
	
	Private Sub ordonnance_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ordonnance.PreviewKeyDown
		If e.KeyCode = Keys.Tab Then
			' Marking Tab as an input key lets the text box receive it instead of moving focus to
			' the next control.
			e.IsInputKey = True
		End If
	End Sub
	
	Private Sub ordo2_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ordo2.PreviewKeyDown
		If e.KeyCode = Keys.Tab Then
			e.IsInputKey = True
		End If
	End Sub

	Private Sub imprimer_Eprescription_interne(ByVal l_consent As Boolean)

		' With ImpressionDirecte = 1 the job is queued on the form's message loop and this method returns at
		' once, without waiting for it.
		If GetPrivateProfileInt("ordonnance", "ImpressionDirecte", 0, Filenameini) = 1 Then
			' Otherwise the print runs synchronously, before the click handler returns.
			Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() imprimer_Eprescription(l_consent)))
			Exit Sub
		End If
		imprimer_Eprescription(l_consent)


	End Sub
	Private Sub BTimprimer_Epres_a_C_Click(sender As Object, e As EventArgs) Handles BTimprimer_Epres_a_C.Click
		' The "a_C" button prints with consent set and the "s_C" button without it.
		imprimer_Eprescription_interne(True)

	End Sub

	Private Sub BTimprimer_Epres_s_C_Click(sender As Object, e As EventArgs) Handles BTimprimer_Epres_s_C.Click
		imprimer_Eprescription_interne(False)
	End Sub
	Private Sub imprimer_Eprescription(ByVal l_consent As Boolean)

		' The consent choice is kept in a global and shown on the Os control's label.
		consentementConsultationEPrescription = l_consent
		Os.lblConsentement.Visible = l_consent
		' g_Eordonnance is False at entry and exit. It becomes True only in between when the
		' service reports Fini, so imprimer_ordo sees it only for a completed ePrescription.
		g_Eordonnance = False


		If V_VerifierStupefiants() Then
			' A narcotic product needs a pharmacy. Without one, the detail list is opened if
			' hidden, the pharmacy picker is opened and printing stops.
			If pharmacieHabilitee = "" Then
				MsgBox("Vous devez indiquer une pharmacie de retrait.", MsgBoxStyle.Critical, "Attention produit stupéfiant")
				If Not Os.TLP_CheckedListBox.Visible Then Os.Button_detail.PerformClick()
				Os.Button_pharmacie.PerformClick()
				Exit Sub
			End If
		End If

		Dim lOrdoAvecRenouvellementPlusD1Mois As Boolean = False
		' Vérification des lignes renouvellables supérieure à 31J 
		For i As Integer = 0 To OrdonnanceEnCours.NbMedicament - 1
			' Durations are rounded up before the test, so 31.5 days gives 32 and is caught, while
			' 30.2 gives 31 and passes. Only lines with at least one renewal count.
			If Math.Ceiling(OrdonnanceEnCours.Medicament(i).Posologie.DureeEnJours) > 31 _
			And OrdonnanceEnCours.Medicament(i).Posologie.NbRenouvellement > 0 Then
				' Yes skips the ePrescription and goes on to print. No prints the plain
				' prescription and returns at once, skipping the DMP and save steps below.
				If MsgBox("Ligne concernée : " & i + 1 & vbCrLf _
				& "La durée de traitement pour une ligne de prescription renouvelée ne peut dépasser 1 mois pour une ePrescription" & vbCrLf _
				& "Souhaitez vous continuer sans ePrescription ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
					lOrdoAvecRenouvellementPlusD1Mois = True
					Exit For
				Else
					imprimer_ordo()
					Exit Sub
				End If
			End If
		Next

		If Not lOrdoAvecRenouvellementPlusD1Mois Then

			If moderemplacement = 1 Then
				' In replacement mode, the first 8 characters of identremplace and its last
				' character go into fields 8 and 9 of the current situcps row, and speremplace
				' into field 13. Failures are ignored.
				identifiant_Type = Strings.Left(identremplace, 8)
				cle_Identifiant_Type = Strings.Right(identremplace, 1)
				Try
					situcps(situec).Fields(8) = identifiant_Type
					situcps(situec).Fields(9) = cle_Identifiant_Type
					situcps(situec).Fields(13) = speremplace
				Catch ex As Exception

				End Try

			End If

			' creer_EPrescription can return Nothing, and then no service call is made and
			' printing goes on.
			Dim Obj_ePrescr As Teleservices.ePrescriptionService.SE_CREEREPRESCR_SE_CREEREPRESCR = creer_EPrescription(OrdoStruct_Renamed)
			If Obj_ePrescr IsNot Nothing Then
				ePrescription.AppelerCreerEPrescription(DateTime.Now, Me, Obj_ePrescr)

				If ePrescription.statutEPresc = ePrescription.statutEPrescType.EnCours Then
					' The loop pumps messages so the form stays responsive until the status leaves
					' EnCours. A fixed 200 ms pause follows.
					While ePrescription.statutEPresc = ePrescription.statutEPrescType.EnCours
						' DoEvents Permet d'éviter le Freeze de la Form Ordonnance
						Windows.Forms.Application.DoEvents()
					End While
					' Attend 200 ms supplémentaires avec de touver leRésultat (En dur ) 
					System.Threading.Thread.Sleep(200)
				End If
				' If the status is still EnCours, the worker thread gets at most 2 more seconds
				' through Join with a timeout.
				If ePrescription.statutEPresc = ePrescription.statutEPrescType.EnCours Then
					If ePrescription.ePrescThread IsNot Nothing Then
						ePrescription.ePrescThread.Join(2000)
					End If
				End If
				' Any status other than Fini clears the stored ePrescription identifier.
				If ePrescription.statutEPresc = ePrescription.statutEPrescType.Fini Then g_Eordonnance = True Else ePrescription.identifiantUniqueEPrescription = ""
			End If

			'Fin eprescription
		End If
		imprimer_ordo()
		' si la checkbox dmp est cochée, on envoie l'ordonnance sans signature vers le dmp
		If Os.CheckBox_DMP.Checked Then
			' The number is captured before the save so a change in NumOrdo afterwards can be
			' detected.
			Dim lnumordo As Integer = OrdonnanceEnCours.NumOrdo

			If Not enregistrerOrdonnance(False) Then
				' si cest une ordo physio, on ne renvoie pas ordo dmp a la deuxieme impression
				If lnumordo <> OrdonnanceEnCours.NumOrdo Then

					envoi_ordo_dmp()
				End If
			End If
		End If
		' A second save follows in every case, with vmsgsave deciding its message behaviour.
		enregistrerOrdonnance(vmsgsave)

		g_Eordonnance = False
	End Sub
	
	Private Sub oldordonnance_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles oldordonnance.MouseDown
		' MouseButtons.Left is &H100000 and Right is &H200000, so this division yields 1 for left
		' and 2 for right. Shift is computed but not used.
		Dim Button As Short = e.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = e.X
		Dim Y As Single = e.Y
		
		' A right-click does nothing here.
		If Button = 2 Then
			Exit Sub
		End If
		
		' Links in the history text are followed only when the ini sets ViewLinkObj to 1, and the
		' default is 0.
		If DeclareCS32.GetPrivateProfileInt("ordonnance", "ViewLinkObj", 0, Filenameini) = 1 Then
			loadRTFLink(CLng(X), Y, oldordonnance)
		End If
		
	End Sub
	
	Private Sub SSCheckDFG_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SSCheckDFG.CheckedChanged
		
		If SSCheckDFG.Checked Then
			' The result is written only when the box is checked. Unchecking leaves the previous
			' value in _textinf1_7. The inputs are two info fields plus sex and birth date taken
			' from Form2.
			_textinf1_7.Text = DFG(_textinf1_5.Text, _textinf1_0.Text, Form2.masculin.Checked, Form2.dnaiss.Text)
		End If
		
	End Sub
	
End Class
