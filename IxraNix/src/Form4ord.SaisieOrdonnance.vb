' Event handlers and helpers for the prescription entry form. The form has two rich text editors,
' ordonnance and ordo2, a structured editor Os, tab icons, and combo lists filled from database
' tables. When the form is closed, the shown code saves pending notes, asks whether to keep the
' prescription, then usually hides and resets the form instead of disposing it. The form only
' really closes once varEXIT is True. Several handlers share flags: enresize makes the TextChanged
' handlers return early while the form is being reset. vordo records which editor the user last
' clicked or typed into. Closing also changes me_hided and vform4ord.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports DAO
Imports DMPa
Imports Microsoft.VisualBasic
Imports VidalBO
Imports System.ComponentModel
Imports Itext
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Image
Imports System.Windows.Forms
Imports QRCoder
Imports sendMedecin

Partial Friend Class Form4ord
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Recordset opened by loadexam and then read by loadcombo1. loadexam closes it only when the
	''' table is empty; when rows were found it stays open, positioned at EOF.
	''' </summary>
	Private mycomboexamen As Recordset
	
	''' <summary>
	''' When this is 1, Form4ord_FormClosing starts with Cancel set to True. The save branch can
	''' still overwrite that value afterwards.
	''' </summary>
	Private vform4ord As Short
	''' <summary>
	''' Any nonzero value stops the loadcombo1 and loadcombo2 loops before they reach EOF.
	''' </summary>
	Private vexitlist As Short
	''' <summary>
	''' Vertical mouse position, scaled by 15, taken when the mouse is pressed in Frame1_MouseDown.
	''' </summary>
	Private vbarre As Short
	''' <summary>
	''' Frame1_MouseDown sets this to -1.
	''' </summary>
	Private vmove As Short
	
	Private v_nbs_icone As Short ''nombre d'icone non afficháes pour l'étandard
	Private nbs_ico_vue As Short ''flèche de droite , affiche icone
	
	'Ordo
	Private Sub Form4ord_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Working copy of the cancel flag. Each branch below may change it, and it is written back
		' to eventArgs.Cancel before the hide-and-reset step.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		Dim lret As Integer
		
		Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' The form is hidden rather than disposed, so a close request on an already hidden form is
		' refused unless the application is exiting.
		If varEXIT = False And me_hided = True Then
			eventArgs.Cancel = True
			Exit Sub
		End If
		
		' Pending notes are saved before any prescription prompt, whatever the user then answers.
		If l_savetextante = True Then
			Call save_antetext()
			'VITALE V
			lret = minute2(1)
			'VITALE V
			l_savetextante = False
		End If
		
		' revue de TP
		If l_savephysio = True Then
			Call save_physio()
			'VITALE V
			lret = minute2(1)
			'VITALE V
			l_savephysio = False
		End If
		
		' This only sets the default. The Tag = "1" branch below replaces Cancel with the save
		' result or the user's choice.
		If vform4ord = 1 Then Cancel = True
		
		If Me.Tag = "1" And varnosave = 0 Then
			' The condition also tests Me.Tag = "1", which is already true inside this block. So
			' the prompt appears whenever varenregistrer is 0, whether or not the text differs
			' from l_agepoids.
			If varenregistrer = 0 And (Trim(l_agepoids) <> Trim(ordonnance.Text) Or Me.Tag = "1") Then 'le champ texte de l'ordonnance a-t-il ete modifier ?
				g_MSG_titre = FlashScreen.ChargerRessource(125, "", "", "", "", "")
				g_MSG1 = FlashScreen.ChargerRessource(179, "", "", "", "", "")
				
				' DgDef and Response hold strings here. Option Strict Off converts them back to
				' numbers for MsgBox and for the MsgBoxResult comparisons.
				DgDef = CStr(MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation)
				Response = CStr(MsgBox(g_MSG1, DgDef, g_MSG_titre))
				Select Case Response
					Case MsgBoxResult.Yes
						' The structured grid is copied back into the prescription data only while
						' Os is shown, before ctlcipordo checks and saveordonnance stores it. The
						' return value of saveordonnance decides whether the close is cancelled.
						If Os.Visible Then Call RecupererOrdoStruct()
						Call ctlcipordo()
						Cancel = SaveDel.saveordonnance()
					Case MsgBoxResult.No
						' The cancel button's own handler runs as if it had been clicked. If it
						' sets Tag to "true", the close is refused and the form stays open; any
						' other value lets the close go on.
						Btannuler.Tag = ""
						BtAnnuler_Click(Btannuler, New System.EventArgs())
						If Btannuler.Tag = "true" Then
							Cancel = True
							System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
							Btannuler.Tag = ""
						Else
							Cancel = False
						End If
					Case MsgBoxResult.Cancel
						Cancel = True
						System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				End Select
			Else
				' When varenregistrer is not 0, the prescription is saved without asking.
				Call ctlcipordo()
				Cancel = SaveDel.saveordonnance()
			End If
		End If
		eventArgs.Cancel = Cancel
		' The form is never destroyed on this path. It is reset, hidden or sent back, and Cancel
		' is forced True further down so the instance can be reused.
		If Cancel = False Then
			If varEXIT = False Then
				' While enresize is True, the TextChanged handlers of both editors return at once.
				' This keeps RAZ_function's clearing from re-running formatting and button
				' updates.
				enresize = True '// pour ne pas faire deux fois l'évènement resize
				Call SuspendLayout()
				
				Os.Visible = False
				
				Call RAZ_function()
				
				me_hided = True
				' In non-maximised mode the form is hidden and the patient folder is brought back.
				' In maximised mode it is only sent behind other windows, and only when both
				' header labels are empty.
				If g_form_max = False Then
					Me.Hide()
					activerDossierApresFermeture()
				Else
					If Label7.Text = "" And Label6.Text = "" Then Me.SendToBack()
				End If
				
				enresize = False
				
				Call Me.ResumeLayout()
				' FormClosed_function runs here on the hide path, and again from
				' Form4ord_FormClosed when the form really closes.
				Call FormClosed_function()
				eventArgs.Cancel = True
				' gereform1 with "LAST" runs only in maximised mode and when no follow-up action
				' is pending.
				If actionSuite = False And g_form_max = True Then Call gereform1("LAST", 2, "")
			End If
		End If
	End Sub
	
	Private Sub Form4ord_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Reached only when closing was not cancelled, which in the shown code means varEXIT was
		' True or a save or cancel branch allowed it.
		Call FormClosed_function()
		MyBase.Dispose()
	End Sub
	
	Private Sub Frame1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		
		' MouseButtons and modifier Keys flags are divided down to small integers in the older
		' style. These locals are not read afterwards in this handler.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim y As Single = 15 * eventArgs.Y
		' Marks that a drag of the bar has started, and records its starting height in vbarre.
		vmove = -1
		vbarre = y
	End Sub
	
	Private Sub loadcombo1()
		' With Option Strict Off, True converts to -1, so the bitwise Or is zero only when EOF is
		' False and vexitlist is 0. The loop stops at the end of the records or when vexitlist is
		' set.
		While (mycomboexamen.EOF Or vexitlist) = 0
			
			Comboexamen.Items.Add(Trim(CStr(mycomboexamen.Fields("Titre").Value)))
			
			mycomboexamen.MoveNext()
		End While
	End Sub
	
	Private Sub loadcombo2()
		While (mycomboordonnance.EOF Or vexitlist) = 0
			
			Comboordonnance.Items.Add(Trim(CStr(mycomboordonnance.Fields("Texte").Value)))
			
			mycomboordonnance.MoveNext()
		End While
	End Sub
	
	Private Sub loadexam()
		
		' ## Remise à blanc des éléments de la liste déroulante des ordonnances ##
		Comboexamen.Items.Clear()
		
		' ## Définition de la chaîne SQL pour ajouter les noms à la liste déroulante des ordonnances ##
		Msg = "select * from " & vtb_comboexamen & " order by titre "
		
		' ## Ajout des noms à la liste déroulante des ordonnances à partir de la table des ordonnances
		'(cette table correspond à la base de données utilisée par l'application d'entete)  ##
		mycomboexamen = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		
		' On an empty table the recordset is closed and the combo is left empty with no selection.
		If mycomboexamen.BOF = True And mycomboexamen.EOF = True Then GoTo quitter
		
		mycomboexamen.MoveFirst()
		
		Comboexamen.BeginUpdate()
		
		While (Not mycomboexamen.EOF)
			' Every record adds exactly one item, and a blank title becomes "sans titre". So the
			' list has as many entries as rows and keeps them in order.
			If Trim(CStr(mycomboexamen.Fields("Titre").Value)) <> "" Then
				Comboexamen.Items.Add(Trim(CStr(mycomboexamen.Fields("Titre").Value)))
			Else
				Comboexamen.Items.Add("sans titre")
			End If
			mycomboexamen.MoveNext()
		End While
		
		Comboexamen.EndUpdate()
		
		' Safe here: the loop added at least one item, because the empty case already jumped to
		' quitter.
		Comboexamen.SelectedIndex = 0
		' Jumps past the Close, so a non-empty recordset stays open in mycomboexamen.
		GoTo quitter2
		
quitter: 
		
		mycomboexamen.Close()
		
quitter2: 
	End Sub
	
	Private Sub loadposologie()
		' ## Remise à blanc des éléments de la liste déroulante des ordonnances ##
		comboposologie.Items.Clear()
		
		' BeginUpdate comes before the query, and the quitter label below always calls EndUpdate,
		' so the empty-table path keeps them balanced.
		comboposologie.BeginUpdate()
		
		' ## Définition de la chaîne SQL pour ajouter les noms à la liste déroulante des ordonnances ##
		Msg = "select * from  " & vtb_comboposo & "  order by texte "
		
		' ## Ajout des noms à la liste déroulante des ordonnances à partir de la table des ordonnances
		'(cette table correspond à la base de données utilisée par l'application d'entete)  ##
		mycomboordonnance = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		
		If mycomboordonnance.BOF = True And mycomboordonnance.EOF = True Then GoTo quitter
		
		mycomboordonnance.MoveFirst()
		
		While (Not mycomboordonnance.EOF)
			
			' Null texts are skipped, so the list may have fewer items than rows, or none at all.
			' That is why the selection below is guarded by a count check.
			If Not IsDBNull(mycomboordonnance.Fields("Texte").Value) Then comboposologie.Items.Add(Trim(CStr(mycomboordonnance.Fields("Texte").Value)))
			mycomboordonnance.MoveNext()
		End While
		If comboposologie.Items.Count > 0 Then comboposologie.SelectedIndex = 0
		
' Both paths end here, so the recordset is always closed and drawing is always resumed.
quitter: 
		comboposologie.EndUpdate()
		mycomboordonnance.Close()
	End Sub
	
	Private Sub loadprescription_old()
		' ## Définition de la chaîne SQL pour ajouter les noms à la liste déroulante des ordonnances ##
		Dim rs As Recordset
		
		' ## Remise à blanc des éléments de la liste déroulante des ordonnances ##
		Comboordonnance.Items.Clear()
		
		' ## Définition de la chaîne SQL pour ajouter les noms à la liste déroulante des ordonnances ##
		Msg = "select * from  " & vtb_comboordo & "  order by texte "
		
		' ## Ajout des noms à la liste déroulante des ordonnances à partir de la table des ordonnances
		'(cette table correspond à la base de données utilisée par l'application d'entete)  ##
		rs = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		' Uses a local snapshot recordset that both paths close at quitter. The loop below skips
		' no rows.
		If rs.BOF = True And rs.EOF = True Then GoTo quitter
		
		rs.MoveFirst()
		
		While (Not rs.EOF)
			Comboordonnance.Items.Add(Trim(CStr(rs.Fields("Texte").Value)))
			rs.MoveNext()
		End While
		' Leaves nothing selected, so the combo shows no prescription until the user picks one.
		Comboordonnance.SelectedIndex = -1
		
quitter: 
		rs.Close()
	End Sub
	
	
	
	Private Sub HScroll_ico_new_Change(ByVal newScrollValue As Integer)
		Dim listeicone As type_var_show
		
		nbs_ico_vue_new = listeicone.ico_affiche
		v_nbs_icone_new = listeicone.ico_afficha
	End Sub
	
	Private Sub HScroll_liste_icone_Change(ByVal newScrollValue As Integer)
		Dim listeicone As type_var_show
		
		nbs_ico_vue = listeicone.ico_affiche
		v_nbs_icone = listeicone.ico_afficha
	End Sub
	
	Public Sub Imagetab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Imagetab.Click
		Dim index As Short = Imagetab.GetIndex(eventSender)
		Select Case index
			' Icons 0 to 3 switch the tab list to the same position. Icon 4 switches the detail
			' mode, using the ordostructfull ini value with a default of 0.
			Case 0, 1, 2, 3
				ListTab.SelectedIndex = index
			Case 4
				Mode_détail(GetPrivateProfileInt("ordo_struct", "ordostructfull", 0, Filenameini))
		End Select
		
		
	End Sub
	
	Private Sub Imagetab_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Imagetab.MouseEnter
		Dim Index As Short = Imagetab.GetIndex(sender)
		' The tooltip text comes from the ListTab entry at the icon's index, so ListTab needs an
		' item for every icon index that can be hovered.
		ToolTip1.SetToolTip(Imagetab.Item(Index), ListTab.Items.Item(Index).ToString())
		Call Imagetab_outline(Index)
	End Sub
	
	Private Sub Imagetab_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Imagetab.MouseHover
		Dim Index As Short = Imagetab.GetIndex(sender)
		ToolTip1.SetToolTip(Imagetab.Item(Index), ListTab.Items.Item(Index).ToString())
		Call Imagetab_outline(Index)
	End Sub
	
	Private Sub Imagetab_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Imagetab.MouseLeave
		' Undoes the highlight that Label1_MouseEnter applies.
		Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Label1.BackColor = System.Drawing.Color.Transparent
	End Sub
	
	Private Sub Imagetab_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Imagetab.MouseMove
		Call Imagetab_outline(Imagetab.GetIndex(eventSender))
	End Sub
	
	Private Sub Label_IMC_Change()
		Call commentIMC(Label_IMC.Text, Label_commentIMC)
	End Sub
	
	Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
		Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Label1.BackColor = System.Drawing.Color.FromArgb(CType(181, Byte), CType(227, Byte), CType(255, Byte))
	End Sub
	
	Private Sub Label3_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		
		Dim index As String
		index = ""
		Call Imagetab_outline(index)
	End Sub
	
	Private Sub Label6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label6.MouseEnter
		ToolTip1.SetToolTip(Label6, Label6.Text)
	End Sub
	
	Private Sub Label7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label7.MouseEnter
		ToolTip1.SetToolTip(Label7, Label7.Text)
	End Sub
	
	Private Sub oldordonnance_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles oldordonnance.MouseMove
		
		' The link-style pointer is used over the old prescription only when the ViewLinkObj ini
		' setting is 1.
		If GetPrivateProfileInt("ordonnance", "ViewLinkObj", 0, Filenameini) = 1 Then Call changeRTFMousePointerLink(eventArgs.X, eventArgs.Y, oldordonnance)
		SSLabel_nbrO.BackColor = System.Drawing.Color.Transparent
		
	End Sub
	
	Private Sub ordo2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ordo2.DoubleClick
		' The resizing applies only when vbizone is nonzero.
		If vbizone = 0 Then Exit Sub
		Dim i As Integer
		With TLP3_ordo
			For Each RowStyle As RowStyle In .RowStyles
				' The counter starts at 1, so Case 6 and Case 8 are the sixth and eighth
				' RowStyles, at collection indexes 5 and 7.
				i += 1
				
				' Gives the eighth row 95 and the sixth row 5. ordonnance_DoubleClick sets the
				' same two rows the other way round.
				Select Case i
					Case 6 ''Objet
						RowStyle.Height = 5
					Case 8 ''Ordonnance
						RowStyle.Height = 95
				End Select
			Next
		End With
	End Sub
	
	Private Sub ordo2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ordo2.TextChanged
		' Returns while the form is being reset on close, see enresize in Form4ord_FormClosing.
		If enresize = True Then Exit Sub
		Call si_vide_format(ordo2)
		' The button state follows this editor's text only while the structured editor Os is
		' hidden.
		If Os.Visible = False Then Call gere_bouton_ordo()
	End Sub
	
	Private Sub ordo2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ordo2.Click
		
		' Gives the clicked editor the highlight colour, sets the other one to oldordonnance's
		' colour, and records the clicked editor in vordo.
		ordo2.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
		ordonnance.BackColor = oldordonnance.BackColor
		vordo = ordo2
		
		If Trim(ordo2.Text) = "" Then
			ordo2.SelectionStart = 0
		End If
	End Sub
	
	Private Sub ordo2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ordo2.KeyDown
		
		'////ctrl+1
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D1) Then
			' Each Ctrl shortcut replaces the selection, or inserts at the caret, with a fixed
			' dosage phrase. SuppressKeyPress stops the key from also reaching KeyPress and typing
			' a character.
			ordo2.SelectedText = " 1 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+2
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D2) Then
			ordo2.SelectedText = " 2 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+3
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D3) Then
			ordo2.SelectedText = " 3 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+4
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D4) Then
			ordo2.SelectedText = " 4 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+5
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D5) Then
			ordo2.SelectedText = " 5 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+6
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D6) Then
			ordo2.SelectedText = " 6 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+9
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D9) Then
			ordo2.SelectedText = " le matin "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+0
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D0) Then
			ordo2.SelectedText = " le midi "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+[
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.OemOpenBrackets) Then
			ordo2.SelectedText = " le soir "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'// ctrl + +
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.Oemplus) Then
			ordo2.SelectedText = " matin et soir "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'// ctrl + |
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.OemPipe) Then
			ordo2.SelectedText = " matin, midi et soir "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+S
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.S) Then
			ordo2.SelectedText = " avant les repas "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+Q
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.Q) Then
			ordo2.SelectedText = " aprés les repas "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+D
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D) Then
			ordo2.SelectedText = " pendant les repas "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+N
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.N) Then
			
			' Unlike the other shortcuts, Ctrl+N does not suppress the key press. It inserts the
			' character with code g_asc_num only when g_num_medic is True.
			If g_num_medic = True Then ordo2.SelectedText = VB.Chr(g_asc_num)
		End If
	End Sub
	
	Private Sub ordo2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ordo2.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' A typed double quote (34) is swapped for an apostrophe (39) before it reaches the text.
		If KeyAscii = 34 Then KeyAscii = 39 '//pb pour mettre des guillemets
		' On character code 19, this editor becomes the active one in vordo and gets the highlight
		' colour, while the other editor is painted with a plain background.
		If KeyAscii = 19 Then
			vordo = ordo2
			
			ordo2.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
			ordonnance.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		' A character with code 0 is marked handled, so it is not inserted.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub ordo2_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ordo2.KeyUp
		
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' The Delete key triggers controlecip only when at least one editor has text other than
		' blanks. & binds tighter than <>, so the two trimmed texts are joined and then compared.
		If KeyCode = 46 And Trim(ordo2.Text) & Trim(ordonnance.Text) <> "" Then
			Call controlecip()
		End If
	End Sub
	
	Private Sub ordo2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ordo2.MouseDown
		
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		
		' A read-only editor does not take focus on mouse down.
		If ordo2.ReadOnly = True Then Exit Sub
		
		ordo2.Focus()
	End Sub
	
	Private Sub ordo2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ordo2.MouseMove
		
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		
	End Sub
	
	Private Sub ordo2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ordo2.MouseUp
		
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		ordo2.Focus()
	End Sub
	
	Private Sub ordonnance_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ordonnance.DoubleClick
		If vbizone = 0 Then Exit Sub
		Dim i As Integer
		With TLP3_ordo
			For Each RowStyle As RowStyle In .RowStyles
				i += 1
				
				Select Case i
					Case 6
						RowStyle.Height = 95
					Case 8
						RowStyle.Height = 5
				End Select
			Next
		End With
	End Sub
	
	Private Sub ordonnance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ordonnance.TextChanged
		If enresize Then Exit Sub
		Call si_vide_format(ordonnance)
		
		'// RAZ si tout est vide
		If Os.Visible = False Then gere_bouton_ordo()
	End Sub
	
	Sub si_vide_format(ByRef l_control As System.Windows.Forms.RichTextBox)
		' Runs only when the editor holds nothing but blanks, so typed content is never
		' reformatted.
		If VB.Trim(l_control.Text) = "" Then
			If GetPrivateProfileInt("ordonnance", "formatRTF2", 0, Filenameini) = 0 Then
				' With formatRTF2 at 0, the empty editor gets a bold or regular font depending on
				' vstyletext and g_police_resize.
				If vstyletext And Not g_police_resize Then
					With l_control
						.Font = New System.Drawing.Font(.Font, System.Drawing.FontStyle.Bold)
					End With
				Else
					With l_control
						.Font = New System.Drawing.Font(.Font, System.Drawing.FontStyle.Regular)
					End With
				End If
			Else
				' Otherwise, the RTF template from formatTab(2) is inserted and its formatting is
				' read back. The text is then cleared, and that font and those colours become the
				' editor's defaults, so the template text does not stay in the editor.
				l_control.SelectedRtf = replaceword(formatTab(2).rtftext, " ", "ORDONNANCE")
				l_control.SelectAll()
				
				'//selection de la font, couleur texte et couleur de fond
				Dim Font As Drawing.Font = l_control.SelectionFont
				Dim ForeColor As System.Drawing.Color = l_control.SelectionColor
				Dim BackColor As System.Drawing.Color = l_control.SelectionBackColor
				l_control.Text = ""
				l_control.Font = Font
				l_control.ForeColor = ForeColor
				l_control.BackColor = BackColor
				
			End If
			
		End If
	End Sub
	
	Private Sub ordonnance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ordonnance.Click
		If Trim(ordonnance.Text) = "" Then
			' For an empty editor the caret is put at the start before vordo and the highlight
			' colours are updated.
			ordonnance.SelectionStart = 0
		End If
		vordo = ordonnance
		
		ordonnance.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
		ordo2.BackColor = oldordonnance.BackColor
		
	End Sub
	
	Private Sub ordonnance_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ordonnance.KeyDown
		
		'////ctrl+1
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D1) Then
			ordonnance.SelectedText = " 1 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+2
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D2) Then
			ordonnance.SelectedText = " 2 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+3
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D3) Then
			ordonnance.SelectedText = " 3 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+4
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D4) Then
			ordonnance.SelectedText = " 4 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+5
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D5) Then
			ordonnance.SelectedText = " 5 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+6
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D6) Then
			ordonnance.SelectedText = " 6 fois par jour "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+9
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D9) Then
			ordonnance.SelectedText = " le matin "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+0
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D0) Then
			ordonnance.SelectedText = " le midi "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+[
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.OemOpenBrackets) Then
			ordonnance.SelectedText = " le soir "
			eventArgs.SuppressKeyPress = True
		End If
		
		'// ctrl + +
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.Oemplus) Then
			ordonnance.SelectedText = " matin et soir "
			eventArgs.SuppressKeyPress = True
		End If
		
		'// ctrl + |
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.OemPipe) Then
			ordonnance.SelectedText = " matin, midi et soir "
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+S
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.S) Then
			ordonnance.SelectedText = " avant les repas "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+Q
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.Q) Then
			ordonnance.SelectedText = " aprés les repas "
			
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+D
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.D) Then
			ordonnance.SelectedText = " pendant les repas "
			eventArgs.SuppressKeyPress = True
		End If
		
		'////ctrl+N
		If (eventArgs.Control = True And eventArgs.KeyCode = System.Windows.Forms.Keys.N) Then
			
			If g_num_medic = True Then ordonnance.SelectedText = VB.Chr(g_asc_num)
		End If
		
	End Sub
	
	Private Sub ordonnance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ordonnance.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 34 Then KeyAscii = 39 '//pb pour mettre des guillemets
		If KeyAscii = 19 Then
			vordo = ordonnance
			
			ordonnance.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
			ordo2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub ordonnance_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ordonnance.KeyUp
		
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		''Verif Code barre
		If KeyCode = 46 And Trim(ordo2.Text) & Trim(ordonnance.Text) <> "" Then
			Call controlecip()
		End If
	End Sub
	
	Private Sub ordonnance_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ordonnance.MouseMove
		
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		
	End Sub
	
	Private Sub ordonnance_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ordonnance.MouseUp
		
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		ordonnance.Focus()
	End Sub
	
	Private Sub ordonnance_txt_DblClick()
		Dim texteRtf As String
		texteRtf = ordonnance.Rtf
	End Sub
	
	Private Sub Os_BarreResize_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		If Os_BarreResize.Left = 0 Then
			Os_BarreResize.Text = "3"
			' Toggles the bar between the left edge and a position derived from the fourth tab
			' icon. The Text values "3" and "4" change with each position.
			Os_BarreResize.Left = (15 * Imagetab(3).Left + 380) / 15
		Else
			Os_BarreResize.Text = "4"
			Os_BarreResize.Left = 0
		End If
		' Os starts just right of the bar and fills the rest of the client width. The factors of
		' 15 cancel out: a bar at Left 0 with Width 10 in an 800-wide client gives Os.Left 10 and
		' Os.Width 790.
		Os.Left = (15 * Os_BarreResize.Left + 15 * Os_BarreResize.Width) / 15
		Os.Width = (15 * Me.ClientRectangle.Width - 15 * Os.Left) / 15
		
		' Os is raised first and the bar after it, so the bar stays on top and can still be
		' clicked.
		Os.BringToFront()
		Os_BarreResize.BringToFront()
	End Sub
	
	Private Sub Os_BarreResize_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		
		' -2147483646 is the signed 32-bit value of &H80000002, the colour set on the next line.
		' The flash is skipped when the bar already has that colour.
		If System.Drawing.ColorTranslator.ToOle(Os_BarreResize.BackColor) = -2147483646 Then Exit Sub
		
		Os_BarreResize.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000002)
		Os_BarreResize.Refresh()
		' Keeps the flash colour visible for 300 ms. The call blocks the UI thread for that time,
		' then the second colour is applied.
		Call Sleep(300)
		Os_BarreResize.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000003)
	End Sub
	
	Private Sub Os_OrdoEstModifiee(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Os.OrdoEstModifiee
		' Buttons are enabled only when the first dimension of Lignes has an upper bound above 0.
		' A bound of 0 disables them.
		If VB.UBound(OrdoStruct_Renamed.Lignes, 1) > 0 Then
			Call enabled_bouton_ordo(True)
		Else
			Call enabled_bouton_ordo(False)
		End If
	End Sub

End Class
