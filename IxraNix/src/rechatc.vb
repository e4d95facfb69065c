' Shows the ATC class hierarchy in the Rarbo tree so the user can pick a class code, which is
' written into Form2.critere on validation or double-click before the form closes.
' afficherresultat drives loading. R_ChargerClasseATC fills the tree from the bcb calls, either as
' a hierarchy loaded a few levels at a time or, when rtbrech holds text, as a flat list of
' matches. Branches beyond the allowed depth get an empty placeholder child, which
' Rarbo_AfterExpand replaces with the real children. R_CurrentNode is the shared state: selection
' events set it, reloading reads it to deepen and reposition the matching branch, and validation
' copies it out.
Option Strict Off
Option Explicit On
Friend Class rechatc
	Inherits System.Windows.Forms.Form
	'
	Private r_typerecherche As Short 'types recherches par classes atc
	''' <summary>
	''' Key (class code) of the node last selected. The tree events set it, afficherresultat and
	''' BT_valider_Click read it, and afficherresultat empties it once it has repositioned the tree.
	''' </summary>
	Private R_CurrentNode As String
	Private Sub G_PositionnerArbo(ByRef tv As System.Windows.Forms.TreeView, ByRef key As String)
		'=================================================================
		'= ACTION : Positionner sur un noeud de l'arbo grace à sa clé
		'=          et le developper
		'= PARAM :  tv  = propriete tag du treeview dans lequel on
		'=                positionne le noeud
		'=          key = cle du noeud à activer
		'= EXEMPLE: call G_positionnerarbo(tv, "K0100")
		'= REMARQUE:  Le champ key du treeview doit etre rempli correcte
		'=            ment. Cela veut dire que le key du noeud racine
		'=            ne doit pas doublonner celui d'une sous-branche
		'=          exemple: le kay du sous menu fichiers devra etre
		'=          "0100" alorqu'il peut etre simplement 100
		'=================================================================
		On Error Resume Next
		Dim nod As Object
		
		' Nodes at every level are searched, so a key in a sub-branch can match.
		For	Each nod In tv.Nodes.Find(key, True)
			' Find may return several nodes, so the first whose Name equals key is selected, and
			' EnsureVisible expands its ancestors. When no node matches, nothing changes.
			If CObj(nod.Name) = key Then
				nod.EnsureVisible()
				tv.SelectedNode = nod
				tv.Focus()
				Exit For
			End If
		Next nod
	End Sub
	Private Sub R_ChargerClasseATC(ByRef tv As System.Windows.Forms.TreeView, ByRef cle_parent As String, ByRef Niveau As Short, ByRef niveau_max As Short)
		'============================================================================
		'= ACTION : charger l'arbo avec les classes atc
		'=          via un alement treeview
		'= PARAM :  tv            = element treeview source
		'=          cle_parent    = cle du parent de la classe à lister
		'=          niveau        = niveau du noeud créé
		'=          niveau_max    = niveau maxi des sous-noeuds à creer
		'============================================================================
		
		Dim Reponse As Integer
		Dim classes(0) As bcb.Type_Classe
		Dim uneClasse As String
		Dim libelle_si_unique As String
		Dim iclasse As Integer
		
		' Past the allowed depth no query is made. The parent gets one child keyed cle_parent &
		' "_" with empty text, e.g. "A01_" under "A01", which shows an expand sign and marks the
		' node for Rarbo_AfterExpand as not yet loaded.
		If Niveau > niveau_max Then
			tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(cle_parent & "_", "")
		Else
			' Only a call for the root empties the tree, so recursive and expand-time calls add to
			' the existing nodes.
			If cle_parent = "" Then tv.Nodes.Clear()
			If Trim(rtbrech.Text) = "" Then
				Reponse = bcb.RechercheClasseATC_Bcb(cle_parent, classes, 0)
				S_BCB.S_BCB_Erreur(Reponse, True, False)
				If Reponse > 0 Then
					S_BCB.S_BCB_resultattotableautypeclasse(classes)
					For iclasse = 0 To UBound(classes)
						'Ajout du noeud
						If cle_parent = "" Then
							tv.Nodes.Add(classes(iclasse).Classe, classes(iclasse).Libelle & " (" & classes(iclasse).Classe & ")")
						Else
							' If the parent key is not in the tree, the classes are added at root
							' level instead.
							If UBound(tv.Nodes.Find(cle_parent, True)) = -1 Then
								tv.Nodes.Add(classes(iclasse).Classe, classes(iclasse).Libelle & " (" & classes(iclasse).Classe & ")")
							Else
								tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(classes(iclasse).Classe, classes(iclasse).Libelle & " (" & classes(iclasse).Classe & ")")
							End If
						End If
						' Each child is loaded one level deeper. The top-level class whose code
						' equals the first letter of R_CurrentNode gets NiveauMaxTreeview as its
						' limit, and its whole subtree inherits it. With R_CurrentNode "A10",
						' branch "A" loads down to NiveauMaxTreeview, while the other top-level
						' classes stop at the preload depth.
						R_ChargerClasseATC(tv, classes(iclasse).Classe, Niveau + 1, CShort(IIf(R_CurrentNode <> "" And classes(iclasse).Classe = Strings.Left(R_CurrentNode, 1), S_BCB.BCB_Params.NiveauMaxTreeview, niveau_max)))
					Next iclasse 
				End If
			Else
				' With search text, the typed value is first tried as an exact class code. A
				' return of 1 yields a single class built from that code and its label; otherwise
				' a lexical search on the text fills classes.
				Reponse = bcb.LibelleClasseATC_Bcb(UCase(Trim(rtbrech.Text)), libelle_si_unique)
				If Reponse = 1 Then
					iclasse = S_BCB.S_BCB_resultattostring(libelle_si_unique)
					ReDim classes(0)
					classes(0).Classe = UCase(Trim(rtbrech.Text))
					classes(0).Libelle = libelle_si_unique
				Else
					Reponse = bcb.RechercheClasseATCLexico_Bcb(Trim(rtbrech.Text), Nothing, "")
					S_BCB.S_BCB_Erreur(Reponse, True, False)
					If Reponse > 0 Then
						S_BCB.S_BCB_resultattotableautypeclasse(classes)
					End If
				End If
				If Reponse > 0 Then
					For iclasse = 0 To UBound(classes)
						' For each match, the label of its top-level class (first letter of its
						' code) is fetched into a 255-space buffer and shown beside the code.
						' Results go flat at root level with no placeholders, so they cannot be
						' expanded.
						uneClasse = New String(" "c, 255)
						Reponse = bcb.LibelleClasseATC_Bcb(Strings.Left(classes(iclasse).Classe, 1), uneClasse)
						S_BCB.S_BCB_resultattostring(uneClasse)
						tv.Nodes.Add(classes(iclasse).Classe, classes(iclasse).Libelle & " (" & classes(iclasse).Classe & " - " & uneClasse & ")")
					Next iclasse 
				End If
			End If
		End If
	End Sub
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		afficherresultat()
	End Sub
	
	Private Sub rechatc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim monDouble As Integer
		
		' rechatc_FormClosed stores each value multiplied by 15, so it is divided by 15 here. A
		' missing key reads as 0 and leaves the designer value. Top and Left are applied only when
		' positive, Width and Height whenever nonzero.
		monDouble = GetPrivateProfileInt("BCB", "rechatc.Top", 0, S_BCB.BCB_Params.IxranixIni)
		If monDouble > 0 Then Me.Top = CInt(monDouble / 15)
		monDouble = GetPrivateProfileInt("BCB", "rechatc.Left", 0, S_BCB.BCB_Params.IxranixIni)
		If monDouble > 0 Then Me.Left = CInt(monDouble / 15)
		monDouble = GetPrivateProfileInt("BCB", "rechatc.Width", 0, S_BCB.BCB_Params.IxranixIni)
		If monDouble <> 0 Then Me.Width = CInt(monDouble / 15)
		monDouble = GetPrivateProfileInt("BCB", "rechatc.Height", 0, S_BCB.BCB_Params.IxranixIni)
		If monDouble <> 0 Then Me.Height = CInt(monDouble / 15)
		afficherresultat()
	End Sub
	Public Sub afficherresultat()
		R_ChargerClasseATC(Rarbo, "", 1, S_BCB.BCB_Params.NiveauPrechargTreeview)
		
		' G_PositionnerArbo selects the node, which makes Rarbo_AfterSelect set R_CurrentNode
		' again. The clear on the next line runs after that, so a later reload neither deepens a
		' branch nor repositions unless a new selection is made.
		If R_CurrentNode <> "" Then
			G_PositionnerArbo(Rarbo, R_CurrentNode)
			R_CurrentNode = ""
		End If

	End Sub
	
	Private Sub Rarbo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rarbo.Click
		Dim chaine1 As String
		R_CurrentNode = ""
		Dim typerecherche As Integer
		Dim typ(0) As Object
		Dim objet(0) As Object
        If Not (Rarbo.SelectedNode Is Nothing) Then
            ' typerecherche is a local left at its default 0, so the Case 0 branch applies: the
            ' click records the selected key and keeps the form open.
            Select Case typerecherche
                Case 0
                    R_CurrentNode = Rarbo.SelectedNode.Name
                Case Else
                    If Rarbo.SelectedNode.GetNodeCount(False) = 0 Then
                        R_CurrentNode = Rarbo.SelectedNode.Name

                        rtbrech.Text = ""
                    Else
                        R_CurrentNode = Rarbo.SelectedNode.Name

                        Me.Close()
                    End If
            End Select
        End If
		
	End Sub
	
	Private Sub Rarbo_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rarbo.DoubleClick
		Dim chaine1 As String
		R_CurrentNode = ""
		Dim typerecherche As Integer
		Dim typ(0) As Object
		Dim objet(0) As Object
        If Not (Rarbo.SelectedNode Is Nothing) Then
            ' With typerecherche at its default 0, a double-click hands the selected code to
            ' Form2.critere and closes the form.
            Select Case typerecherche
                Case 0
                    R_CurrentNode = Rarbo.SelectedNode.Name
                    Form2.critere.Text = R_CurrentNode

                    Me.Close()
                Case Else
                    If Rarbo.SelectedNode.GetNodeCount(False) = 0 Then
                        R_CurrentNode = Rarbo.SelectedNode.Name

                        rtbrech.Text = ""
                    Else
                        R_CurrentNode = Rarbo.SelectedNode.Name

                        Form2.critere.Text = R_CurrentNode

                        Me.Close()
                    End If
            End Select
        End If
	End Sub
	
	Private Sub Rarbo_AfterExpand(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles Rarbo.AfterExpand
		Dim noeud As System.Windows.Forms.TreeNode
		noeud = eventArgs.Node
		' A single child with empty text is the placeholder added by R_ChargerClasseATC. It is
		' removed before loading so the real children do not sit beside it. The branch then loads
		' from level 1 up to NiveauMaxTreeview, and deeper levels get new placeholders.
		If noeud.GetNodeCount(False) = 1 And noeud.FirstNode.Text = "" Then
			Dim treenoeud() As System.Windows.Forms.TreeNode = Rarbo.Nodes.Find(noeud.FirstNode.Name, True)
			If UBound(treenoeud) = -1 Then
			Else
				Rarbo.Nodes.Remove(treenoeud(0))
			End If
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			R_ChargerClasseATC(Rarbo, noeud.Name, 1, S_BCB.BCB_Params.NiveauMaxTreeview)
		End If
	End Sub
	
    Private Sub TLP0_Resize(sender As Object, e As System.EventArgs) Handles TLP0.Resize
        If MDIform1.WindowState = FormWindowState.Minimized Then Exit Sub
        If Not enresize Then
            ' Tag holds the last handled size as "height,width", e.g. "400,600". Fonts are
            ' rescaled only when that string changes, and layout is suspended so the changes made
            ' by Gere_Resize_police are laid out once.
            If CObj(TLP0.Tag) <> CStr(TLP0.Height) & "," & CStr(TLP0.Width) Then
                TLP0.Tag = CStr(TLP0.Height) & "," & CStr(TLP0.Width)
                TLP0.SuspendLayout()
                Call Gere_Resize_police(Me, False)
                TLP0.ResumeLayout()
            End If
        End If
    End Sub
    Private Sub rechatc_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Bounds are saved only for a Normal window, so minimized or maximized values never reach
        ' the ini. Each is multiplied by 15, e.g. Top 100 is written as "1500" and read back as
        ' 100 by rechatc_Load.
        If WindowState = FormWindowState.Normal Then
            WritePrivateProfileString("BCB", "rechatc.Top", Trim(CStr(15 * Top)), S_BCB.BCB_Params.IxranixIni)
            WritePrivateProfileString("BCB", "rechatc.Left", Trim(CStr(15 * Left)), S_BCB.BCB_Params.IxranixIni)
            WritePrivateProfileString("BCB", "rechatc.Width", Trim(CStr(15 * Width)), S_BCB.BCB_Params.IxranixIni)
            WritePrivateProfileString("BCB", "rechatc.Height", Trim(CStr(15 * Height)), S_BCB.BCB_Params.IxranixIni)
        End If
        MyBase.Dispose()
    End Sub

    Private Sub BT_valider_Click(sender As Object, e As System.EventArgs) Handles BT_valider.Click
        ' Rarbo_AfterSelect keeps R_CurrentNode current, so this passes on the key of the last
        ' selected class.
        Form2.critere.Text = R_CurrentNode
        Me.Close()
    End Sub

    Private Sub BT_Annuler_Click(sender As Object, e As System.EventArgs) Handles BT_Annuler.Click
        Me.Close()
    End Sub

    Private Sub Rarbo_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles Rarbo.AfterSelect
        Try
            ' When no node is selected, SelectedNode is Nothing and the exception path resets the
            ' current key to empty.
            R_CurrentNode = Rarbo.SelectedNode.Name
        Catch ex As Exception
            R_CurrentNode = ""
        End Try
    End Sub
End Class
