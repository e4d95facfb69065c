' Edits one row of one of two list views on Bio_Form, the list being chosen by the form's Tag
' ("FisiPresc" or "FisiOldPresc"). Start records the focused row and the row count, then MakeNice
' sets the navigation buttons and LoadRow copies the row's columns into the text boxes. Every
' button that leaves the row calls WriteMe first, which writes the boxes back through WriteDown
' and sets Good. The form only moves or closes when Good is true. For the old list, changed fields
' are also copied into the matching BioTab entry, which is marked as edited.
Option Strict Off
Option Explicit On

Partial Friend Class Bio_Comment
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' ligne is a 1-based row number, so every list access subtracts 1; nbligne is the row count
	''' captured by Start.
	''' </summary>
	Private ligne As Integer
	Private nbligne As Integer
	''' <summary>
	''' Set by WriteDown; it is False when the label is blank, which blocks moving to another row
	''' and closing.
	''' </summary>
	Private Good As Boolean
	
	Public Sub InitComment()
		
		MakeNice()
		LoadRow()
		
	End Sub
	
	''' <summary>
	''' Column layouts differ: FisiPresc has label, unit, min, max and comment at subitems 0-4,
	''' while FisiOldPresc adds the result at 1 and shifts the rest to 2-5.
	''' </summary>
	Public Sub LoadRow()
		
		If Me.Tag = "FisiPresc" Then
			
			TxtLib.Text = Bio_Form.FisiPresc.Items(ligne - 1).SubItems(0).Text
			TxtUnit.Text = Bio_Form.FisiPresc.Items(ligne - 1).SubItems(1).Text
			TxtMin.Text = Bio_Form.FisiPresc.Items(ligne - 1).SubItems(2).Text
			TxtMax.Text = Bio_Form.FisiPresc.Items(ligne - 1).SubItems(3).Text
			TxtComment.Text = Bio_Form.FisiPresc.Items(ligne - 1).SubItems(4).Text
			
		ElseIf Me.Tag = "FisiOldPresc" Then 
			
			TxtLib.Text = Bio_Form.FisiOldPresc.Items(ligne - 1).SubItems(0).Text
			TxtResult.Text = Bio_Form.FisiOldPresc.Items(ligne - 1).SubItems(1).Text
			TxtUnit.Text = Bio_Form.FisiOldPresc.Items(ligne - 1).SubItems(2).Text
			TxtMin.Text = Bio_Form.FisiOldPresc.Items(ligne - 1).SubItems(3).Text
			TxtMax.Text = Bio_Form.FisiOldPresc.Items(ligne - 1).SubItems(4).Text
			TxtComment.Text = Bio_Form.FisiOldPresc.Items(ligne - 1).SubItems(5).Text
			
		Else
			MsgBox("Err dans la procédure Bio_Comment.LoadRow.")
		End If
		
	End Sub
	
	Public Sub MakeNice()
		
		' Example: ligne=1 and nbligne=3 gives Prev off and Next on; ligne=3 and nbligne=3 gives
		' Prev on and Next off. If ligne is outside 1..nbligne, no branch matches and the buttons
		' keep their state.
		If ligne = 1 And nbligne <> 1 Then
			CmdLignPrec.Enabled = False
			CmdLignSui.Enabled = True
			
		ElseIf ligne = 1 And nbligne = 1 Then 
			
			CmdLignPrec.Enabled = False
			CmdLignSui.Enabled = False
			
		ElseIf (ligne > 1) And (ligne < nbligne) Then 
			
			CmdLignPrec.Enabled = True
			CmdLignSui.Enabled = True
			
		ElseIf (ligne > 1) And (ligne = nbligne) Then 
			
			CmdLignPrec.Enabled = True
			CmdLignSui.Enabled = False
			
		End If
		
	End Sub
	
	Public Sub Start()
		
		If Me.Tag = "FisiPresc" Then
			' FocusedItem.Index is zero-based, so +1 turns it into the 1-based ligne.
			ligne = Bio_Form.FisiPresc.FocusedItem.Index + 1
			nbligne = Bio_Form.FisiPresc.Items.Count
		End If
		If Me.Tag = "FisiOldPresc" Then
			ligne = Bio_Form.FisiOldPresc.FocusedItem.Index + 1
			nbligne = Bio_Form.FisiOldPresc.Items.Count
		End If
		
		MakeNice()
		LoadRow()
		
	End Sub
	
	Private Sub Cmdannul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdannul.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' W=0 targets FisiPresc and any other value targets FisiOldPresc. A label that is blank or
	''' only spaces stops the method before anything is written.
	''' </summary>
	Public Sub WriteDown(ByRef W As Short)
		
		If Trim(TxtLib.Text) = "" Then
			MsgBox("Veuillez saisir un Libellé pour cette ligne d'examen ", MsgBoxStyle.OkOnly, "IxraNix Biologie")
			TxtLib.Focus()
			Good = False
			Exit Sub
		Else
			Good = True
		End If
		
		Dim List As System.Windows.Forms.ListView
		
		If W = 0 Then
			List = Bio_Form.FisiPresc
		Else
			List = Bio_Form.FisiOldPresc
		End If
		
		If W = 0 Then
			' In the current list, all five columns are overwritten every time and BioTab is not
			' touched.
			List.Items(ligne - 1).SubItems(0).Text = TxtLib.Text
			List.Items(ligne - 1).SubItems(1).Text = TxtUnit.Text
			List.Items(ligne - 1).SubItems(2).Text = TxtMin.Text
			List.Items(ligne - 1).SubItems(3).Text = TxtMax.Text
			List.Items(ligne - 1).SubItems(4).Text = TxtComment.Text
		Else
			' Maps the visible row to its BioTab index, since the list skips entries whose Etat is
			' "S" or "AS".
			Dim bioI As Short = CShort(getFocusedBioIdent(CShort(ligne - 1)))
			' Each field is written only when it differs. A change sets ModifOldPresc and marks
			' the entry "E", unless it is "A", which keeps its "A" state.
			If List.Items(ligne - 1).SubItems(0).Text <> TxtLib.Text Then
				ModifOldPresc = True
				List.Items(ligne - 1).SubItems(0).Text = TxtLib.Text
				BioTab(bioI).variable.libelleVariable = List.Items(ligne - 1).SubItems(0).Text
				
				If BioTab(bioI).Etat = "A" Then
					
				Else
					BioTab(bioI).Etat = "E"
				End If
			End If
			
			If List.Items(ligne - 1).SubItems(1).Text <> TxtResult.Text Then
				ModifOldPresc = True
				List.Items(ligne - 1).SubItems(1).Text = TxtResult.Text
				' Result, unit, min and max are stored in the uniteVariable element selected by
				' the entry's indexParcoursLie.
				BioTab(bioI).variable.uniteVariable(BioTab(bioI).indexParcoursLie).valeurVariable = List.Items(ligne - 1).SubItems(1).Text
				
				If BioTab(bioI).Etat = "A" Then
				Else
					BioTab(bioI).Etat = "E"
				End If
			End If
			
			If List.Items(ligne - 1).SubItems(2).Text <> TxtUnit.Text Then
				ModifOldPresc = True
				List.Items(ligne - 1).SubItems(2).Text = TxtUnit.Text
				BioTab(bioI).variable.uniteVariable(BioTab(bioI).indexParcoursLie).uniteVariable = List.Items(ligne - 1).SubItems(2).Text
				
				If BioTab(bioI).Etat = "A" Then
				Else
					BioTab(bioI).Etat = "E"
				End If
			End If
			
			If List.Items(ligne - 1).SubItems(3).Text <> TxtMin.Text Then
				ModifOldPresc = True
				List.Items(ligne - 1).SubItems(3).Text = TxtMin.Text
				BioTab(bioI).variable.uniteVariable(BioTab(bioI).indexParcoursLie).lowRef = List.Items(ligne - 1).SubItems(3).Text
				
				If BioTab(bioI).Etat = "A" Then
				Else
					BioTab(bioI).Etat = "E"
				End If
			End If
			
			If List.Items(ligne - 1).SubItems(4).Text <> TxtMax.Text Then
				ModifOldPresc = True
				List.Items(ligne - 1).SubItems(4).Text = TxtMax.Text
				BioTab(bioI).variable.uniteVariable(BioTab(bioI).indexParcoursLie).highRef = List.Items(ligne - 1).SubItems(4).Text
				
				If BioTab(bioI).Etat = "A" Then
				Else
					BioTab(bioI).Etat = "E"
				End If
			End If
			
			If List.Items(ligne - 1).SubItems(5).Text <> TxtComment.Text Then
				ModifOldPresc = True
				List.Items(ligne - 1).SubItems(5).Text = TxtComment.Text
				BioTab(bioI).Comment = List.Items(ligne - 1).SubItems(5).Text
				
				If BioTab(bioI).Etat = "A" Then
				Else
					BioTab(bioI).Etat = "E"
				End If
			End If
			
			' ModifOldPresc is set after the comparisons even when no field changed.
			ModifOldPresc = True
		End If
	End Sub
	
	''' <summary>
	''' Walks BioTab and counts index down over entries not marked "S" or "AS". Example: Etat values
	''' "", "S", "E" with index 1 give i=0 (index becomes 0), skip i=1, and return 2. Returns -1
	''' when there are not enough such entries.
	''' </summary>
	Public Shared Function getFocusedBioIdent(ByVal index As Short) As Integer
		
		For i As Integer = 0 To BioTab.Count - 1
			If BioTab(i).Etat = "S" Or BioTab(i).Etat = "AS" Then
				Continue For
			Else
				If index = 0 Then
					Return i
				Else
					index = index - CShort(1)
				End If
			End If
		Next
		
		Return -1
		
	End Function
	
	Private Sub CmdLignPrec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLignPrec.Click
		
		' Saves the current row first; if validation fails, ligne stays unchanged.
		Me.WriteMe()
		If Not Good Then Exit Sub
		ligne = ligne - 1
		Me.InitComment()
		
	End Sub
	
	Private Sub CmdLignSui_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLignSui.Click
		
		Me.WriteMe()
		If Not Good Then
		Else
			ligne = ligne + 1
			Me.InitComment()
		End If
		' Focus goes back to the label whether or not the row changed.
		TxtLib.Focus()
		
	End Sub
	
	Public Sub CmdRetPresc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRetPresc.Click
		Me.WriteMe()
		If Not Good Then
			TxtLib.Focus()
		Else
			Me.Close()
		End If
		' These calls run even when validation failed and the form stays open.
		Bio_module.ModeRec()
        Bio_module.RechargeTab()
        Bio_Form.RendreBo()
	End Sub
	
	Public Sub WriteMe()
		
		' For any other Tag, nothing is written and Good keeps its previous value.
		If Me.Tag = "FisiPresc" Then
			
			WriteDown(0)
			
			
		ElseIf Me.Tag = "FisiOldPresc" Then 
			
			WriteDown((1))
			
		End If
	End Sub
	
	''' <summary>
	''' The colour follows the enabled state that MakeNice sets.
	''' </summary>
	Private Sub CmdLignPrec_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLignPrec.EnabledChanged
		If CmdLignPrec.Enabled Then
			CmdLignPrec.BackColor = System.Drawing.Color.Pink
		Else
			CmdLignPrec.BackColor = System.Drawing.Color.LightGray
		End If
	End Sub
	
	Private Sub CmdLignSui_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLignSui.EnabledChanged
		If CmdLignSui.Enabled Then
			CmdLignSui.BackColor = System.Drawing.Color.PaleGreen
		Else
			CmdLignSui.BackColor = System.Drawing.Color.LightGray
		End If
	End Sub
	
	Private Sub TxtComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtComment.TextChanged
		
	End Sub
	
	Private Sub Bio_Comment_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' The form is disposed on closing, so this instance cannot be shown again.
		Me.Dispose()
	End Sub
	
	Private Sub Bio_Comment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		
	End Sub
End Class
