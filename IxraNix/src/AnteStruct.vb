' Shows one patient's medical history as a tree with two roots. One root holds structured entries,
' read from the category table and the patient-data table. The other holds free-text sections,
' each stored as CRLF-joined text in one column of the patient row. Setting FMIdPatient or calling
' Afficher rebuilds the tree through load_antecedent, which fills the structured root through
' load_ante_Struct and addNode, then the free root through load_ante_NStruct, reading from the
' shared m_recordset. Clicks are routed by the first letter of a node's Name and by the mouse
' button recorded in MouseDown and MouseMove. Free sections are edited through the floating Combo1
' or Text1 and written back by save_ante_NStruct, while structured rows are owner-drawn with
' clickable icons whose rectangles are cached in imageBoundsDict.
Imports System.Windows.Forms
Imports System.Drawing
Imports Teleservices
Imports System.ComponentModel
Public Class AnteStruct
	Inherits System.Windows.Forms.UserControl
	Public Event RevenirEnModeNormal(ByVal Sender As Object, ByVal e As System.EventArgs)
	Public Event SauvegarderAntecedentNS(ByVal Sender As Object, ByVal e As System.EventArgs)

	''' <summary>
	''' keybd_event from user32, used by envoi_touche to synthesise a key press followed by its
	''' release.
	''' </summary>
	Private Declare Sub keybd Lib "user32" Alias "keybd_event" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
	Private Declare Function SendMessageLong Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
	''' <summary>
	''' Resizes a window by handle; NbrItemDropDownCombo uses it to set the dropped height of a
	''' combo.
	''' </summary>
	Private Declare Function MoveWindow Lib "user32" (ByVal hWnd As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
	Const GWL_STYLE As Short = (-16)
	Const TVM1_SETBKCOLOR As Short = (&H1100 + 29)
	Const TVM1_GETBKCOLOR As Short = (&H1100 + 31)
	Const TVS_HASLINES As Short = &H2
	''' <summary>
	''' Path of the INI file that supplies table names, section labels, per-screen visibility flags,
	''' display options and the consultant name read with GetPrivateProfileString/Int.
	''' </summary>
	Dim m_FileNameIni As String
	''' <summary>
	''' DAO database behind every query here; each data method returns at once when it is Nothing,
	''' so the control only shows and saves data once the host has assigned FMBase.
	''' </summary>
	Dim m_Base As DAO.Database
    Dim m_Base2 As DAO.Database ' à enlever
	''' <summary>
	''' INI section name for per-screen options. The value "dossier" makes load_ante_NStruct read
	''' the "av" keys instead of "CAv". It also lets load_antecedent keep going when the patient row
	''' is not found.
	''' </summary>
	Dim m_ecran As String
	''' <summary>
	''' Current patient identifier; 0 means the patient is not saved yet, so load_antecedent leaves
	''' the tree empty and save_ante_NStruct writes to m_IdNewPatient instead.
	''' </summary>
	Dim m_IdPatient As Integer
	Dim m_IdNewPatient As Integer
	''' <summary>
	''' Shared recordset: the combo methods reuse it, and load_antecedent leaves it positioned on
	''' the patient row while load_ante_NStruct reads the section columns from it, so nothing may
	''' reopen it between those two calls.
	''' </summary>
	Dim m_recordset As DAO.Recordset
	''' <summary>
	''' The ZS pair colours the tree and its item nodes; the two root headers use the same pair
	''' swapped, background taking the ZS fore colour.
	''' </summary>
	Dim m_backcolor, m_forecolor, m_backcolorZS, m_forecolorZS As Color
	''' <summary>
	''' Set by the node click handlers; TreeView1_Click hides the floating editors only when this is
	''' False and then clears it.
	''' </summary>
	Dim vm_nodeclick As Boolean
	''' <summary>
	''' Armed when the combo list drops down; together with vkeycombo it lets only a pick made from
	''' the open list append a line, not keyboard browsing.
	''' </summary>
	Dim vdowncombo As Boolean
	''' <summary>
	''' Last mouse Y inside the tree, used to place the combo, the text box, the search panel and
	''' the comment box next to the clicked row.
	''' </summary>
	Dim vm_y As Single
	''' <summary>
	''' Mouse button integer-divided by the Left value: left gives 1 and right gives 2
	''' (MouseButtons.Right is twice MouseButtons.Left), which the click handlers test against 2.
	''' </summary>
	Dim vm_b As String
	''' <summary>
	''' True after a mouse press or move in the tree and cleared on release; the node click handlers
	''' return early when it is False and clear it otherwise.
	''' </summary>
	Dim vm_click As Boolean
	Private Const TV_FIRST As Integer = &H1100
	Private Const TVM_SETBKCOLOR As Integer = (TV_FIRST + 29)
	Private Const TVM_SETTEXTCOLOR As Integer = (TV_FIRST + 30)
	Private Const TVM_GETITEMHEIGHT As Decimal = &H1100 + 28
	Private Const KEY_F4 As Integer = 115
	''' <summary>
	''' Search panel hosted inside this control (added in Load) and reused for every search; its
	''' addPathologie event brings the chosen entry back to addPathologie here.
	''' </summary>
	Public f As New RechercheBaseMed ' déclaration 'RechercheBaseMed'
	''' <summary>
	''' Comment input overlay, also hosted in the control; its editComment event triggers
	''' editComment, which writes the typed text to the database.
	''' </summary>
	Public editMnu As New SimpleInputBoxCl ' déclaration 'SimpleInputBoxCl'
	''' <summary>
	''' When True, the next GotFocus of the tree sends focus to the search box of f instead and the
	''' flag is cleared.
	''' </summary>
	Public disablenextnodeSelect As Boolean = False
	''' <summary>
	''' Category node the last search was opened for; addPathologie appends the search result under
	''' it.
	''' </summary>
	Dim nodeEnCours As TreeNode
	''' <summary>
	''' Character limit for structured entries before DrawNode truncates them with "...";
	''' TreeView1_Resize sets it to 0 so DrawNode recomputes it from the new width.
	''' </summary>
	Public NbCarMax As Integer = 80
	''' <summary>
	''' Category ids in numero order, gathered in a first pass before each category row is read on
	''' its own.
	''' </summary>
	Dim me_Ante_ident() As Ante_ident
	''' <summary>
	''' Categories in display order, used from index 1: load_ante_Struct resets it to one empty
	''' element and grows it, and indexCategorie returns 0 when an id is absent. Skipped categories
	''' still leave an element with default values.
	''' </summary>
	Dim m_CategoStruct() As Ante_CategoStruct
    ''' <summary>
    ''' Copy of one s_Categorie row; peutcontenir chooses the default search tab and also excludes
    ''' some categories from display.
    ''' </summary>
    Private Structure Ante_CategoStruct
        Dim id As Integer
        Dim Libelle As String
        Dim modifiable As Boolean
        Dim Numero As Integer
        Dim peutcontenir As String
        Dim Supprime As Boolean
        Dim SupprimePar As String
        Dim DateSuppression As String
    End Structure
    Private Structure Ante_ident
        Dim id As Integer
    End Structure

    ''' <summary>
    ''' Icon hit areas drawn by DrawNode, keyed by node indexes plus a suffix (1 plus, 2 bin, 3
    ''' comment); MouseDown searches it for the node under the cursor. Entries are overwritten on
    ''' each redraw under the same key.
    ''' </summary>
    Private imageBoundsDict As New Dictionary(Of String, infosImageBt)
    ''' <summary>
    ''' Comment text per structured item node; DrawNode draws the info icon only for nodes present
    ''' here, and load_ante_Struct clears it before rebuilding.
    ''' </summary>
    Private comments As New Dictionary(Of TreeNode, String)

    ' @L'ouverture d'une catégorie vide
    Private Sub afficher_PopupMenuAS(ByRef l_idcatego As Integer)

	End Sub
	' @L'ouverture d'un item
	Private Sub afficher_PopupMenuSB_AS(ByRef l_idcatego As Integer)

	End Sub
	' @Le menu sur un item de résumé
	Private Sub afficher_PopupMenuR()

	End Sub
	''' <summary>
	''' Appends one line to the free section "A" &amp; lid under the R2 root. It first removes
	''' 50-space placeholder children whose name shares the "IA" + digit prefix. It then adds either
	''' a fresh placeholder, when the combo and lstr are both empty, or lstr as a new item. For lid
	''' 3 the section is "A3"; an item named through Str gets a leading space, so the second item is
	''' "IA3 2".
	''' </summary>
	Sub Combo_Add_Ante(ByRef lid As Integer, ByRef lstr As String)
		Dim lid2 As String
		Dim nodeiitem As TreeNode
        Dim nodeiitemR2_child As TreeNode

		TreeView1.Scrollable = True
		Dim nbreitem As Integer = 0
		lid2 = "A" & lid
		For Each node As TreeNode In TreeView1.Nodes
			If node.Name = "R2" Then
				For Each node2 As TreeNode In node.Nodes
					If node2.Name = lid2 Then
						For Each nodeiitemR2_child In node2.Nodes 'suprm des items vides
							If Strings.Left(nodeiitemR2_child.Name, 3) = Strings.Left("I" & lid2, 3) Then
								If nodeiitemR2_child.Text = Space(50) Then nodeiitemR2_child.Remove()
								nbreitem = nbreitem + 1
							End If
						Next
						' Both the combo text and the new line are empty, so the section gets its
						' placeholder back and is never left without a child.
						If Len(Combo1.Text) = 0 And lstr = "" Then
							nodeiitem = node2.Nodes.Add(Space(50))
							nodeiitem.Name = "I" & lid2 & "1"
							nodeiitem.SelectedImageIndex = 9
							nodeiitem.ImageIndex = 9
							nodeiitem.StateImageKey = 9
							nodeiitem.BackColor = m_backcolorZS
							nodeiitem.ForeColor = m_forecolorZS ' Rajoute le TVItem
						Else
							nbreitem = nbreitem + 1
							nodeiitem = node2.Nodes.Add(lstr)
							nodeiitem.Name = "I" & Trim(lid2) & Str(nbreitem)
							nodeiitem.SelectedImageIndex = 9
							nodeiitem.ImageIndex = 9
							nodeiitem.StateImageKey = 9
							nodeiitem.BackColor = m_backcolorZS
							nodeiitem.ForeColor = m_forecolorZS ' Rajoute le TVItem
						End If
					End If
				Next node2
			End If
		Next node

		' Tells the host the free text changed; SSCheck_Supp stays disabled until
		' save_ante_NStruct enables it again.
		RaiseEvent SauvegarderAntecedentNS(Me, Nothing)
		SSCheck_Supp.Enabled = False
	End Sub
	''' <summary>
	''' Moves a category one place up (l_updown True) or down by swapping the Numero of the category
	''' at id_categStuct with that of its neighbour in m_CategoStruct. Each row is updated in its
	''' own transaction, then the tree is reloaded so the new order shows. Example: Numero 4 and 5
	''' become 5 and 4. The caller must pass an index whose neighbour exists in the array.
	''' </summary>
	Private Sub Decaler_AS_categorie(ByRef id_categStuct As Integer, ByRef l_updown As Boolean)
		If m_Base Is Nothing Then Exit Sub
		Dim l_str_compare, l_str_compare2 As String
		Dim l_rs, l_rs2 As DAO.Recordset
		Dim l_id_compare, l_id_compare2, l_ecart As Integer
		If l_updown Then
			l_ecart = -1
		Else
			l_ecart = 1
		End If
		l_id_compare = m_CategoStruct(id_categStuct).id
		l_id_compare2 = m_CategoStruct(id_categStuct + l_ecart).id
		l_str_compare = "select * from s_Categorie where id= " & l_id_compare
		l_rs = m_Base.OpenRecordset(l_str_compare, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		l_str_compare2 = "select * from s_Categorie where id= " & l_id_compare2
		l_rs2 = m_Base.OpenRecordset(l_str_compare2, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		' Both Numero values are read before either row is edited, so the second update writes the
		' first row's original number.
		l_id_compare = l_rs.Fields("Numero").Value
		l_id_compare2 = l_rs2.Fields("Numero").Value
		If l_rs.EOF = False Then
			DAODBEngine_definst.BeginTrans()
			l_rs.Edit()
			l_rs.Fields("Numero").Value = l_id_compare2
			l_rs.Update()
			DAODBEngine_definst.CommitTrans(0)
		End If
		If l_rs2.EOF = False Then
			DAODBEngine_definst.BeginTrans()
			l_rs2.Edit()
			l_rs2.Fields("Numero").Value = l_id_compare
			l_rs2.Update()
			DAODBEngine_definst.CommitTrans(0)
		End If
		load_antecedent()
	End Sub
	''' <summary>
	''' Toggles the deletion flag of a category, clears who deleted it and stores "00:00:00" as its
	''' deletion date, then reloads the tree.
	''' </summary>
	Private Sub Activer_AS_categorie(ByRef id_categStuct As Integer)
		If m_Base Is Nothing Then Exit Sub
		Dim l_str_compare As String
		Dim l_rs As DAO.Recordset
		Dim l_id_compare As Integer
		l_id_compare = m_CategoStruct(id_categStuct).id
		l_str_compare = "select * from s_Categorie where id= " & l_id_compare
		l_rs = m_Base.OpenRecordset(l_str_compare, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		If l_rs.EOF = False Then
			DAODBEngine_definst.BeginTrans()
			l_rs.Edit()
			l_rs.Fields("Supprime").Value = Not l_rs.Fields("Supprime").Value
			l_rs.Fields("SupprimePar").Value = ""
			l_rs.Fields("DateSuppression").Value = "00:00:00"
			l_rs.Update()
			DAODBEngine_definst.CommitTrans(0)
		End If
		load_antecedent()
	End Sub
	Private Function nbre_nodes_visible(ByRef l_index As Integer) As Integer
	End Function
	''' <summary>
	''' Opens the category editor dialog with the database, INI path, colours and the category id
	''' found at index l_id, and reloads only when the dialog reports a change.
	''' </summary>
	Private Sub Ouvrir_AS_AnStrucCategorie(ByRef l_id As Integer, ByRef l_mode As Boolean)
		If m_Base Is Nothing Then Exit Sub
		'l_index: si 0 de modif visibilité seulement, si 1 de modif édition
		Dim l As S_AnStrucCategorie = New S_AnStrucCategorie
		l.db = m_Base
		l.Ini = m_FileNameIni
		l.S_backcolor = m_backcolor
		l.S_forecolor = m_forecolor
		l.S_backcolorZS = m_backcolorZS
		l.S_forecolorZS = m_forecolorZS
		l.IdCategorie = m_CategoStruct(l_id).id
		l.Mode = l_mode
		l.ShowDialog()
		If l.EstModifie Then load_antecedent()
	End Sub
	''' <summary>
	''' Deletes a category in one of three ways. With no patient data at all, its row is physically
	''' deleted. With data that is all flagged deleted, its Supprime flag is toggled and the
	''' consultant name from [licence] consultant plus the current time are stored. With any live
	''' data, a message is shown and nothing changes. Because the flag is toggled, calling it on an
	''' already flagged category clears the flag.
	''' </summary>
	Private Sub Supprimer_AS_categorie(ByRef id_categStuct As Integer)

		If m_Base Is Nothing Then Exit Sub
		Dim l_str_compare As String
		Dim l_rs As DAO.Recordset
		Dim l_id_compare, l_len As Integer
		l_id_compare = m_CategoStruct(id_categStuct).id

		l_str_compare = "select * from s_DonneePatient where idcategorie= " & l_id_compare
		l_rs = m_Base.OpenRecordset(l_str_compare, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		If l_rs.EOF = False Then
			l_str_compare = "select * from s_DonneePatient where idcategorie= " & l_id_compare & " and s_DonneePatient.Supprime = false"
			l_rs = m_Base.OpenRecordset(l_str_compare, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
			If l_rs.EOF = False Then
				MsgBox("Impossible de supprimer une catégorie contenant des données de patients", MsgBoxStyle.Information, "Attention")
				Exit Sub
			End If
			l_str_compare = "select * from s_Categorie where id= " & l_id_compare
			l_rs = m_Base.OpenRecordset(l_str_compare, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			If l_rs.EOF = False Then
				DAODBEngine_definst.BeginTrans()
				l_rs.Edit()
				l_rs.Fields("Supprime").Value = Not l_rs.Fields("Supprime").Value
				' GetPrivateProfileString fills the 255-space buffer and returns how many
				' characters it copied, so Left keeps just the value without padding.
				l_str_compare = Space(255)
				l_len = GetPrivateProfileString("licence", "consultant", "", l_str_compare, 255, m_FileNameIni)
				l_rs.Fields("SupprimePar").Value = Strings.Left(l_str_compare, l_len)
				l_rs.Fields("DateSuppression").Value = Now
				l_rs.Update()
				DAODBEngine_definst.CommitTrans(0)
			End If
		Else
			l_str_compare = "select * from s_Categorie where id= " & l_id_compare
			l_rs = m_Base.OpenRecordset(l_str_compare, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			If l_rs.EOF = False Then
				DAODBEngine_definst.BeginTrans()
				l_rs.Delete()
				DAODBEngine_definst.CommitTrans(0)
			End If
		End If
		load_antecedent()
	End Sub

	''' <summary>
	''' Colour properties only store the value; nodes pick it up when the tree is next built.
	''' </summary>
	Public Property FMbackcolor() As Color
		Get
			Return m_backcolor
		End Get
		Set(ByVal Value As Color)
			m_backcolor = Value
		End Set
	End Property
	''' <summary>
	''' True writes the free-text sections to the patient row; False drops unsaved edits by
	''' rebuilding the tree from the database.
	''' </summary>
	Public WriteOnly Property FMSaveAnteNS() As Boolean
		Set(ByVal Value As Boolean)
			If Value = True Then
				save_ante_NStruct()
			Else
				load_antecedent()
			End If
		End Set
	End Property
	Public WriteOnly Property FMAddIdxItemNS() As String
		Set(ByVal Value As String) ' s0 retour à la ligne s\r\n
			' Value format: the first character is a section digit and the rest is the text, with
			' one item per CRLF. A value "2..." looks for a node whose name starts with "A2".
			If Value <> "" Then
				Dim i, j As Integer
				Dim s_add As String
				Dim s_split As String()
				Dim s_rajoute As Object

				' Val of the first character only; a non-digit gives 0, so the text goes to the
				' first section whose name starts with "A0".
				i = Val(Strings.Left(Value, 1))
				s_add = Strings.Right(Value, Len(Value) - 1)
				If s_add <> "" And TreeView1.Nodes.ContainsKey("R2") Then
					Dim s_sections As TreeNodeCollection = TreeView1.Nodes("R2").Nodes
					For j = 0 To s_sections.Count - 1
						If Strings.Left(s_sections(j).Name, 2) = "A" & i Then
							' A section holding only the 50-space placeholder loses it before real
							' lines are added, so the saved text does not start with blanks.
							If s_sections(j).GetNodeCount(False) = 1 Then
								If s_sections(j).FirstNode.Text = Space(50) Then
									s_sections(j).FirstNode.Remove()
								End If
							End If

							s_split = Split(s_add, vbCrLf)
							Dim nodeiitemR2_child As Integer
							nodeiitemR2_child = s_sections(j).GetNodeCount(False)
							' Example: "3Toux" & vbCrLf & "Fièvre" adds two unnamed children to
							' the first section whose name starts with "A3", then raises the save
							' event.
							s_sections(j).Checked = True
							For Each s_rajoute In s_split
								nodeiitemR2_child = nodeiitemR2_child + 1
								Dim s_item As TreeNode = s_sections(j).Nodes.Add(CStr(s_rajoute))
								s_item.BackColor = m_backcolorZS
								s_item.ForeColor = m_forecolorZS
								s_sections(j).Expand()
							Next
							RaiseEvent SauvegarderAntecedentNS(Me, Nothing)
							SSCheck_Supp.Enabled = False
							' Setting j to Count ends the For loop after the first matching
							' section.
							j = s_sections.Count
						End If
					Next
				End If
			End If
		End Set
	End Property

	''' <summary>
	''' Builds each font from the existing one, so family and size are kept and the whole style
	''' becomes either Bold or Regular.
	''' </summary>
	Public WriteOnly Property FMFontBold() As Boolean
		Set(ByVal Value As Boolean)
			If Value Then
				TreeView1.Font = New Font(TreeView1.Font, FontStyle.Bold)
				Combo1.Font = New Font(Combo1.Font, FontStyle.Bold)
				Text1.Font = New Font(Text1.Font, FontStyle.Bold)
			Else
				TreeView1.Font = New Font(TreeView1.Font, FontStyle.Regular)
				Combo1.Font = New Font(Combo1.Font, FontStyle.Regular)
				Text1.Font = New Font(Text1.Font, FontStyle.Regular)
			End If
		End Set
	End Property
	''' <summary>
	''' Builds fonts from the family name and size only, so any bold style set earlier is replaced
	''' by Regular.
	''' </summary>
	Public WriteOnly Property FMFontsize() As Integer
		Set(ByVal Value As Integer)
			TreeView1.Font = New Font(TreeView1.Font.Name, Value)
			Combo1.Font = New Font(Combo1.Font.Name, Value)
			Text1.Font = New Font(Text1.Font.Name, Value)
		End Set
	End Property
	Public Property FMforecolor() As Color
		Get
			Return m_forecolor
		End Get
		Set(ByVal Value As Color)
			m_forecolor = Value
		End Set
	End Property

	Public Property FMbackcolorZS() As Color
		Get
			Return m_backcolorZS
		End Get
		Set(ByVal Value As Color)
			m_backcolorZS = Value
		End Set
	End Property
	Public Property FMforecolorZS() As Color
		Get
			Return m_forecolorZS
		End Get
		Set(ByVal Value As Color)
			m_forecolorZS = Value
		End Set
	End Property
	Public Property FMecran() As String
		Get
			Return m_ecran
		End Get
		Set(ByVal Value As String)
			m_ecran = Value
		End Set
	End Property
	Public Property FMBase() As DAO.Database
		Get
			Return m_Base
		End Get
		Set(ByVal Value As DAO.Database)
			m_Base = Value
		End Set
	End Property

	''' <summary>
	''' The setter saves the free text before adopting the new id: while m_IdPatient is still 0,
	''' save_ante_NStruct targets m_IdNewPatient, and only afterwards does that id become current.
	''' </summary>
	Public Property FMIdNewPatient() As Integer
		Get
			FMIdPatient = m_IdPatient
			Return Nothing
		End Get
		Set(ByVal Value As Integer)
			m_IdNewPatient = Value
			save_ante_NStruct()
			m_IdPatient = m_IdNewPatient
		End Set
	End Property
	Public Property FMIdPatient() As Integer
		Get
			FMIdNewPatient = m_IdNewPatient
			Return Nothing
		End Get
		Set(ByVal Value As Integer)
			m_IdPatient = Value
			Afficher()
		End Set
	End Property

	Public Property FMFileNameIni() As String
		Get
			Return m_FileNameIni
		End Get
		Set(ByVal Value As String)
			m_FileNameIni = Value
		End Set
	End Property

	''' <summary>
	''' Raises RevenirEnModeNormal for the host.
	''' </summary>
	Private Sub Imagetab_Click(ByRef Index As Short)
        RaiseEvent RevenirEnModeNormal(Me, Nothing)
    End Sub
	Public Sub Afficher()
		load_antecedent()
    End Sub
    ''' <summary>
    ''' Applies the stored colours to the control. If the tree rejects the ZS background the
    ''' exception is swallowed and the combo copies whatever colour the tree kept.
    ''' </summary>
    Private Sub load_color()
        BackColor = m_backcolor
        Text1.BackColor = ColorTranslator.FromOle(14745599)
        infos.ForeColor = m_forecolor
        If m_backcolorZS <> TreeView1.BackColor Then
            Try
                TreeView1.BackColor = m_backcolorZS
            Catch ex As Exception
            End Try
            Combo1.BackColor = TreeView1.BackColor
        End If
    End Sub

	''' <summary>
	''' Fills Combo1 with the phrases of the free section named by lkey. Its last character picks
	''' key Tb0..Tb6 in [Tables], whose value, or the built-in default name, is passed straight to
	''' OpenRecordset as the source. Rows with a null Texte are skipped. A key ending outside 0–6
	''' leaves lpos at 0 and an empty source string.
	''' </summary>
	Private Sub Combo_load(ByRef lkey As String)
		If m_Base Is Nothing Then Exit Sub
		Dim lstr As String
		Dim lpos As Integer

		Combo1.Items.Clear()
		Cursor.Current = Cursors.WaitCursor
		lstr = Space(255)
		Select Case Strings.Right(lkey, 1)
			Case 0
				lpos = GetPrivateProfileString("Tables", "Tb0", "comboante", lstr, 255, m_FileNameIni)
			Case 1
				lpos = GetPrivateProfileString("Tables", "Tb1", "comboantechi", lstr, 255, m_FileNameIni)
			Case 2
				lpos = GetPrivateProfileString("Tables", "Tb2", "comboanteob", lstr, 255, m_FileNameIni)
			Case 3
				lpos = GetPrivateProfileString("Tables", "Tb3", "comboantefa", lstr, 255, m_FileNameIni)
			Case 4
				lpos = GetPrivateProfileString("Tables", "Tb4", "comboantetrans", lstr, 255, m_FileNameIni)
			Case 5
				lpos = GetPrivateProfileString("Tables", "Tb5", "comboallerg", lstr, 255, m_FileNameIni)
			Case 6
				lpos = GetPrivateProfileString("Tables", "Tb6", "comboante5", lstr, 255, m_FileNameIni)
		End Select
		lstr = Strings.Left(lstr, lpos)

		m_recordset = m_Base.OpenRecordset(lstr, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		' BeginUpdate/EndUpdate stop the combo repainting once per added phrase.
		Combo1.BeginUpdate()

		Do While m_recordset.EOF = False
			If Not IsDBNull(m_recordset.Fields("Texte").Value) Then
				Combo1.Items.Add(m_recordset.Fields("Texte").Value)
			End If
			m_recordset.MoveNext()
		Loop
        Combo1.EndUpdate()

		m_recordset.Close()
		Cursor.Current = Cursors.Default
	End Sub
	''' <summary>
	''' Makes sure litem exists in the phrase table of the section named by lkey. It first looks for
	''' an exact texte match, with double quotes doubled inside the SQL literal. If the text is
	''' absent it reopens the whole table, takes the identcomboante of the record MoveLast reaches
	''' plus one (1 for an empty table) and appends a row. Example: last id 41 gives 42. The combo
	''' list is emptied, and the caller refills it.
	''' </summary>
	Private Sub Combo_Add_item(ByRef lkey As String, ByRef litem As String)
		If m_Base Is Nothing Then Exit Sub
        Dim lstr As String
        Dim lpos, id As Integer

        Combo1.Items.Clear()
		Cursor.Current = Cursors.WaitCursor
		lstr = Space(255)
		Select Case Strings.Right(lkey, 1)
			Case 0
				lpos = GetPrivateProfileString("Tables", "Tb0", "comboante", lstr, 255, m_FileNameIni)
			Case 1
				lpos = GetPrivateProfileString("Tables", "Tb1", "comboantechi", lstr, 255, m_FileNameIni)
			Case 2
				lpos = GetPrivateProfileString("Tables", "Tb2", "comboanteob", lstr, 255, m_FileNameIni)
			Case 3
				lpos = GetPrivateProfileString("Tables", "Tb3", "comboantefa", lstr, 255, m_FileNameIni)
			Case 4
				lpos = GetPrivateProfileString("Tables", "Tb4", "comboantetrans", lstr, 255, m_FileNameIni)
			Case 5
				lpos = GetPrivateProfileString("Tables", "Tb5", "comboallerg", lstr, 255, m_FileNameIni)
			Case 6
				lpos = GetPrivateProfileString("Tables", "Tb6", "comboante5", lstr, 255, m_FileNameIni)
		End Select
		lstr = Strings.Left(lstr, lpos)
		Dim lsql As String = "SELECT  DISTINCTROW * from " & lstr & " where texte = """ & Replace(litem, """", """""") & """"
		m_recordset = m_Base.OpenRecordset(lsql, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		If m_recordset.EOF = True Then
			m_recordset = m_Base.OpenRecordset(lstr, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			If m_recordset.EOF = False Then
				m_recordset.MoveLast()
				' Str returns the number with a leading space, and assigning it to the Integer id
				' converts it back.
				id = Str(m_recordset.Fields("identcomboante").Value + 1)
			Else
				id = 1
			End If
			DAODBEngine_definst.BeginTrans()
			m_recordset.AddNew()
			m_recordset.Fields("identcomboante").Value = id
			m_recordset.Fields("Texte").Value = litem
			m_recordset.Update()
			DAODBEngine_definst.CommitTrans(0)
		End If
		m_recordset.Close()
		Cursor.Current = Cursors.Default
	End Sub
	''' <summary>
	''' Deletes from the section's phrase table the row whose texte equals the trimmed item; only
	''' the record the dynaset is positioned on, the first match, is removed per call.
	''' </summary>
	Private Sub Combo_Supp_Item(ByRef lkey As String, ByRef litem As String)
		If m_Base Is Nothing Then Exit Sub
		Dim lstr As String
		Dim lpos As Integer
		Cursor.Current = Cursors.WaitCursor
		lstr = Space(255)
		Select Case Strings.Right(lkey, 1)
			Case 0
				lpos = GetPrivateProfileString("Tables", "Tb0", "comboante", lstr, 255, m_FileNameIni)
			Case 1
				lpos = GetPrivateProfileString("Tables", "Tb1", "comboantechi", lstr, 255, m_FileNameIni)
			Case 2
				lpos = GetPrivateProfileString("Tables", "Tb2", "comboanteob", lstr, 255, m_FileNameIni)
			Case 3
				lpos = GetPrivateProfileString("Tables", "Tb3", "comboantefa", lstr, 255, m_FileNameIni)
			Case 4
				lpos = GetPrivateProfileString("Tables", "Tb4", "comboantetrans", lstr, 255, m_FileNameIni)
			Case 5
				lpos = GetPrivateProfileString("Tables", "Tb5", "comboallerg", lstr, 255, m_FileNameIni)
			Case 6
				lpos = GetPrivateProfileString("Tables", "Tb6", "comboante5", lstr, 255, m_FileNameIni)
		End Select
		lstr = Strings.Left(lstr, lpos)
		lstr = "SELECT  DISTINCTROW * from " & lstr & " where texte = """ & Replace(Trim(litem), """", """""") & """"
		m_recordset = m_Base.OpenRecordset(lstr, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		If m_recordset.EOF = False Then
			DAODBEngine_definst.BeginTrans()
			m_recordset.Delete()
			DAODBEngine_definst.CommitTrans(0)
		End If
		m_recordset.Close()
		Cursor.Current = Cursors.Default
	End Sub

    ''' <summary>
    ''' Configures the shared search panel f and shows it. It passes the database, INI path,
    ''' consultant name, category, patient, starting tab and colours. The two link flags come from
    ''' the file named by Filenameini, not m_FileNameIni: the first is on only when its value is
    ''' exactly "yes", the second when its integer is non-zero.
    ''' </summary>
    Public Sub ouvrir_RechercheDictionnaireCommun(IdCategorie As Integer, DefautOnglet As Integer, enregistre As Boolean)
		f.enregistre = enregistre
		f.db = m_Base
		f.Ini = m_FileNameIni
		Dim S = Space(255)
		Dim lpos = GetPrivateProfileString("licence", "consultant", "", S, 255, m_FileNameIni)
		f.consultant = Strings.Left(S, lpos)
		f.IdCategorie = IdCategorie
		f.IdPatient = m_IdPatient
		f.DefautOnglet = DefautOnglet
		f.Mode = 1
		f.S_backcolor = m_backcolor
		f.S_forecolor = m_forecolor
		f.S_backcolorZS = m_backcolorZS
		f.S_forecolorZS = m_forecolorZS
		S = Space(255)
		Dim l = GetPrivateProfileString("vidal", "lien", "no ", S, 250, Filenameini)
		S = Strings.Left(S, l)
		f.AvecVidal = S = "yes"
		f.AvecBCB = GetPrivateProfileInt("BCBsession", "Lien", 0, Filenameini) <> 0
		f.showOverlay()
	End Sub

	''' <summary>
	''' A pick from the open list is appended to the free section whose digit ends the selected
	''' node's name, but only when the list was dropped down and no key was pressed since (KeyDown
	''' clears vkeycombo), so arrowing through items adds nothing. vkeycombo is then re-armed.
	''' </summary>
	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		If Combo1.SelectedItem Is Nothing = False Then
			vdowncombo = vdowncombo
		End If
		If vdowncombo And vkeycombo Then
			vdowncombo = False
            Dim id As Integer = Val(Strings.Right(TreeView1.SelectedNode.Name, 1))
			Dim ss = Trim(Combo1.Text)
			Combo_Add_Ante(id, ss)
		End If
		vkeycombo = True
		' The tooltip repeats the full text, which may be wider than the combo.
		ToolTip1.SetToolTip(Combo1, Combo1.Text)
	End Sub

	''' <summary>
	''' Opening the list arms both flags checked in SelectedIndexChanged.
	''' </summary>
	Private Sub Combo1_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.DropDown
		vdowncombo = True
		vkeycombo = True
	End Sub
	''' <summary>
	''' Escape hides the combo. Delete removes the typed phrase from the section's phrase table and
	''' reloads the list. Return stores the phrase if new, reloads the list, appends it to the
	''' section and hides the combo. Both Delete and Return take the section from the tree's
	''' selected node, which is the "A" node clicked to open the combo.
	''' </summary>
	Private Sub Combo1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Any key disarms the next SelectedIndexChanged so that keyboard browsing does not append
		' lines.
		vkeycombo = False
        Select Case KeyCode
			Case System.Windows.Forms.Keys.Escape 'echape
				Combo1.Visible = False
			Case System.Windows.Forms.Keys.Delete 'suppr
                Dim cleSection, texte As String
				cleSection = TreeView1.SelectedNode.Name
				texte = Trim(Combo1.Text)
				Combo_Supp_Item(Trim(cleSection), texte)
				Combo_load(Trim(cleSection))
                Combo1.Text = ""
			Case System.Windows.Forms.Keys.Return 'entrer
				Dim cleSection, texte As String
				Dim numSection As Integer
				cleSection = TreeView1.SelectedNode.Name
				texte = Trim(Combo1.Text)
                Combo_Add_item(Trim(cleSection), texte)
                Combo_load(Trim(cleSection))
                numSection = Val(Strings.Right(cleSection, 1))
				Combo_Add_Ante(numSection, texte)
				Combo1.Text = texte
				Combo1.Visible = False
		End Select
	End Sub
	''' <summary>
	''' Leaving the combo hides it without adding anything.
	''' </summary>
	Private Sub Combo1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Leave
		TreeView1.Scrollable = True
		Combo1.Visible = False
	End Sub
	''' <summary>
	''' Marks the edit as a change (LostFocus rebuilds the section only when Tag is non-empty) and
	''' sizes the box to one tree row per line while that fits below its top. Example: ItemHeight 16
	''' and three lines give 48.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		If Text1.Visible Then
			Text1.Tag = "change"
			If Text1.Height < (TreeView1.Height - Text1.Top) Then
				Dim s_split() As String
				s_split = Split(Text1.Text, vbCrLf)
				If (UBound(s_split) + 1) * TreeView1.ItemHeight < TreeView1.Height - Text1.Top Then
					Text1.Height = (UBound(s_split) + 1) * TreeView1.ItemHeight
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Toggles between filling all the space below its top and fitting its line count, capped to
	''' that space. Example: ItemHeight 16 and 4 lines give 64 unless less room remains.
	''' </summary>
	Private Sub Text1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.DoubleClick
		Dim ligne, hauteurLigne As Object
		Dim i As Integer
		If Text1.Height = (TreeView1.Height - Text1.Top) Then
			hauteurLigne = TreeView1.ItemHeight
            For Each ligne In Split(Text1.Text, vbCrLf)
                i = i + 1
            Next
			Text1.Height = hauteurLigne * i
			If Text1.Height > (TreeView1.Height - Text1.Top) Then
				Text1.Height = TreeView1.Height - Text1.Top
			End If
		Else
			Text1.Height = (TreeView1.Height - Text1.Top)
		End If
	End Sub
	''' <summary>
	''' Escape clears Tag before hiding, so the LostFocus that follows keeps the section unchanged.
	''' </summary>
	Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		Dim KeyCode As System.Windows.Forms.Keys = eventArgs.KeyCode
		Select Case KeyCode
			Case System.Windows.Forms.Keys.Escape 'echape
				Text1.Tag = "" ' controle de la modif !
				Text1.Visible = False
			Case Else
		End Select
	End Sub
	''' <summary>
	''' One-shot timer: the click handlers enable it after showing an editor, and focus,
	''' bring-to-front and the combo drop-down are applied here on a later tick instead of inside
	''' the tree's click event.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Timer1.Enabled = False
		If Combo1.Visible Then
			Combo1.BringToFront()
			Combo1.Focus()
			Combo1.DroppedDown = True
		End If
		If Text1.Visible Then
			Text1.BringToFront()
			Text1.Focus()
		End If
    End Sub
	''' <summary>
	''' A click that was not on a node closes both floating editors.
	''' </summary>
	Private Sub TreeView1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.Click
		If vm_nodeclick = False Then
			Combo1.Visible = False
			Text1.Visible = False
		End If
		vm_nodeclick = False
	End Sub
    ''' <summary>
    ''' Records the Y position and button, then checks whether the press hit a cached icon of the
    ''' node under the cursor. The plus opens the search, the bin flags the data row deleted and
    ''' removes the node, and the comment icon opens the comment box. Matching is by node Name and
    ''' then by rectangle, since all items of a category share one Name.
    ''' </summary>
    Private Sub TreeView1_MouseDown(ByVal eventSender As Object, ByVal EventArgs As MouseEventArgs) Handles TreeView1.MouseDown
        vm_y = EventArgs.Y
        ' Example: a right button gives MouseButtons.Right \ MouseButtons.Left = 2, a left button
        ' gives 1, no button gives 0.
        vm_b = CInt(EventArgs.Button) \ CInt(MouseButtons.Left)
        vm_click = True
        Dim noeudClique As TreeNode = TreeView1.GetNodeAt(EventArgs.Location)
        If noeudClique IsNot Nothing Then
            For Each dt In imageBoundsDict
                If dt.Value.node.Name = noeudClique.Name Then
                    If dt.Value.imgRect.Contains(EventArgs.Location) Then
                        If dt.Value.typeImg = typeImage.Plus Then
                            ouvrirRecherchePourNode(noeudClique)
                        ElseIf dt.Value.typeImg = typeImage.Poubelle Then
                            supprimerItem(noeudClique)
                            noeudClique.Remove()
                        ElseIf dt.Value.typeImg = typeImage.Commentaire Then
                            ajoutEditCommentForNode(noeudClique, TreeView1.PointToScreen(EventArgs.Location))
                        End If
                        ' Only the first rectangle containing the point acts, so one click never
                        ' triggers two icons.
                        Exit For
                    End If

                End If
            Next
        End If
    End Sub
    Public Sub addPathologie()
        ' Takes the last entry the search added, and adds it under the category the search was
        ' opened from (nodeEnCours).
        Dim sql = "SELECT DISTINCTROW S_DonneePatient.IdCategorie, S_DonneePatient.id AS idDonnee, S_DonneePatient.iddictionnaire AS idDico, S_DonneePatient.couleur as backcolor, S_Dictionnaire.type, S_DonneePatient.numero, S_Dictionnaire.BdM, S_Dictionnaire.classification,S_DonneePatient.Supprime, S_Dictionnaire.code, S_Dictionnaire.libelle, S_DonneePatient.commentaire FROM S_DonneePatient LEFT JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id Where S_DonneePatient.Id = " & f.m_Donnees(f.m_Donnees.Count - 1).IdDonnee
        ' The query returns the same column aliases addNode reads, so search results and loaded
        ' rows build identical nodes.
        Dim rs = m_Base.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If rs.EOF Then
            structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Erreur id non trouve dans s_donneespatient" & f.m_Donnees(f.m_Donnees.Count - 1).IdDonnee, PopupErreurType.Erreur, "")
        Else
            addNode(nodeEnCours, rs)
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' Soft-deletes the patient-data row whose id is stored in the node's Tag by setting supprime
    ''' and datesuppression; the row stays in the table and shows again when SSCheck_Supp is
    ''' checked.
    ''' </summary>
    Public Sub supprimerItem(node As TreeNode)
        Dim rs = m_Base.OpenRecordset("SELECT * FROM S_DonneePatient Where id = " & node.Tag)
        If rs.EOF = False Then
            rs.Edit()
            rs.Fields("supprime").Value = True
            rs.Fields("datesuppression").Value = Date.Now
            rs.Update()
        End If
        rs.Close()
    End Sub
    ''' <summary>
    ''' Moving over the tree keeps vm_y and vm_b current and sets vm_click, which MouseUp clears.
    ''' </summary>
    Private Sub TreeView1_MouseMove(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseMove
        vm_y = e.Y
        vm_b = CInt(e.Button) \ CInt(MouseButtons.Left)
        vm_click = True
    End Sub
    Private Sub TreeView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp
        vm_click = False
    End Sub
    ''' <summary>
    ''' Opens the search for a structured node; root nodes are ignored. A category, which has no
    ''' Tag, becomes nodeEnCours itself; a data item hands over its parent category. The category id
    ''' is parsed from the Name after its first letter and mapped to an array index. The
    ''' peutcontenir value picks the starting tab, with 3 as the fallback.
    ''' </summary>
    Public Sub ouvrirRecherchePourNode(node As TreeNode)
        If node.Parent Is Nothing Then Return
        nodeEnCours = If(node.Tag Is Nothing, node, node.Parent)
        Dim p = TreeView1.PointToScreen(node.Bounds.Location)
        Dim p2 = PointToClient(p)
        ' The panel's vertical position comes from the last mouse Y, not from the node's own
        ' bounds.
        p2.Y = Val(vm_y / TreeView1.ItemHeight) * TreeView1.ItemHeight
        ' For a category the search starts blank and the panel is moved one row lower; for an item
        ' the item text is passed as the starting text.
        If node.Parent.Text = "ANTÉCÉDENT STRUCTURÉS" Then
            f.textOrigine = ""
            p2.Y = p2.Y + TreeView1.ItemHeight
        Else
            f.textOrigine = node.Text
        End If
        f.Location = p2
        ' The next time the tree gets focus it passes focus to the search box, see
        ' TreeView1_GotFocus.
        disablenextnodeSelect = True
        ' Example: Name "C12" gives id 12, which indexCategorie turns into the position of that
        ' category in m_CategoStruct.
        Dim idcategorie As Integer = Val(Strings.Right(node.Name, Len(node.Name) - 1))
        idcategorie = indexCategorie(idcategorie)
        Dim onglet As Integer = 3
        Select Case m_CategoStruct(idcategorie).peutcontenir
            Case "PATHOLOGIE"
                onglet = 1
            Case "PATHOLOGIE,SUBSTANCE"
                onglet = 1
            Case "SUBSTANCE"
                onglet = 2
        End Select
        ouvrir_RechercheDictionnaireCommun(m_CategoStruct(idcategorie).id, onglet, True)
    End Sub
    ''' <summary>
    ''' Linear search from index 1; returns 0 when the id is absent, which points at the empty first
    ''' element.
    ''' </summary>
    Private Function indexCategorie(ByVal l_id As Integer) As Integer
        For l_k As Integer = 1 To UBound(m_CategoStruct)
            If m_CategoStruct(l_k).id = l_id Then Return l_k
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Only nodes named with "C", meaning categories and structured items, react. A right
    ''' double-click calls the category menu routine. A left double-click on a childless node that
    ''' is not directly under the structured root, meaning a data item, opens the search prefilled
    ''' with its text.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal EventArgs As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        If Strings.Left(EventArgs.Node.Name, 1) <> "C" Then Return
        Dim l_NodeStruct As TreeNode = EventArgs.Node
        vm_nodeclick = True
        If vm_click = False Then Exit Sub
        vm_click = False
        Combo1.Visible = False
        disablenextnodeSelect = False
        Text1.Visible = False

        ' vm_b is 2 only for the right button, as computed in MouseDown.
        If vm_b = 2 Then ' vm_b contient le bouton clique (double) donc si c est le bouton droit c est plus punitif.
            Dim id_categstruc As Integer
            id_categstruc = Val(Strings.Right(EventArgs.Node.Name, Len(EventArgs.Node.Name) - 1))
            afficher_PopupMenuAS((id_categstruc))
        Else
            If l_NodeStruct.Nodes.Count = 0 Then
                If l_NodeStruct.Parent.Text <> "ANTÉCÉDENT STRUCTURÉS" Then
                    ouvrirRecherchePourNode(EventArgs.Node)
                    'affichage simple de la recherche commune
                End If
            End If
        End If
    End Sub
	Private Sub TreeView1_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim l_NodeStruct As TreeNode = eventArgs.Node
        vm_nodeclick = True
        Dim i As Integer
        Dim height_item = TreeView1.ItemHeight
        If vm_click = False Then Exit Sub
        vm_click = False
		Combo1.Visible = False
        If f.Visible = False Then
            disablenextnodeSelect = False
        End If
        Text1.Visible = False
		Select Case Strings.Left(eventArgs.Node.Name, 1)
			Case "R"
				If vm_b = 2 Then
					afficher_PopupMenuR()
				End If
			Case "C"
				If vm_b = 2 Then
					Dim id_categstruc As Integer
					id_categstruc = Val(Strings.Right(eventArgs.Node.Name, Len(eventArgs.Node.Name) - 1))
					afficher_PopupMenuAS(id_categstruc)
                Else
                    ' A structured entry needs a patient row to attach to, so unsaved patients are
                    ' stopped here.
                    If m_IdPatient = 0 Then
                        MsgBox("Vous devez enregistrer ce patient pour ajouter un antécédent structuré.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
			Case "S"
				If vm_b = 2 Then
					Dim id_categstruc As Integer
					id_categstruc = Val(Strings.Right(eventArgs.Node.Name, Len(eventArgs.Node.Name) - 1))
					afficher_PopupMenuSB_AS(id_categstruc)
				End If
			Case "A"
				If GetPrivateProfileInt("OptionBE", "BE", 0, m_FileNameIni) = 1 Then
					If Val(Strings.Right(eventArgs.Node.Name, Len(eventArgs.Node.Name) - 1)) <= 4 Then Exit Sub 'pas dans être
				End If
				' Both tags keep the section name; Combo_load then fills the list for it and
				' Timer1 gives it focus and drops it down.
				Combo1.Tag = eventArgs.Node.Name
				TreeView1.Tag = eventArgs.Node.Name
				Combo1.Top = Val(vm_y / height_item) * height_item
				Combo1.Left = 39
				Combo1.Width = TreeView1.Width - (Combo1.Left + 2)
				Combo_load(eventArgs.Node.Name)
				Combo1.Text = ""
				Combo1.Visible = True
                Timer1.Enabled = True
            Case "I"
                If GetPrivateProfileInt("OptionBE", "BE", 0, m_FileNameIni) = 1 Then
                    If Val(Strings.Right(eventArgs.Node.Parent.Name, Len(eventArgs.Node.Parent.Name) - 1)) <= 4 Then Exit Sub 'pas dans être
                End If

                ' Text1 receives every line of the section joined by CRLF and is moved up one row
                ' for each line shown before the clicked one. Example: clicking the third line
                ' with the mouse at Y 96 and row height 16 gives a top of 64. Lines are matched by
                ' text, so an earlier duplicate of the clicked text ends the climb there.
                If eventArgs.Node.Parent.GetNodeCount(False) > 0 Then ' les parents devraient toujours avoir un noeud.
                    Text1.Text = ""
                    Text1.Tag = eventArgs.Node.Name
                    TreeView1.Tag = eventArgs.Node.Parent.Name

                    Dim i1 As Integer
                    Dim i2 As Boolean
                    i1 = Val(vm_y / height_item) * height_item
                    i2 = True
                    For i = 0 To eventArgs.Node.Parent.GetNodeCount(False) - 1
                        If Text1.Text <> "" Then Text1.Text = Text1.Text & vbCrLf
                        Text1.Text = Text1.Text & eventArgs.Node.Parent.Nodes(i).Text
                        If eventArgs.Node.Parent.Nodes(i).Text = l_NodeStruct.Text Then
                            i2 = False
                        End If
                        If eventArgs.Node.Parent.Nodes(i).Text <> l_NodeStruct.Text And i2 = True Then
                            i1 = i1 - height_item ' positionner
                        End If
                    Next
                    Text1.Top = i1
                    Text1.Width = TreeView1.Width - Text1.Left

                    ' With antefocus = 1 in the screen's INI section the box fills all the space
                    ' below its top; otherwise it gets one row per line, capped to that space.
                    If GetPrivateProfileInt(m_ecran, "antefocus", 0, m_FileNameIni) = "1" Then
                        Text1.Height = TreeView1.Height - Text1.Top
                    Else
                        Text1.Height = TreeView1.ItemHeight * eventArgs.Node.Parent.GetNodeCount(False)
                        If Text1.Height > TreeView1.Height - Text1.Top Then
                            Text1.Height = TreeView1.Height - Text1.Top
                        End If
                    End If
                    ' The caret is placed after the last occurrence of the clicked text; a lone
                    ' placeholder is replaced by an empty box.
                    If Text1.Text <> Space(50) Then 'SelectionStart proprietet de textbox
                        Text1.SelectionStart = InStrRev(Text1.Text, l_NodeStruct.Text) + Len(l_NodeStruct.Text)
                    Else
                        Text1.Text = ""

                    End If
                    Text1.Left = 59
                    Text1.Width = TreeView1.Width - (Text1.Left + 2)
                    Text1.Visible = True
                    ' Text1 was hidden while it was filled, so TextChanged did not mark it; with
                    ' Tag reset, LostFocus rewrites the section only if the user types.
                    Text1.Tag = ""
                    Timer1.Enabled = True
                End If


        End Select
    End Sub
	''' <summary>
	''' Hosts the search panel and the comment box inside this control, builds the tree context
	''' menu, and connects the events through which those overlays report back.
	''' </summary>
	Private Sub AnteStruct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Controls.Add(f) ' Ajout 'RechercheBaseMed'
        Controls.Add(editMnu) ' Ajout 'SimpleInputBoxCl'
        AddHandler treeCtxMenu.Opening, AddressOf treeCtxMenu_Opening
        AddHandler item_ajout_comment.Click, AddressOf AjoutEditComment
        AddHandler item_supprime_comment.Click, AddressOf SupprimerComment
        treeCtxMenu.Items.Add(item_ajout_comment)
        treeCtxMenu.Items.Add(item_supprime_comment)
        TreeView1.ContextMenuStrip = treeCtxMenu
        AddHandler f.addPathologie, AddressOf addPathologie
        AddHandler editMnu.editComment, AddressOf editComment
    End Sub
	''' <summary>
	''' The search panel is kept at three quarters of the tree's size, and the checkbox stays
	''' anchored near the right edge.
	''' </summary>
	Private Sub AnteStruct_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		infos.Width = Me.Width
        f.Width = TreeView1.Width * 0.75
        f.Height = TreeView1.Height * 0.75
        SSCheck_Supp.Left = Me.Width - (SSCheck_Supp.Width + 20)
    End Sub
    ''' <summary>
    ''' Writes every free-text section under the R2 root to the patient row. Each "A" node's
    ''' children are joined with CRLF, a lone 50-space placeholder giving an empty string. The
    ''' result goes to the column chosen by the section's last digit, one transaction per section.
    ''' Example: section "A1" with lines "a" and "b" stores "a" &amp; vbCrLf &amp; "b" in antechi.
    ''' Any error rolls back the open transaction, reports the section digit and stops the remaining
    ''' sections.
    ''' </summary>
    Private Sub save_ante_NStruct()
        If m_Base Is Nothing Then Exit Sub
        On Error GoTo suite
        Dim i1 As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim numerope As Integer
        Dim valant As String
        Dim lpathrs As String
        Dim l_trans As Boolean
        For i1 = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(i1).Name = "R2" Then
                For i2 = 0 To TreeView1.Nodes(i1).Nodes.Count - 1
                    If Strings.Left(TreeView1.Nodes(i1).Nodes(i2).Name, 1) = "A" Then
                        ' Only the last character of the name is used, so sections are numbered 0
                        ' to 6.
                        numerope = Strings.Right(TreeView1.Nodes(i1).Nodes(i2).Name, 1)
                        valant = ""
                        ' Every section is built with at least one child, the placeholder when
                        ' empty, and FirstNode relies on that.
                        i3 = TreeView1.Nodes(i1).Nodes(i2).FirstNode.Index
                        If TreeView1.Nodes(i1).Nodes(i2).GetNodeCount(False) = 1 And TreeView1.Nodes(i1).Nodes(i2).FirstNode.Text = Space(50) Then

                        Else
                            valant = TreeView1.Nodes(i1).Nodes(i2).Nodes(i3).Text
                        End If
                        ' Walks the siblings through NextNode until the last child's index is
                        ' reached, appending each text after a CRLF.
                        While i3 <> TreeView1.Nodes(i1).Nodes(i2).LastNode.Index
                            If valant <> "" Then valant = valant & vbCrLf
                            valant = valant & TreeView1.Nodes(i1).Nodes(i2).Nodes(i3).NextNode.Text
                            i3 = TreeView1.Nodes(i1).Nodes(i2).Nodes(i3).NextNode.Index
                        End While
                        ' An unsaved patient (id 0) is written under m_IdNewPatient, the id the
                        ' host assigns through FMIdNewPatient.
                        If m_IdPatient = 0 Then 'Modif!!!!!!!!!!!!!!!!!!!!
                            lpathrs = "select * from patient where patient.identifiant = " & m_IdNewPatient
                        Else
                            lpathrs = "select * from patient where patient.identifiant = " & m_IdPatient
                        End If

                        m_recordset = m_Base.OpenRecordset(lpathrs, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                        If m_recordset.EOF = False Then
                            DAODBEngine_definst.BeginTrans()
                            l_trans = True
                            m_recordset.Edit()
                            Select Case numerope
                                Case 0
                                    m_recordset.Fields("antecedent").Value = valant
                                Case 1
                                    m_recordset.Fields("antechi").Value = valant
                                Case 2
                                    m_recordset.Fields("anteob").Value = valant
                                Case 3
                                    m_recordset.Fields("antefa").Value = valant
                                Case 4
                                    m_recordset.Fields("antetrans").Value = valant
                                Case 5
                                    m_recordset.Fields("allergie").Value = valant
                                Case 6
                                    m_recordset.Fields("ante5").Value = valant
                            End Select
                            m_recordset.Update()
                            DAODBEngine_definst.CommitTrans(0)
                            l_trans = False
                        End If
                    End If
                Next i2
            End If
        Next i1
        SSCheck_Supp.Enabled = True
        Exit Sub
suite:
        ' l_trans is True only between BeginTrans and CommitTrans, so only a transaction still
        ' open is rolled back.
        If l_trans Then DAODBEngine_definst.Rollback()
        g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source
        g_MSG1 = numerope & ": " & Err.Description & vbLf & vbCr & " Tous les antécédents n'ont pas été enregistrés."
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        ' Resume fin leaves error mode and re-enables the checkbox, as the normal exit does.
        Resume fin
fin:
        SSCheck_Supp.Enabled = True
    End Sub

	''' <summary>
	''' Rebuilds the whole tree for m_IdPatient. For an unsaved patient it stops with the tree
	''' empty. Unless m_ecran is "dossier", it also stops when the patient row is missing. It adds
	''' the structured root R1 and fills it through load_ante_Struct. It adds the free-text root R2,
	''' reopens the patient row into m_recordset and fills it through load_ante_NStruct while that
	''' recordset is open.
	''' </summary>
	Sub load_antecedent()
		If TreeView1 Is Nothing Then Exit Sub
		If TreeView1.Nodes Is Nothing Then Exit Sub
		If m_Base Is Nothing Then Exit Sub
        SSCheck_Supp.Visible = False
        TreeView1.Nodes.Clear()
		SSCheck_Supp.Enabled = True
		If m_IdPatient = 0 Then Exit Sub 'Modif!!!!!!!!!!!!!!!!!!!!!
		Dim lpathrs As String
        lpathrs = "select * from patient where patient.identifiant = " & m_IdPatient
        m_recordset = m_Base.OpenRecordset(lpathrs, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If m_recordset.EOF = True And m_ecran <> "dossier" Then
            m_recordset.Close()
            Exit Sub
        End If
        m_recordset.Close()
        Dim node As TreeNode
        ' The structured root's text is compared literally elsewhere (DrawNode, the click
        ' handlers, ouvrirRecherchePourNode), so renaming it changes how those treat its children.
        node = TreeView1.Nodes.Add("ANTÉCÉDENT STRUCTURÉS")
        node.BackColor = m_forecolorZS
        node.ForeColor = m_backcolorZS
		SSCheck_Supp.ForeColor = m_backcolorZS
		SSCheck_Supp.BackColor = m_forecolorZS
		node.Name = "R1"
        node.StateImageKey = 10
        node.ImageIndex = 10
        node.SelectedImageIndex = 10
        load_ante_Struct()
		' The free-text root's text is also compared literally in DrawNode to skip icons under it.
		node = TreeView1.Nodes.Add("ANTÉCÉDENT LIBRES")
        node.BackColor = m_forecolorZS
        node.ForeColor = m_backcolorZS
        node.Name = "R2"
		node.StateImageKey = 1
		node.ImageIndex = 1
		node.SelectedImageIndex = 1

        lpathrs = "select * from patient where patient.identifiant = " & m_IdPatient
        m_recordset = m_Base.OpenRecordset(lpathrs, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If m_recordset.EOF = True And m_ecran <> "dossier" Then
            m_recordset.Close()
            Exit Sub
        End If

        ' MoveLast then MoveFirst fully populates the dynaset and leaves it on the first patient
        ' row, which load_ante_NStruct reads.
        m_recordset.MoveLast()
        m_recordset.MoveFirst()
        load_ante_NStruct()
        m_recordset.Close()
        TreeView1.ExpandAll()
        SSCheck_Supp.Visible = True
		TreeView1.Visible = True
		TreeView1.Scrollable = True
	End Sub
	''' <summary>
	''' Fills the structured root in two passes. The first collects category ids in numero order,
	''' including flagged ones only when SSCheck_Supp is checked. The second reads each category
	''' row, skips those whose peutcontenir is DM, SF or DA, adds a "C" &amp; id node and loads that
	''' patient's data rows for it through addNode.
	''' </summary>
	Private Sub load_ante_Struct()
        comments.Clear()
        Dim l_im1, l_im2 As Integer
		' Resets the array to its single unused element 0, so loaded categories start at index 1.
		ReDim m_CategoStruct(0)
		Dim l_SQL As String
        Dim l_rs_categ_struct, l_rs_donne_struct As DAO.Recordset
		Dim k As Integer
		Dim l_i As Integer = 0
        Dim l_idcateg As String
		If m_Base Is Nothing Then Exit Sub
        For Each node As TreeNode In TreeView1.Nodes
            node.EnsureVisible()
            If node.Name = "R1" Then
                If SSCheck_Supp.Checked Then
                    SSCheck_Supp.ForeColor = ColorTranslator.FromOle(&HFF)
                    l_SQL = "select s_Categorie.id from s_Categorie order by numero"
                Else
                    l_SQL = "select s_Categorie.id from s_Categorie where s_Categorie.Supprime = FALSE order by numero"
                End If
                l_rs_categ_struct = m_Base.OpenRecordset(l_SQL, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                If l_rs_categ_struct.EOF = False Then
                    ' DAO reports a reliable RecordCount only after the recordset has been moved
                    ' to its last record.
                    l_rs_categ_struct.MoveLast()
                    l_rs_categ_struct.MoveFirst()
                    Erase me_Ante_ident
                    For k = 0 To l_rs_categ_struct.RecordCount - 1
                        ReDim Preserve me_Ante_ident(k)
                        me_Ante_ident(k).id = l_rs_categ_struct.Fields("id").Value


                        l_rs_categ_struct.MoveNext()
                    Next k
                    ' After the For loop k equals the record count, so 5 categories give l_i = 5;
                    ' with none, l_i stays 0 and the second pass does nothing.
                    l_i = k
                End If
                l_rs_categ_struct.Close()
                For k = 0 To l_i - 1


                    l_SQL = "select * from s_Categorie where s_Categorie.id = " & me_Ante_ident(k).id
                    l_rs_categ_struct = m_Base.OpenRecordset(l_SQL, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                    If l_rs_categ_struct.EOF = False Then
                        l_rs_categ_struct.MoveNext()
                        l_rs_categ_struct.MoveFirst()
                        ' The array grows before the peutcontenir test, so skipped categories
                        ' leave an element with default values and indexes stay aligned with rows
                        ' read.
                        ReDim Preserve m_CategoStruct(UBound(m_CategoStruct) + 1)


                        If l_rs_categ_struct.Fields("peutcontenir").Value = "DM" Or l_rs_categ_struct.Fields("peutcontenir").Value = "SF" Or l_rs_categ_struct.Fields("peutcontenir").Value = "DA" Then
                            l_rs_categ_struct.Close()
                            GoTo suivant_baba
                        End If


                        With m_CategoStruct(UBound(m_CategoStruct))
                            .id = l_rs_categ_struct.Fields("id").Value
                            .Libelle = l_rs_categ_struct.Fields("Libelle").Value
                            .modifiable = l_rs_categ_struct.Fields("modifiable").Value
                            .Numero = l_rs_categ_struct.Fields("Numero").Value
                            .peutcontenir = l_rs_categ_struct.Fields("peutcontenir").Value
                            .Supprime = l_rs_categ_struct.Fields("Supprime").Value
                            .SupprimePar = Not IsDBNull(l_rs_categ_struct.Fields("SupprimePar").Value)
                            .DateSuppression = Not IsDBNull(l_rs_categ_struct.Fields("DateSuppression").Value)
                            ' Editable and fixed categories get different image index pairs.
                            If l_rs_categ_struct.Fields("modifiable").Value = True Then
                                l_im1 = 14
                                l_im2 = 5
                            Else
                                l_im1 = 12
                                l_im2 = 2
                            End If

                            Dim categoNode As TreeNode = node.Nodes.Add(m_CategoStruct(UBound(m_CategoStruct)).Libelle)
                            categoNode.Name = "C" & l_rs_categ_struct.Fields("Id").Value
                            categoNode.SelectedImageIndex = l_im2
                            categoNode.ImageIndex = l_im2
                            categoNode.StateImageKey = l_im2
                            categoNode.BackColor = m_backcolorZS
                            categoNode.ForeColor = m_forecolorZS
                            ' Categories flagged deleted are drawn in a different fore colour so
                            ' they stand out when SSCheck_Supp shows them.
                            If l_rs_categ_struct.Fields("Supprime").Value Then categoNode.ForeColor = ColorTranslator.FromOle(&HFF)
                            categoNode.Expand()

                            ' Data rows are joined to the dictionary and sorted by dictionary
                            ' type, then by their own numero. Deleted rows are excluded unless
                            ' SSCheck_Supp is checked.
                            l_SQL = "SELECT DISTINCTROW S_DonneePatient.commentaire, S_DonneePatient.IdCategorie, S_DonneePatient.id AS idDonnee, S_DonneePatient.iddictionnaire AS idDico, S_DonneePatient.couleur as backcolor, S_Dictionnaire.type, S_DonneePatient.numero, S_Dictionnaire.BdM, S_Dictionnaire.classification,S_DonneePatient.Supprime, S_Dictionnaire.code, S_Dictionnaire.libelle FROM S_DonneePatient LEFT JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id Where (((S_DonneePatient.IdPatient) = " & m_IdPatient & ") And ((S_DonneePatient.IdCategorie) = " & l_rs_categ_struct.Fields("id").Value & ") "

                            If SSCheck_Supp.Checked = False Then
                                l_SQL = l_SQL & " And ((S_DonneePatient.Supprime) = False )"
                            End If
                            l_SQL = l_SQL & " ) ORDER BY S_Dictionnaire.type, S_DonneePatient.numero;" ' champs loadé
                            l_idcateg = l_rs_categ_struct.Fields("Id").Value
                            l_rs_categ_struct.Close()

                            l_rs_donne_struct = m_Base.OpenRecordset(l_SQL, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                            If l_rs_donne_struct.EOF = False Then
                                l_rs_donne_struct.MoveLast()
                                l_rs_donne_struct.MoveFirst()
                            End If
                            While l_rs_donne_struct.EOF = False
                                addNode(categoNode, l_rs_donne_struct)
                                l_rs_donne_struct.MoveNext()
                            End While
                            l_rs_donne_struct.Close()
                        End With

                    Else
                        l_rs_categ_struct.Close()
                    End If

suivant_baba:
                Next k
            End If
        Next node
    End Sub

    ''' <summary>
    ''' Adds one patient-data row as a child of parentNode. The image is chosen from the
    ''' Classification column among three recognised values, then from the BDM column among two,
    ''' with index 4 as default. The node's Tag keeps idDonnee, which every later update, deletion
    ''' and comment query uses as the key. A non-empty comment is also recorded in the comments
    ''' dictionary, which makes DrawNode add the info icon.
    ''' </summary>
    Private Sub addNode(ByRef parentNode As TreeNode, ByRef rs As DAO.Recordset)
        Dim im As Integer
        Dim newNode As TreeNode

        Select Case videsinull(rs.Fields("Classification"))
            Case "BCB"
                im = 6
            Case "VIDAL"
                im = 7
            Case "CIM10"
                im = 8
            Case Else
                Select Case videsinull(rs.Fields("BDM"))
                    Case "BCB"
                        im = 6
                    Case "VIDAL"
                        im = 7
                    Case Else
                        im = 4
                End Select
        End Select
        newNode = parentNode.Nodes.Add(rs.Fields("Libelle").Value)

        ' Items take the same "C" & category id name as their category, so click routing treats
        ' them as C nodes and all items of one category share one Name.
        newNode.Name = "C" & rs.Fields("IdCategorie").Value
        newNode.SelectedImageIndex = im
        newNode.ImageIndex = im
        newNode.StateImageKey = im
        newNode.Tag = rs.Fields("idDonnee").Value
        newNode.EnsureVisible()
        ' Deleted rows get the deleted fore colour; others use their stored colour as an OLE
        ' colour when its numeric value is positive, otherwise the ZS background.
        If rs.Fields("Supprime").Value Then
            newNode.ForeColor = ColorTranslator.FromOle(&HFF)
            newNode.BackColor = m_backcolorZS
        Else
            If Val(rs.Fields("BackColor").Value) > 0 And Str(rs.Fields("BackColor").Value) <> "" Then
                newNode.BackColor = ColorTranslator.FromOle(rs.Fields("BackColor").Value)
            Else
                newNode.BackColor = m_backcolorZS
            End If
            newNode.ForeColor = m_forecolorZS
        End If
        If videsinull(rs.Fields("commentaire")).Length > 0 Then
            comments.Add(newNode, rs.Fields("commentaire").Value)
        End If
    End Sub

	''' <summary>
	''' Builds up to seven free-text sections, numbered 0 to 6, under the R2 root. A section is
	''' shown when its INI flag in the screen's section is 1 ("av" + number for "dossier", "CAv" +
	''' number otherwise, default 1), and always when m_ecran is empty. Its label comes from
	''' [Option] LibAnte + number. Its lines come from the matching patient column split on CRLF,
	''' with an empty value giving the 50-space placeholder "IA" + number + "1".
	''' </summary>
	Private Sub load_ante_NStruct()
        Dim li, l_validform, l_cptr As Integer
		Dim lant As String
		Dim li2 As Object
		Dim s_s As String
		Dim s_split As String()
		Dim nodeiitem1, nodeiitem2 As TreeNode
        Dim nodeiitemR2_child As TreeNode

        For Each node As TreeNode In TreeView1.Nodes
            If node.Name = "R2" Then
                li = 0
                Do While li <= 6
                    node.EnsureVisible()
                    If m_ecran = "dossier" Then
                        l_validform = GetPrivateProfileInt(m_ecran, "av" & Trim(li), 1, m_FileNameIni)
                    Else
                        l_validform = GetPrivateProfileInt(m_ecran, "CAv" & Trim(li), 1, m_FileNameIni)
                    End If

                    If l_validform = "1" Or m_ecran = "" Then
                        s_s = Space(255)
                        ' l_validform is reused here to hold the length of the label copied into
                        ' the buffer.
                        l_validform = GetPrivateProfileString("Option", "LibAnte" & Trim(li), "", s_s, 250, m_FileNameIni)
                        If s_s <> "" Then
                            s_s = Strings.Left(s_s, l_validform)

                            nodeiitem1 = node.Nodes.Add(s_s)
                            nodeiitem1.Name = "A" & li
                            nodeiitem1.StateImageKey = 3
                            nodeiitem1.ImageIndex = 3
                            nodeiitem1.SelectedImageIndex = 3
                            nodeiitem1.EnsureVisible()

                            lant = ""
                            ' Columns are read only for a saved patient; otherwise every section
                            ' starts with the placeholder.
                            If m_IdPatient <> 0 Then

                                Select Case li

                                    Case 0
                                        If IsDBNull(m_recordset.Fields("antecedent").Value) = False Then
                                            lant = m_recordset.Fields("antecedent").Value
                                        End If
                                    Case 1
                                        If IsDBNull(m_recordset.Fields("antechi").Value) = False Then
                                            lant = m_recordset.Fields("antechi").Value
                                        End If
                                    Case 2
                                        If IsDBNull(m_recordset.Fields("anteob").Value) = False Then
                                            lant = m_recordset.Fields("anteob").Value
                                        End If
                                    Case 3
                                        If IsDBNull(m_recordset.Fields("antefa").Value) = False Then
                                            lant = m_recordset.Fields("antefa").Value
                                        End If
                                    Case 4
                                        If IsDBNull(m_recordset.Fields("antetrans").Value) = False Then
                                            lant = m_recordset.Fields("antetrans").Value
                                        End If
                                    Case 5
                                        If IsDBNull(m_recordset.Fields("allergie").Value) = False Then
                                            lant = m_recordset.Fields("allergie").Value
                                        End If
                                    Case 6
                                        If IsDBNull(m_recordset.Fields("ante5").Value) = False Then
                                            lant = m_recordset.Fields("ante5").Value
                                        End If
                                End Select
                            End If


                            If m_backcolorZS.Name <> "80000005" Then
                                TreeView1.BackColor = m_backcolorZS
                            End If


                            If Len(Trim(lant)) = 0 Then
                                nodeiitem2 = nodeiitem1.Nodes.Add(Space(50))
                                nodeiitem2.Name = "IA" & li & "1"
                                nodeiitem2.SelectedImageIndex = 9
                                nodeiitem2.ImageIndex = 9
                                nodeiitem2.StateImageKey = 9
                                nodeiitem2.BackColor = m_backcolorZS
                                nodeiitem2.ForeColor = m_forecolorZS ' Rajoute le TVItem
                            Else
                                s_split = Split(lant, vbCrLf)
                                For Each li2 In s_split
                                    ' l_cptr is not reset between sections, so line numbers
                                    ' continue: two lines in section 0 give IA01 and IA02, and the
                                    ' first line of section 1 becomes IA13.
                                    l_cptr = l_cptr + 1
                                    nodeiitemR2_child = nodeiitem1.Nodes.Add(li2)
                                    nodeiitemR2_child.Name = "IA" & li & l_cptr
                                    nodeiitemR2_child.SelectedImageIndex = 9
                                    nodeiitemR2_child.ImageIndex = 9
                                    nodeiitemR2_child.StateImageKey = 9
                                    nodeiitemR2_child.BackColor = m_backcolorZS
                                    nodeiitemR2_child.ForeColor = m_forecolorZS ' Rajoute le TVItem
                                Next
                            End If

                        End If
                    End If
                    li = li + 1
                Loop
            End If
		Next node
	End Sub

    ''' <summary>
    ''' Sends a key down and then a key up (flag 2) for virtual key t.
    ''' </summary>
    Private Sub envoi_touche(ByRef t As Integer)
        keybd(t, 0, 0, 0)
        keybd(t, 0, 2, 0)
    End Sub
    ''' <summary>
    ''' Sets a combo's window height to (item count + 2) times its height, at least one item. The
    ''' height is clipped to the space above, Me.Height minus margin minus combo height, or to the
    ''' space below, which works out to the margin, whichever is larger. Example: combo height 21
    ''' and 5 items give 147; with Me.Height 300 and margin 50 the space above is 229, so 147 stays.
    ''' Errors are skipped.
    ''' </summary>
    Private Sub NbrItemDropDownCombo(ByRef l_combo As Windows.Forms.Control, ByRef l_nbrItem As Integer, Optional ByRef l_MargeHaute As Integer = 0)
        On Error GoTo suite
        Dim hauteur_du_bas, hauteur_du_haut As Integer
        Dim hauteur_liste As Integer
        If l_nbrItem < 1 Then
            l_nbrItem = 1
        End If
        hauteur_liste = l_combo.Height * (l_nbrItem + 2)
        hauteur_du_haut = Me.Height - (l_MargeHaute + l_combo.Height)
        hauteur_du_bas = Me.Height - (hauteur_du_haut + l_combo.Height)
        If hauteur_du_haut > hauteur_du_bas Then
            If hauteur_liste > hauteur_du_haut Then
                hauteur_liste = hauteur_du_haut
            End If
        Else
            If hauteur_liste > hauteur_du_bas Then
                hauteur_liste = hauteur_du_bas
            End If
        End If
        MoveWindow(l_combo.Handle.ToInt32, l_combo.Left, l_combo.Top, l_combo.Width, hauteur_liste, -1)
        Exit Sub
suite:
        Resume Next
    End Sub

    ''' <summary>
    ''' Reloads so that flagged categories and data rows appear or disappear with the checkbox.
    ''' </summary>
    Private Sub SSCheck_Supp_Click(sender As Object, e As EventArgs) Handles SSCheck_Supp.Click
        load_antecedent()
    End Sub

    ''' <summary>
    ''' When Text1 was changed (non-empty Tag), clears the section named in TreeView1.Tag and
    ''' rebuilds its children from the text, one per line. The first line of section "A2" is named
    ''' "IA2 1", since Str adds a leading space. Empty text gives the placeholder. It then raises
    ''' the save event and disables SSCheck_Supp until the host saves. An unchanged or escaped edit
    ''' leaves the tree as it was.
    ''' </summary>
    Private Sub Text1_LostFocus(sender As Object, e As EventArgs) Handles Text1.LostFocus
        Dim idx As Integer
        Dim s_split As String()
        Dim litem As Object
        Dim lstr As String
        Dim nodeiitem As TreeNode
        idx = 0
        TreeView1.Scrollable = True
        Text1.Visible = False
        If Text1.Tag <> "" Then
            lstr = TreeView1.Tag
            For Each node As TreeNode In TreeView1.Nodes
                If node.Name = "R2" Then
                    For Each node2 As TreeNode In node.Nodes
                        If node2.Name = TreeView1.Tag Then
                            'node2 est le tree view item ulc
                            node2.Nodes.Clear()
                            If Len(Text1.Text) = 0 Then
                                nodeiitem = node2.Nodes.Add(Space(50))
                                nodeiitem.Name = "I" & TreeView1.Tag & "1"
                                nodeiitem.SelectedImageIndex = 9 ' 9 index image list A_anteItem2.bmp
                                nodeiitem.ImageIndex = 9
                                nodeiitem.StateImageKey = 9
                                nodeiitem.BackColor = m_backcolorZS
                                nodeiitem.ForeColor = m_forecolorZS ' Rajoute le TVItem
                            Else
                                s_split = Split(Text1.Text, vbCrLf)
                                For Each litem In s_split
                                    idx = idx + 1
                                    nodeiitem = node2.Nodes.Add(litem)
                                    nodeiitem.Name = "I" & Trim(TreeView1.Tag) & Str(idx)
                                    nodeiitem.SelectedImageIndex = 9
                                    nodeiitem.ImageIndex = 9
                                    nodeiitem.StateImageKey = 9
                                    nodeiitem.BackColor = m_backcolorZS
                                    nodeiitem.ForeColor = m_forecolorZS
                                Next
                            End If
                        End If
                    Next node2
                End If
            Next node
            RaiseEvent SauvegarderAntecedentNS(Me, Nothing)
            SSCheck_Supp.Enabled = False
        End If
    End Sub


	''' <summary>
	''' Rows move when the tree is resized, so both editors are hidden, and NbCarMax is set to 0 so
	''' DrawNode recalculates it for the new width.
	''' </summary>
	Private Sub TreeView1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles TreeView1.Resize
		NbCarMax = 0
		Combo1.Visible = False
        Text1.Visible = False
        TreeView1.ExpandAll()

    End Sub

	''' <summary>
	''' Replaces a typed double quote with an apostrophe, then autocompletes. The text before the
	''' caret plus the new character is matched exactly first, then as a prefix. On a match the
	''' entry is selected, the untyped remainder is highlighted and the keystroke is marked handled
	''' so it is not inserted again. Example: typing "t" after "as" with "asthme" in the list
	''' selects it and highlights "hme".
	''' </summary>
	Private Sub Combo1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Combo1.KeyPress
		Dim KeyChar As Short = Asc(e.KeyChar)

		Dim i As Integer

		If KeyChar = 34 Then
            ' On remplace les guillemets par des apostrophes
            KeyChar = 39
		End If
		e.KeyChar = Chr(KeyChar)

		If KeyChar = 0 Then e.Handled = True

		' Sort out characters that are not part of the
		' current culture's national character set.

		If Char.IsControl(e.KeyChar) = True Then Exit Sub

		' Search for, and select, the first list entry that
		' matches the sender's Text value.

		With Combo1
			Dim lstr As String = .Text.Substring(0, .SelectionStart) & e.KeyChar
			i = .FindStringExact(lstr)
			If i = -1 Then i = .FindString(lstr)
			If i > -1 Then
				.SelectedIndex = i
				.SelectionStart = lstr.Length
				.SelectionLength = .Text.Length - .SelectionStart
				e.Handled = True
			End If
		End With

	End Sub

    Private Sub Combo1_DropDownClosed(sender As Object, e As EventArgs) Handles Combo1.DropDownClosed

    End Sub

    ''' <summary>
    ''' Used once after a search is opened: focus that lands on the tree is moved to the search text
    ''' box with its text selected.
    ''' </summary>
    Private Sub TreeView1_GotFocus(sender As Object, e As EventArgs) Handles TreeView1.GotFocus
        If disablenextnodeSelect Then
            f.tbRech.SelectAll()
            f.tbRech.Focus()
            disablenextnodeSelect = False
        End If
    End Sub

    ''' <summary>
    ''' Estimates how many characters fit in a width: width × 80 / 1000 × (15 / font size). Example:
    ''' 500 pixels at size 9 gives 40 × 1.667 ≈ 66.7, returned as 67.
    ''' </summary>
    Public Shared Function getMaxCarInWidth(width As Integer, ft As Font) As Integer
        Return width * 80 / 1000 * (15 / ft.Size)
    End Function

    ''' <summary>
    ''' Hit area of one drawn icon, with the icon kind and the node it belongs to.
    ''' </summary>
    Private Structure infosImageBt
        Dim imgRect As Rectangle
        Dim typeImg As typeImage
        Dim node As TreeNode
    End Structure
    Private Enum typeImage
        Plus = 0
        Poubelle = 1
        Commentaire = 2
    End Enum

    ''' <summary>
    ''' Draws every node's text 20 pixels right of its bounds. Structured items longer than NbCarMax
    ''' are cut with "...". Categories get a plus icon; structured items get a bin icon and, when
    ''' they have a comment, an info icon. Roots, free sections and their lines get none. Each
    ''' icon's rectangle is stored in imageBoundsDict for MouseDown.
    ''' </summary>
    Private Sub TreeView1_DrawNode(sender As Object, e As DrawTreeNodeEventArgs) Handles TreeView1.DrawNode
        If TreeView1.Width < 10 Then Return 'cause etrange comportement

        e.DrawDefault = False


        Dim gr As Graphics = e.Graphics
        Dim sz As Size
        Dim x As Object
        Dim nodeFont As Font
        With e.Node
            nodeFont = If(.NodeFont, TreeView1.Font)
            sz = TextRenderer.MeasureText(.Text, nodeFont)
            x = (.Level * 20)
            nodeFont = e.Node.NodeFont
            If nodeFont Is Nothing Then nodeFont = TreeView1.Font
        End With
        Dim strRect As New Rectangle(e.Bounds.Left, e.Bounds.Top, sz.Width, e.Bounds.Height)
        Dim text As String = e.Node.Text
        If e.Node.Parent IsNot Nothing Then
            If e.Node.Parent.Parent IsNot Nothing Then
                If e.Node.Parent.Parent.Text = "ANTÉCÉDENT STRUCTURÉS" Then
                    ' NbCarMax is computed lazily on the first structured item drawn after a
                    ' reset, from the tree width and the node font.
                    If NbCarMax = 0 Then
                        NbCarMax = getMaxCarInWidth(TreeView1.Width, nodeFont)
                    End If

                    If text.Length > NbCarMax Then
                        text = Strings.Left(text, NbCarMax) & "..."
                    End If
                    sz = TextRenderer.MeasureText(text, nodeFont)
                    strRect = New Rectangle(e.Bounds.Left, e.Bounds.Top, sz.Width, e.Bounds.Height)
                End If
            End If
        End If
        strRect.X = strRect.X + 20
        TextRenderer.DrawText(
            e.Graphics,
            text,
            nodeFont,
            strRect,
            TreeView1.ForeColor)

        If e.Node.Parent Is Nothing Then Return
        If e.Node.Parent.Text = "ANTÉCÉDENT LIBRES" Then Return
        Dim rectImg = New infosImageBt
        'dessine poubelle ou bleu plus
        Dim img As Image
        Dim imgId = ""
        If e.Node.Parent.Text = "ANTÉCÉDENT STRUCTURÉS" Then
            img = My.Resources.bleu_plus
            rectImg.typeImg = typeImage.Plus
            ' Category key: its index under the structured root followed by "1", for example "21"
            ' for the third category.
            imgId = e.Node.Parent.Nodes.IndexOf(e.Node) & "1"
        ElseIf e.Node.Parent.Parent.Text = "ANTÉCÉDENT STRUCTURÉS" Then
            img = My.Resources.poubelle
            rectImg.typeImg = typeImage.Poubelle
            ' Item key: category index then item index, followed by "2" for the bin or "3" for the
            ' comment icon. Example: category 2, item 0 gives "202" and "203".
            Dim vimgId = e.Node.Parent.Parent.Nodes.IndexOf(e.Node.Parent) & e.Node.Parent.Nodes.IndexOf(e.Node)
            imgId = vimgId & "2"

            If comments.ContainsKey(e.Node) Then
                Dim rectCommentaire = New infosImageBt
                Dim imgc As Image = My.Resources.info_b_t
                ' The info icon sits 40 pixels right of the text, leaving the 20-pixel slot just
                ' after the text for the bin icon drawn below.
                Dim imgcX = e.Bounds.Left + sz.Width + 40
                Dim imgcY = e.Bounds.Top + (e.Bounds.Height - img.Height) \ 2
                Dim imgrec = New Rectangle(imgcX, imgcY, img.Width, img.Height)
                e.Graphics.DrawImage(imgc, imgcX, imgcY)
                rectCommentaire.typeImg = typeImage.Commentaire
                rectCommentaire.node = e.Node
                rectCommentaire.imgRect = imgrec
                imageBoundsDict.Item(vimgId & "3") = rectCommentaire
            End If
        Else
            Return
        End If
        Dim imgX = e.Bounds.Left + sz.Width + 20
        Dim imgY = e.Bounds.Top + (e.Bounds.Height - img.Height) \ 2
        Dim imgRec2 = New Rectangle(imgX, imgY, img.Width, img.Height)
        e.Graphics.DrawImage(img, imgX, imgY)
        rectImg.imgRect = imgRec2
        rectImg.node = e.Node
        imageBoundsDict.Item(imgId) = rectImg
    End Sub

    ''' <summary>
    ''' Loads the item's stored comment into the comment box, places it at the clicked row's height,
    ''' remembers the node and shows it; nothing opens when the data row is not found.
    ''' </summary>
    Private Sub ajoutEditCommentForNode(ByRef clickedNode As TreeNode, ByVal loc As Point)
        Dim rs = m_Base.OpenRecordset("SELECT * FROM S_DonneePatient Where id = " & clickedNode.Tag)
        Dim pastTree As Point = PointToClient(loc)
        pastTree.Y = Val(vm_y / TreeView1.ItemHeight) * TreeView1.ItemHeight
        If rs.EOF = False Then
            editMnu.Location = pastTree
            editMnu.TextBox1.Text = videsinull(rs.Fields("commentaire"))
            editMnu.node = clickedNode
            editMnu.showOverlay()
        End If
        rs.Close()
    End Sub
    ''' <summary>
    ''' Context-menu action: finds the node under the menu's screen position and opens the comment
    ''' box for it.
    ''' </summary>
    Private Sub AjoutEditComment(sender As Object, e As EventArgs)
        Dim clickedNodePoint = TreeView1.PointToClient(treeCtxMenu.Location)
        Dim clickedNode = TreeView1.GetNodeAt(clickedNodePoint)
        If clickedNode IsNot Nothing Then
            ajoutEditCommentForNode(clickedNode, treeCtxMenu.Location)
        End If
    End Sub
    ''' <summary>
    ''' Called when the comment box reports a result: writes the text to the item's data row and,
    ''' when the node had no comment yet, records it and repaints the node so the info icon appears.
    ''' An existing entry in comments keeps its old text; the dictionary only decides whether the
    ''' icon is drawn.
    ''' </summary>
    Public Sub editComment()
        If editMnu.node Is Nothing Then Return
        Dim s = Me.editMnu.Result
        Dim rs = m_Base.OpenRecordset("SELECT * FROM S_DonneePatient Where id = " & editMnu.node.Tag)
        If rs.EOF = False Then
            rs.Edit()
            rs.Fields("commentaire").Value = s
            rs.Update()
            If comments.ContainsKey(editMnu.node) = False Then
                comments.Add(editMnu.node, s)
                TreeView1.Invalidate(editMnu.node.Bounds)
            End If
        End If
        rs.Close()
    End Sub
    ''' <summary>
    ''' Empties the stored comment of the node under the context menu, then drops its cached comment
    ''' icon and dictionary entry and repaints the node so the icon disappears.
    ''' </summary>
    Private Sub SupprimerComment(sender As Object, e As EventArgs)
        Dim clickedNodePoint = TreeView1.PointToClient(treeCtxMenu.Location)
        Dim clickedNode = TreeView1.GetNodeAt(clickedNodePoint)
        If clickedNode IsNot Nothing Then
            Dim rs = m_Base.OpenRecordset("SELECT * FROM S_DonneePatient Where id = " & clickedNode.Tag)
            If rs.EOF = False Then
                rs.Edit()
                rs.Fields("commentaire").Value = ""
                rs.Update()
            End If
            rs.Close()
            For Each dt In imageBoundsDict
                If dt.Value.node Is clickedNode AndAlso dt.Value.typeImg = typeImage.Commentaire Then
                    ' The dictionary is modified during the For Each, and the Exit For right after
                    ' keeps the enumerator from being advanced again.
                    imageBoundsDict.Remove(dt.Key)
                    comments.Remove(clickedNode)
                    TreeView1.Invalidate(clickedNode.Bounds)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Before the menu shows, sets it from the stored comment: "Modifier" with delete enabled when
    ''' one exists, "Ajouter" with delete disabled otherwise. Nodes without a Tag (roots,
    ''' categories, free-text lines) leave the menu as it was last set.
    ''' </summary>
    Private Sub treeCtxMenu_Opening(sender As Object, e As CancelEventArgs)
        Dim clickedNodePoint = TreeView1.PointToClient(treeCtxMenu.Location)
        Dim clickedNode = TreeView1.GetNodeAt(clickedNodePoint)
        If clickedNode IsNot Nothing AndAlso clickedNode.Tag IsNot Nothing Then
            Dim rs = m_Base.OpenRecordset("SELECT * FROM S_DonneePatient Where id = " & clickedNode.Tag)
            If rs.EOF = False Then
                If videsinull(rs.Fields("commentaire")).Length > 0 Then
                    item_supprime_comment.Enabled = True
                    item_ajout_comment.Text = "Modifier le Commentaire"
                Else
                    item_supprime_comment.Enabled = False
                    item_ajout_comment.Text = "Ajouter un Commentaire"
                End If
            End If
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Created here, filled with the two comment items and attached to the tree in AnteStruct_Load.
    ''' </summary>
    Friend WithEvents treeCtxMenu As New ContextMenuStrip
    Friend WithEvents item_ajout_comment As New ToolStripMenuItem("Ajouter un Commentaire")
    Friend WithEvents item_supprime_comment As New ToolStripMenuItem("Supprimer le Commentaire")
End Class
