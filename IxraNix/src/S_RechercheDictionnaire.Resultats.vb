' Fills the search result list from one of three sources (a patient's records joined to the
' dictionary, the dictionary filtered by the typed text, or the in-memory DonneesOrdo array), and
' edits the working list m_Donnees shown in the Liste tree. m_Donnees keeps its entries from index
' 1 and uses slot 0 as scratch space for swaps. Each tree node's Name holds an m_Donnees index
' starting at its third character. Saving writes new dictionary rows first, so every entry has an
' IdDico, and then copies the entries into the array chosen by Mode. Typing or changing the
' dictionary sets m_Actualiser and restarts PTimer.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports DAO
Partial Friend Class S_RechercheDictionnaire
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Lists the dictionary entries linked to the current patient for the category of the selected
	''' tab. Once MaxResultatsRecherche rows are shown, the loop keeps reading to the end only to
	''' set m_IlResteDesResultats. For example, with a cap of 100 and 150 matching rows, 100 rows
	''' are listed and the flag is set.
	''' </summary>
	Private Sub AfficherResultatRecherche_Patient()
		
		Dim Row As Object
		
		Dim l_Libelle As String
		Dim l_Classification As String
		Dim l_Code As String
		Dim l_Type As String
		Dim l_BDM As String
		Dim l_Id As String
		
		Dim l_Type_R As String
		
		Dim l_ACT As String
		Dim l_CodeTTO As String
		Dim l_Substance As String
		Dim l_Voie As String
		Dim l_MedAgre As String
		
		Dim l_SQL As String
		
		Dim rst As DAO.Recordset
		
		Dim l_Supp As String
		
		
		ListeRecherche.Items.Clear()
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		l_Libelle = ""
		l_Classification = ""
		l_Code = ""
		l_Type = ""
		l_BDM = ""
		l_Id = ""
		
		' A tab Tag of 0 selects pathologies, and any other value selects substances.
		l_Type_R = IIf(SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = 0, "PATHOLOGIE", "SUBSTANCE")
		
		' When the box is checked or indeterminate, l_Supp is empty, so deleted patient rows are
		' listed too.
		l_Supp = IIf(cbAvecSupPat.CheckState <> System.Windows.Forms.CheckState.Unchecked, "", "And supprime = false")
		
		' DISTINCT includes supprime, so one dictionary entry linked both as deleted and as not
		' deleted comes back as two rows.
		l_SQL = "SELECT DISTINCT S_Dictionnaire.type, S_Dictionnaire.BdM, S_Dictionnaire.classification, S_Dictionnaire.code, S_Dictionnaire.libelle, S_DonneePatient.supprime " & " FROM S_DonneePatient LEFT JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id " & "Where S_DonneePatient.IdPatient = " & IdPatient & " And S_Dictionnaire.Type = '" & l_Type_R & "' " & l_Supp & " ORDER BY S_Dictionnaire.libelle"
		
		rst = db.OpenRecordset(l_SQL, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		
		Do While Not rst.EOF
			
			If ListeRecherche.Items.Count < MaxResultatsRecherche Then
				l_Libelle = ""
				l_Classification = ""
				l_Code = ""
				l_Type = ""
				l_BDM = ""
				l_Id = ""
				
				l_Libelle = rst.Fields.Item("libelle").Value
				l_Classification = rst.Fields.Item("classification").Value
				l_Code = rst.Fields.Item("code").Value
				l_Type = rst.Fields.Item("type").Value
				l_BDM = rst.Fields.Item("bdm").Value
				' Patient rows leave the id column blank. Adding a result reads only columns 0 to
				' 4.
				l_Id = ""
				
				Row = ListeRecherche.Items.Add((l_Libelle))
				Row.SubItems.Add(l_Classification)
				Row.SubItems.Add(l_Code)
				Row.SubItems.Add(l_Type)
				Row.SubItems.Add(l_BDM)
				Row.SubItems.Add(l_Id)
			Else
				m_IlResteDesResultats = True
			End If
			
			rst.MoveNext()
		Loop 
		rst.Close()
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	''' <summary>
	''' With blank search text, every entry of the category is listed. Otherwise only entries whose
	''' libelle contains the text are listed, with the same result cap as the patient search.
	''' </summary>
	Private Sub AfficherResultatRecherche_Dictionnaire()
		
		Dim Row As Object
		
		Dim l_Libelle As String
		Dim l_Classification As String
		Dim l_Code As String
		Dim l_Type As String
		Dim l_BDM As String
		Dim l_Id As String
		
		Dim l_Type_R As String
		
		Dim l_SQL As String
		Dim rst As DAO.Recordset
		Dim qdf As DAO.QueryDef
		
		
		ListeRecherche.Items.Clear()
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		l_Libelle = ""
		l_Classification = ""
		l_Code = ""
		l_Type = ""
		l_BDM = ""
		l_Id = ""
		
		l_Type_R = IIf(SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = 0, "PATHOLOGIE", "SUBSTANCE")
		
		If Trim(tbRech.Text) = "" Then
			l_SQL = "select * from S_Dictionnaire where type = '" & l_Type_R & "' order by libelle"
			rst = db.OpenRecordset(l_SQL, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		Else
			' The text is passed through pRech instead of being concatenated, so quotes in it
			' cannot break the SQL. The Jet '*' wildcards on both sides match the text anywhere in
			' libelle, for example "asth" inside a longer label.
			l_SQL = "PARAMETERS pRech Text ( 255 ); select * from S_Dictionnaire where type = '" & l_Type_R & "' and libelle like '*' & pRech & '*' order by libelle"
			qdf = db.CreateQueryDef("", l_SQL)
			qdf.Parameters("pRech").Value = Trim(tbRech.Text)
			rst = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		End If
		
		Do While Not rst.EOF
			
			If ListeRecherche.Items.Count < MaxResultatsRecherche Then
				l_Libelle = ""
				l_Classification = ""
				l_Code = ""
				l_Type = ""
				l_BDM = ""
				l_Id = ""
				
				l_Libelle = rst.Fields.Item("libelle").Value
				l_Classification = rst.Fields.Item("classification").Value
				l_Code = rst.Fields.Item("code").Value
				l_Type = rst.Fields.Item("type").Value
				l_BDM = rst.Fields.Item("bdm").Value
				l_Id = rst.Fields.Item("id").Value
				
				Row = ListeRecherche.Items.Add((l_Libelle))
				Row.SubItems.Add(l_Classification)
				Row.SubItems.Add(l_Code)
				Row.SubItems.Add(l_Type)
				Row.SubItems.Add(l_BDM)
				Row.SubItems.Add(l_Id)
			Else
				m_IlResteDesResultats = True
			End If
			
			rst.MoveNext()
		Loop 
		rst.Close()
		' qdf is only created on the search-text branch and stays Nothing otherwise.
		If Not qdf Is Nothing Then qdf.Close()
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	
	
	''' <summary>
	''' Lists the in-memory prescription entries without querying the database and without a result
	''' cap. Reading starts at index 1 because slot 0 of DonneesOrdo is never filled by
	''' EnregistrerDonneesOrdonnance.
	''' </summary>
	Private Sub AfficherResultatRecherche_Ordonnance()
		
		Dim Row As Object
		
		Dim l_Libelle As String
		Dim l_Classification As String
		Dim l_Code As String
		Dim l_Type As String
		Dim l_BDM As String
		Dim l_Id As String
		
		Dim l_Type_R As String
		
		Dim c As Integer
		
		
		ListeRecherche.Items.Clear()
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		l_Libelle = ""
		l_Classification = ""
		l_Code = ""
		l_Type = ""
		l_BDM = ""
		l_Id = ""
		
		For c = 1 To UBound(DonneesOrdo)
			With DonneesOrdo(c)
				' The test reduces to this: the entry is not deleted, or the "with deleted" box is
				' not unchecked.
				If (Not .Supprime) Or (.Supprime And cbAvecSupOrdo.CheckState <> System.Windows.Forms.CheckState.Unchecked) Then
					
					l_Libelle = ""
					l_Classification = ""
					l_Code = ""
					l_Type = ""
					l_BDM = ""
					l_Id = ""
					
					l_Libelle = .Libelle
					l_Classification = .Classification
					l_Code = .Code
					l_Type = .Type
					l_BDM = .BDM
					l_Id = ""
					
					Row = ListeRecherche.Items.Add((l_Libelle))
					Row.SubItems.Add(l_Classification)
					Row.SubItems.Add(l_Code)
					Row.SubItems.Add(l_Type)
					Row.SubItems.Add(l_BDM)
					Row.SubItems.Add(l_Id)
				End If
			End With
		Next 
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	''' <summary>
	''' Only root nodes are compared by Name. When nothing matches, the current selection is left
	''' unchanged.
	''' </summary>
	Private Sub SelectionnerLigneDonnee(ByRef Code As String)
		
		On Error Resume Next
		
		Dim c As Integer
		
		For c = 0 To Liste.Nodes.Count - 1
			If Liste.Nodes.Item(c).Name = Code Then
				Liste.SelectedNode = Liste.Nodes.Item(c)
				Liste.Focus()
				Exit For
			End If
		Next 
		
	End Sub
	
	'''''''''''''''''''''''''''''''''''''''''''''''''
	' Enregistrement des données dans la base
	'''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub enregistrer()
		
		
		' Must run before the copies below so each m_Donnees entry already carries its dictionary
		' id when copied.
		EnregistrerDictionnaire()
		
		
		' Any Mode other than 1, 2 or 3 only updates the dictionary.
		Select Case Mode
			
			Case 1
				EnregistrerDonneesPatient()
				
			Case 2
				EnregistrerDonneesOrdonnance()
				
			Case 3
				EnregistrerDonneesLigneOrdonnance()
				
		End Select
		
	End Sub
	
	''' <summary>
	''' Rebuilds DonneesLigneOrdo from an empty array with slot 0 reserved. It keeps entries that
	''' are not deleted, and deleted ones that already have a stored id (IdDonnee &gt; 0), so their
	''' removal can be carried through. Example: a new live entry, a deleted entry with IdDonnee 0,
	''' and a deleted entry with IdDonnee 7 give two copied entries.
	''' </summary>
	Private Sub EnregistrerDonneesLigneOrdonnance()
		
		Dim c As Integer
		
		ReDim DonneesLigneOrdo(0)
		
		
		For c = 1 To UBound(m_Donnees)
			If (Not m_Donnees(c).Supprime) Or (m_Donnees(c).Supprime And m_Donnees(c).IdDonnee > 0) Then
				ReDim Preserve DonneesLigneOrdo(UBound(DonneesLigneOrdo) + 1)
				DonneesLigneOrdo(UBound(DonneesLigneOrdo)) = m_Donnees(c)
			End If
		Next 
		
	End Sub
	
	''' <summary>
	''' Same rebuild as the line-prescription copy, except the test is IdDonnee &lt;&gt; 0, so
	''' deleted entries with a negative id are kept too.
	''' </summary>
	Private Sub EnregistrerDonneesOrdonnance()
		
		Dim c As Integer
		
		ReDim DonneesOrdo(0)
		
		
		For c = 1 To UBound(m_Donnees)
			If (Not m_Donnees(c).Supprime) Or (m_Donnees(c).Supprime And m_Donnees(c).IdDonnee <> 0) Then
				ReDim Preserve DonneesOrdo(UBound(DonneesOrdo) + 1)
				DonneesOrdo(UBound(DonneesOrdo)) = m_Donnees(c)
			End If
		Next 
		
	End Sub
	
	
	'''''''''''''''''''''''''''''''''''''''''''''''''
	' Enregistrement des données dans le dictionnaire
	'''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub EnregistrerDictionnaire()
		
		' Every m_Donnees entry, deleted or not, is looked up by type, classification and code. A
		' match gives the entry its existing id; otherwise a row is inserted with the next id.
		' Example: with a maximum id of 41 and two unknown entries, they get 42 and 43.
		Dim c As Integer
		Dim l_SQL As String
		Dim rst As DAO.Recordset
		Dim qdf As DAO.QueryDef
		
		Dim l_MaxId As Integer
		
		l_MaxId = 0
		
		' Récupération de l'id max
		rst = db.OpenRecordset("select max (id) as [maxid] from S_Dictionnaire", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		' On an empty table MAX returns Null, so numbering starts at 1.
		If IsDBNull(rst.Fields.Item("maxid").Value) Then
			l_MaxId = 0
		Else
			rst.MoveFirst()
			l_MaxId = rst.Fields.Item("maxid").Value
		End If
		l_MaxId = l_MaxId + 1
		rst.Close()
		
		For c = 1 To UBound(m_Donnees)
			With m_Donnees(c)
				
				l_SQL = "PARAMETERS pType Text ( 255 ), pClassification Text ( 255 ), pCode Text ( 255 ); SELECT * From S_Dictionnaire WHERE type = pType AND Classification = pClassification AND code = pCode"
				qdf = db.CreateQueryDef("", l_SQL)
				' If(x, "") turns a Nothing string into an empty one before it is bound to the
				' parameter.
				qdf.Parameters("pType").Value = If(.Type, "")
				qdf.Parameters("pClassification").Value = If(.Classification, "")
				qdf.Parameters("pCode").Value = If(.Code, "")
				rst = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
				
				If rst.EOF Then
					rst.AddNew()
					rst.Fields.Item("id").Value = l_MaxId
					.IdDico = l_MaxId
					rst.Fields.Item("type").Value = .Type
					rst.Fields.Item("bdm").Value = .BDM
					rst.Fields.Item("classification").Value = .Classification
					rst.Fields.Item("code").Value = .Code
					' The label is cut to 100 characters on insert only. An existing row keeps its
					' stored label and BDM.
					rst.Fields.Item("libelle").Value = Microsoft.VisualBasic.Left(.Libelle, 100)
					rst.Update()
					l_MaxId = l_MaxId + 1
				Else
					.IdDico = rst.Fields.Item("id").Value
				End If
				rst.Close()
				qdf.Close()
			End With
		Next 
		
	End Sub
	
	
	Private Sub ListeRecherche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeRecherche.Click
		
		' Buttons are only re-evaluated when there is at least one result.
		If ListeRecherche.Items.Count > 0 Then ActiverBoutons()
		
	End Sub
	
	Private Sub ListeRecherche_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListeRecherche.KeyDown
		
		' Enter or Insert adds the focused result exactly as a click on the add button would.
		If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Insert Then
			
			btnAjouter_Click1(btnAjouter, New System.EventArgs())
			
		End If
		
	End Sub
	
	Private Sub SSTabRech_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSTabRech.Click
		
		' While m_NePasRechercher is set, tab clicks neither change the search zones nor refresh
		' results.
		If Not m_NePasRechercher Then
			AfficherZonesRecherche()
			AfficherResultatRecherche()
			
			' On pages 0 to 2 the whole search text is selected so the next keystroke replaces it.
			' Focus is not moved while m_ChargementEC is set.
			If PageRecherche() = 0 Or PageRecherche() = 1 Or PageRecherche() = 2 Then
				
				tbRech.SelectionStart = 0
				tbRech.SelectionLength = Len(tbRech.Text)
				If Not m_ChargementEC Then tbRech.Focus()
				
			End If
		End If
	End Sub
	
	Private Sub Liste_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Liste.AfterSelect
		
		ActiverBoutons()
		
	End Sub
	
	Private Sub Liste_BeforeLabelEdit1(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles Liste.BeforeLabelEdit
		Dim Cancel As Boolean = e.CancelEdit
		
		' Every label edit is cancelled, so users cannot rename tree nodes.
		Cancel = True
		e.CancelEdit = Cancel
	End Sub
	
	Private Sub Liste_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Liste.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.KeyData \ &H10000
		
		' The Delete key removes the selected item.
		If KeyCode = System.Windows.Forms.Keys.Delete Then
			btnSupprimer_Click(btnSupprimer, New System.EventArgs())
		End If
		
	End Sub
	
	Private Sub Liste_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Liste.Leave
		
		ToolTip1.SetToolTip(Liste, "")
		
		ActiverBoutons()
		
	End Sub
	
	Private Sub Liste_MouseUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Liste.MouseUp
		Dim Button As Short = e.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		
	End Sub
	
	''' <summary>
	''' Copies the focused result into a new m_Donnees entry using columns 0 to 4 (libelle,
	''' classification, code, type, BDM), unless an equal live entry already exists.
	''' </summary>
	Private Sub btnAjouter_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAjouter.Click
		
		Dim c As Integer
		
		Dim l_Type As String
		Dim l_Code As String
		Dim l_BDM As String
		Dim l_Ind As Integer
		
		Dim l_Classification As String
		Dim l_Libelle As String
		
		' With no results the button is disabled, and nothing is added.
		If ListeRecherche.Items.Count = 0 Then
			btnAjouter.Enabled = False
			Exit Sub
		End If
		
		If ListeRecherche.FocusedItem Is Nothing Then Exit Sub
		l_Ind = ListeRecherche.FocusedItem.Index
		
		l_Libelle = ListeRecherche.Items.Item(l_Ind).Text
		l_Classification = ListeRecherche.Items.Item(l_Ind).SubItems.Item(1).Text
		l_Code = ListeRecherche.Items.Item(l_Ind).SubItems.Item(2).Text
		' CIM10 codes are stored without dots, for example "J45.9" becomes "J459". The duplicate
		' check therefore compares dot-free codes.
		If l_Classification = "CIM10" Then l_Code = Replace(l_Code, ".", "")
		l_Type = ListeRecherche.Items.Item(l_Ind).SubItems.Item(3).Text
		l_BDM = ListeRecherche.Items.Item(l_Ind).SubItems.Item(4).Text
		
		For c = 1 To UBound(m_Donnees)
			With m_Donnees(c)
				' Only entries that are not deleted count as duplicates, so a removed item can be
				' added again as a fresh entry.
				If .Type = l_Type And .Classification = l_Classification And .Code = l_Code And Not .Supprime Then
					MsgBox("Cet élément a déjà été ajouté.", MsgBoxStyle.Information)
					Exit Sub
				End If
			End With
		Next 
		' The new entry goes at the end with IdDonnee 0, which the save copies treat as not yet
		' stored.
		ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)
		With m_Donnees(UBound(m_Donnees))
			
			.IdDonnee = 0
			.IdDico = 0
			.Type = l_Type
			.Numero = 0
			.BDM = l_BDM
			.Classification = l_Classification
			.Code = l_Code
			.Libelle = l_Libelle
			.Ajoute = True
			.Supprime = False
			AfficherDonnees()
			btnEnregistrer.Enabled = True
		End With
		
	End Sub
	
	''' <summary>
	''' Swaps the selected entry with the one shown after it and redraws the list.
	''' </summary>
	Private Sub btnDescendre_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDescendre.Click
		Dim l_index As Integer
		Dim l_Index2 As Integer
		
		Dim l_Select As System.Windows.Forms.TreeNode
		
		Liste.Focus()
		ActiverBoutons()
		
		l_Select = Liste.SelectedNode
		If Not l_Select Is Nothing Then
			If Not l_Select.NextNode Is Nothing Then
				' The index is read from the third character of the node Name, so a name like
				' "xx5" gives 5.
				l_index = CInt(Mid(l_Select.Name, 3))
				l_Index2 = CInt(Mid(l_Select.NextNode.Name, 3))
				' Slot 0 of m_Donnees is the temporary buffer for the swap.
				m_Donnees(0) = m_Donnees(l_index)
				m_Donnees(l_index) = m_Donnees(l_Index2)
				m_Donnees(l_Index2) = m_Donnees(0)
				m_ElementSelectionne = l_Index2
				AfficherDonnees()
			End If
		End If
		
		' l_index stays 0 when nothing moved, so reselection is skipped. Otherwise the reselection
		' assumes child position equals the m_Donnees index minus one: the item moved from index 5
		' to 6 sits at child 5.
		If l_index > 0 Then Liste.SelectedNode = Liste.Nodes.Item(0).Nodes.Item(l_index)
		Liste.Focus()
		btnEnregistrer.Enabled = True
	End Sub
	
	''' <summary>
	''' Mirrors the move-down handler, swapping with the entry shown before the selection.
	''' </summary>
	Private Sub btnMonter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMonter.Click
		Dim l_index As Integer
		Dim l_Index2 As Integer
		
		Dim l_Select As System.Windows.Forms.TreeNode
		Dim l_Ind As Integer
		
		Liste.Focus()
		ActiverBoutons()
		
		l_Select = Liste.SelectedNode
		
		If Not l_Select Is Nothing Then l_Ind = l_Select.Index
		
		If Not l_Select Is Nothing Then
			If Not l_Select.PrevNode Is Nothing Then
				l_index = CInt(Mid(l_Select.Name, 3))
				l_Index2 = CInt(Mid(l_Select.PrevNode.Name, 3))
				m_Donnees(0) = m_Donnees(l_index)
				m_Donnees(l_index) = m_Donnees(l_Index2)
				m_Donnees(l_Index2) = m_Donnees(0)
				m_ElementSelectionne = l_Index2
				AfficherDonnees()
			End If
		End If
		
		' With the same position rule, the item moved from index 3 to 2 sits at child 1, which is
		' l_index - 2.
		If l_index > 0 Then Liste.SelectedNode = Liste.Nodes.Item(0).Nodes.Item(l_index - 2)
		Liste.Focus()
		
		ActiverBoutons()
		btnEnregistrer.Enabled = True
	End Sub
	
	''' <summary>
	''' Deletion only flags the entry. It stays in m_Donnees so the save copies can pass on the
	''' removal of already-stored items.
	''' </summary>
	Private Sub btnSupprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click
		
		Dim l_index As Integer
		
		Dim l_Select As System.Windows.Forms.TreeNode
		
		
		l_Select = Liste.SelectedNode
		If Not l_Select Is Nothing Then
			
			l_index = CInt(Mid(l_Select.Name, 3))
			m_Donnees(l_index).Supprime = True
			AfficherDonnees()
			
		End If
		
		ActiverBoutons()
		btnEnregistrer.Enabled = True
		
	End Sub
	
	Private Sub tbRech_KeyUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbRech.KeyUp
		' The Static variable keeps the last trimmed text between keystrokes. Keys that do not
		' change the text, such as arrows, therefore do not set m_Actualiser.
		Static l_DerniereRecherche As String
		
		' Text shorter than MinLettreRechercheBCB is shown in red.
		If VB.Len(tbRech.Text) < MinLettreRechercheBCB Then
			tbRech.ForeColor = System.Drawing.Color.Red
		Else
			tbRech.ForeColor = cmbDico.ForeColor
			
		End If
		
		If Trim(tbRech.Text) <> l_DerniereRecherche Then
			l_DerniereRecherche = Trim(tbRech.Text)
			m_Actualiser = True
		End If
		
		PTimer.Enabled = True
		
	End Sub
	
	Private Sub ListeRecherche_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		
	End Sub
	
	Private Sub cmbDico_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDico.SelectedIndexChanged
		
		m_Actualiser = True
		
		' Disabling and then re-enabling a Windows Forms timer restarts its interval, so a quick
		' series of changes leads to a single delayed refresh.
		PTimer.Enabled = False
		PTimer.Enabled = True
		
	End Sub
End Class
