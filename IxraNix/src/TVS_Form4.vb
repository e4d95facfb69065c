' Shows the molecules whose name matches the substance held in Me.Tag as a tree, and lists in
' ListView1 the packs (CIP code and name) of whichever molecule node is clicked. Load restores the
' saved window geometry, builds the two list columns, then calls load_substance_VidalAPI to fill
' the tree. Each molecule node's key ("C" plus the id) and its Tag (the product type) are parsed
' back by load_medicament_VidalAPI when the node is clicked. ajouter_node_subs builds a class
' hierarchy recursively from a tab-separated reply, using the field lf_substance_OK to stop
' recursion. Closing writes the geometry back.
Imports VidalAPI.Domain 'Lib VidalApp

Partial Friend Class TVS_Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reset to False for every reply line in ajouter_node_subs and set True only when that line's
    ''' label equals Me.Tag while TreeView2.Tag is "Principe actif"; while True, a type "1" line is
    ''' not expanded further.
    ''' </summary>
    Dim lf_substance_OK As Boolean

    '-------------------------------------------------------------------
    ' Evènement clic sur un noeud
    '    Charge les médicaments de la molécule sélectionnée
    '-------------------------------------------------------------------
    Sub load_medicament_VidalAPI(ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        Dim li As System.Windows.Forms.ListViewItem
        Dim nom_med As String ' Nom du Medicament
        Dim lszClasse As String ' label de la classe sélectionnée
        Dim libelleCis As String ' label du CIS
        Dim libelleCip As String ' label du CIP
        Dim szcode_bdm As String ' tag du noeud sélectionné
        Dim szcode_ATC As String ' code ATC

        nom_med = "" : lszClasse = "" : libelleCis = ""
        libelleCip = "" : szcode_bdm = "" : szcode_ATC = ""

        ' The list is cleared before the early exits, so a click on an empty tree, or with no
        ' selection, leaves the list empty and the cursor unchanged.
        ListView1.Items.Clear() 'efface l'affichage des codes
        If TreeView2.Nodes.Count = 0 Then Exit Sub
        If TreeView2.SelectedNode Is Nothing Then Exit Sub
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        nom_med = e.Node.Text

        'display list horizontal
        ListView1.View = System.Windows.Forms.View.Details

        ' Node keys are built as "C" & id, so Mid from position 2 drops the prefix: "C4512" gives
        ' 4512 and the root key "c000000" gives 0.
        Dim idMolecule As Long = Val(Mid(e.Node.Name, 2, Len(e.Node.Name) - 1))
        ' The Tag was written with Str(i), which adds a leading space (" 2"); Val skips that space
        ' and returns 2.
        Dim typeMolecule As Integer = Val(e.Node.Tag)
        Dim substance As VidalAPI.Domain.Molecule = vapi.GetService(Of VidalAPI.Services.MoleculeService).SearchById(idMolecule)
        Dim products As VidalAPI.Domain.ProductList = vapi.GetService(Of VidalAPI.Services.ProductService).SearchByMoleculeIdAndType(idMolecule, typeMolecule)
        Dim l_nbr_items As Long
        Dim packs As VidalAPI.Domain.PackList
        Dim l_nbr_packs As Long
        Dim szpack_name As String, szpack_cip As String
        Dim l_idx As Long, l_idx2 As Long
        If products IsNot Nothing Then
            l_nbr_items = products.Count
            Dim id_product As Long
            Dim l_idx3 As Long
            For l_idx = 0 To l_nbr_items - 1

                ' Counts products since the last prompt, while l_idx counts from the start; the
                ' status bar at the end compares the two.
                l_idx2 = l_idx2 + 1

                id_product = products(CInt(l_idx)).Id
                packs = vapi.GetService(Of VidalAPI.Services.PackService).SearchByProductId(id_product)
                If packs IsNot Nothing Then
                    l_nbr_packs = packs.Count
                    If l_nbr_packs <> 0 Then
                        For l_idx3 = 0 To l_nbr_packs - 1
                            szpack_name = packs(CInt(l_idx3)).Name
                            szpack_cip = packs(CInt(l_idx3)).Cip
                            li = ListView1.Items.Add(szpack_cip)
                            li.SubItems.Add(szpack_name)

                            ' Embedded null characters are stripped from the pack's CIP before it
                            ' is compared with g_cip; the matching pack gets icon 0 and every
                            ' other pack gets icon 1.
                            If g_cip = Replace(szpack_cip, vbNullChar, "") Then
                                li.ImageIndex = 0
                            Else
                                li.ImageIndex = 1
                            End If
                        Next
                    End If
                    ' Each product's pack list is disposed as soon as its rows have been added,
                    ' before the next product is queried.
                    packs.Dispose()
                End If

                ' The user is asked every 1000 products, and No is the default button. With 2500
                ' products, the first prompt comes at l_idx 999 and reads "les 1000 premiers
                ' médicaments sur 2500". Answering Yes resets the counter, so the next prompt
                ' comes at l_idx 1999.
                If l_idx2 = 1000 Then 'evite de charger 10000 items
                    Title = "Attention"
                    Msg = "les " & l_idx + 1 & " premiers médicaments sur " & l_nbr_items & " ont été chargés."
                    Msg += vbCrLf + "Souhaitez-vous afficher les suivants ?"
                    DgDef = vbYesNo + vbExclamation + vbDefaultButton2
                    Response = CStr(MsgBox(Msg, DgDef, Title))
                    If Response = vbNo Then
                        Exit For
                    End If
                    l_idx2 = 0
                End If

            Next
            products.Dispose()
        End If
        Dim substanceDisposable As IDisposable = TryCast(substance, IDisposable)
        If substanceDisposable IsNot Nothing Then substanceDisposable.Dispose()
        ' If the loop runs to its end with no prompt, l_idx ends at the product count and l_idx2
        ' equals it, so only the row count is shown. After a No at l_idx 999, l_idx2 is 1000, so
        ' "x sur N" is shown; the same happens after any Yes. The number shown is the count of
        ' pack rows, not of products.
        If l_idx = l_idx2 Then ' Affichage du nombre d'items de la ListView
            StatusBar1.Text = ListView1.Items.Count & " Produits"
        Else
            StatusBar1.Text = ListView1.Items.Count & " sur " & l_nbr_items & " Produits"
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    '-------------------------------------------------------------------
    ' charge la hiérarchie d'une substance
    '   SearchByName : retourne les molécules comportant le nom de la substance
    '   pour chaque molécule, si un médicament existe pour un type on l'ajoute
    '-------------------------------------------------------------------
    Sub load_substance_VidalAPI()

        Dim xxx As Object 'un node
        Dim yyy As Object 'un node
        Dim i As Integer ' compteur
        Dim bLoop As Boolean = True 'pour charge un node 1 fois

        TreeView2.Nodes.Clear()
        ' The root key "c000000" is the parent looked up for every molecule node.
        xxx = TreeView2.Nodes.Add("c000000", "Hiérarchie de : " & Me.Tag, 0)

        Dim molecules As VidalAPI.Domain.MoleculeList = vapi.GetService(Of VidalAPI.Services.MoleculeService).SearchByName(Me.Tag)
        'charge la hiérarchie de la substance
        Dim l_idx_nbr As Long = molecules.Count

        If l_idx_nbr <> 0 Then

            Dim l_idx As Long
            Dim szname As String
            Dim idMolecule As Long
            Dim products As VidalAPI.Domain.ProductList

            For l_idx = 0 To l_idx_nbr - 1
                szname = molecules(CInt(l_idx)).Name
                idMolecule = molecules(CInt(l_idx)).Id
                ' Types 0, 1 and 2 are tried in that order, and the first type that has products
                ' adds the node and stops the loop. Each molecule therefore gets at most one node,
                ' whose image index and Tag are that type.
                For i = 0 To 2 ' type de la molecule
                    products = vapi.GetService(Of VidalAPI.Services.ProductService).SearchByMoleculeIdAndType(idMolecule, i)
                    If products.Count > 0 Then
                        ' This key format ("C" plus the trimmed id) is the one
                        ' load_medicament_VidalAPI strips back to a number.
                        yyy = TreeView2.Nodes("c000000").Nodes.Add("C" & Trim(idMolecule), szname, i)
                        yyy.Tag = Str(i)
                        yyy.Expand()
                        products.Dispose()
                        Exit For
                    End If
                    products.Dispose()
                Next
            Next
        End If
        molecules.Dispose()
        xxx.Expand()
        TreeView2_Click(TreeView2, New System.EventArgs())
    End Sub

    '----------------------------------------------------------------------------
    ' ajoute des sous-catégories d'une classe
    '
    '----------------------------------------------------------------------------
    Sub ajouter_node_subs(ByRef l_idclass As String)
        Dim retour As String
        Dim sousClasse As Integer
        Dim ligne As String
        Dim i As Integer
        Dim type_comp As String
        Dim desc_classe As String
        Dim idclass As String
        Dim dummysort As Integer

        Dim nodex As System.Windows.Forms.TreeNode = Nothing
        Dim lc_key As String

        ligne = ""
        type_comp = True
        desc_classe = True
        idclass = True
        retour = ""
        ' Child keys are built as parent key & "_" & class id, so a nested key such as
        ' "A000001_B000002" is cut to its last 7 characters ("B000002") before the lookup.
        If Len(l_idclass) > 7 Then ' cas hiérarchie compléte
            lc_key = Microsoft.VisualBasic.Right(l_idclass, 7)
            sousClasse = TVS_gMvSmpl32Fn.VDL_sousClasse(lc_key, 2)
        Else
            sousClasse = TVS_gMvSmpl32Fn.VDL_sousClasse(l_idclass, 2)
        End If
        retour = fnszChaineOVP(sousClasse)
        ' This reply text means no subclasses, so nothing is added.
        If retour = "Pas de réponse" Then Exit Sub
        ' The reply is split on Chr(10); each line reads "label TAB type TAB class id", as ajouter_node
        ' reads it, so "Foo<tab>1<tab>A000001" gives idclass "Foo" (the node's text), type_comp "1"
        ' and the key's last part "A000001". Text after the last Chr(10) is never processed.
        For i = 1 To Len(Trim(retour))
            If Mid(retour, i, 1) <> Chr(10) Then
                ligne = ligne & Mid(retour, i, 1)
            Else
                lf_substance_OK = False

                ' Each line needs at least one tab, because the label length is the position of
                ' the first tab minus 1.
                idclass = Microsoft.VisualBasic.Left(ligne, InStr(ligne, Chr(9)) - 1) 'chr(09) = tab
                type_comp = Mid(ligne, InStr(ligne, Chr(9)) + 1, 1)
                ' Keeps everything after the second tab (the class id), then prefixes it with the
                ' parent key to form a child key that is unique along its path.
                desc_classe = Microsoft.VisualBasic.Right(ligne, Len(ligne) - InStr(InStr(ligne, Chr(9)) + 1, ligne, Chr(9)))
                desc_classe = l_idclass & "_" & desc_classe

                '-----------------------
                ' Ajout au node ayant le focus
                '-----------------------
                If Me.Tag = idclass Then
                    If TreeView2.Tag = "Principe actif" Then
                        dummysort = 1
                        lf_substance_OK = True
                    Else
                        dummysort = 5
                    End If
                Else
                    dummysort = 2
                End If

                ' The whole tree is searched for the parent key and the first match is used, so
                ' the parent node must already exist.
                nodex = TreeView2.Nodes.Find(l_idclass, True)(0).Nodes.Add(desc_classe, idclass, dummysort, dummysort)


                ' Only lines of type "1" are expanded, depth first, before the next sibling is
                ' read; the substance's own node is not expanded.
                If type_comp = "1" Then
                    If Not lf_substance_OK Then
                        ajouter_node_subs(desc_classe)
                    End If
                End If
                ligne = ""
                idclass = ""
                type_comp = ""
                desc_classe = ""
            End If
        Next
    End Sub

    Private Sub bt_fermer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Bt_fermer.Click
        Me.Close()
    End Sub

    '-------------------------------------
    Private Sub TVS_Form4_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        TreeView2.Focus()
    End Sub

    '---------------------------------------------------------------------------
    ' Fermeture de la fiche
    '---------------------------------------------------------------------------
    Private Sub TVS_Form4_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Size and position are stored at 15 times their pixel values, and TVS_Form4_Load divides
        ' them by 15 when reading them back.
        Call savesize(15 * Me.Width, 15 * Me.Height, 15 * Me.Top, 15 * Me.Left, Me.WindowState, System.Drawing.ColorTranslator.ToOle(Me.BackColor), Me.Name)
        MyBase.Dispose()
    End Sub

    Private Sub TVS_Form4_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call sub_DoubleBuffered() 'met la feuille en mode double buffering
        ' Saved geometry is applied only when the form is not maximized and g_form_max is False.
        ' Otherwise the defaults give 9870/15 = 658 by 6285/15 = 419 at top 4, left 6.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized And g_form_max = False Then
            Me.Width = GetPrivateProfileInt(Me.Name, "width", 9870, Filenameini) / 15
            Me.Height = GetPrivateProfileInt(Me.Name, "height", 6285, Filenameini) / 15
            Me.Top = GetPrivateProfileInt(Me.Name, "top", 60, Filenameini) / 15
            Me.Left = GetPrivateProfileInt(Me.Name, "left", 90, Filenameini) / 15
        End If

        'All the columns supplied on load the form
        Dim cp_cip As Object
        ListView1.Columns.Clear()
        ' The columns follow the row layout: the item text is the CIP (75 wide) and the first
        ' subitem is the pack name (230 wide).
        cp_cip = ListView1.Columns.Add("")
        cp_cip.Text = "CIP"
        cp_cip.width = 75

        Dim cp_prod As Object
        cp_prod = ListView1.Columns.Add("")
        cp_prod.Text = "Médicament"
        cp_prod.width = 230

        ListView1.Refresh()

        ' The tree is filled last, after the columns exist.
        Call load_substance_VidalAPI()
    End Sub

    '------------------------------------------------
    Private Sub TVS_Form4_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
    End Sub

    '-------------------------------------------------------------------
    ' Evènement p_clic sur un titre de rubrique
    '-------------------------------------------------------------------
    Private Sub ListView1_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Dim colonne As System.Windows.Forms.ColumnHeader = ListView1.Columns(eventArgs.Column)

        ' Each click flips the order between ascending and descending. ListView.Sorting orders
        ' rows by item text, so the CIP column decides the order whichever header is clicked.
        If ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            ListView1.Sorting = System.Windows.Forms.SortOrder.Descending
        Else
            ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If

    End Sub


    '--------------------------------------------------------------------
    ' Evènement p_clic sur un noeud
    '--------------------------------------------------------------------
    Private Sub TreeView2_NodeMouseClick(ByVal sender As Object,
       ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseClick
        Call load_medicament_VidalAPI(e)
    End Sub

    '-----------------------------------------------------------
    'sub pour acceleration du changement de onglet
    Private Sub sub_DoubleBuffered()
        'on passe la fenêtre en mode double buffering
        Dim objtype As System.Type = Me.GetType
        ' DoubleBuffered is a protected member of Control, so it is reached by reflection with
        ' NonPublic and Instance flags; the same is done for the panel, the tree and the list.
        Dim objtypeprop As System.Reflection.PropertyInfo = objtype.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        objtypeprop.SetValue(Me, True, Nothing)

        'et pareil pour tableLayoutpanel1
        Dim table_lp1 As System.Type = Me.TableLayoutPanel1.GetType
        Dim table_lp1_prop As System.Reflection.PropertyInfo = table_lp1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        table_lp1_prop.SetValue(Me.TableLayoutPanel1, True, Nothing)

        Dim treeview2_type As System.Type = TreeView2.GetType
        Dim treeview2_prop As System.Reflection.PropertyInfo = treeview2_type.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        treeview2_prop.SetValue(Me.TreeView2, True, Nothing)

        Dim listview1_type As System.Type = ListView1.GetType
        Dim listview1_prop As System.Reflection.PropertyInfo = listview1_type.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        listview1_prop.SetValue(Me.ListView1, True, Nothing)

    End Sub

    Private Sub TVS_Form4_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        TreeView2.Focus()
    End Sub

    Private Sub ListView1_Resize(sender As Object, e As EventArgs) Handles ListView1.Resize

    End Sub

    Private Sub TVS_Form4_PaddingChanged(sender As Object, e As EventArgs) Handles Me.PaddingChanged
    End Sub

    Private Sub TableLayoutPanel1_Resize(sender As Object, e As EventArgs) Handles TableLayoutPanel1.Resize
        ' The font resize runs only in maximized mode and is wrapped in Suspend/ResumeLayout, so
        ' the panel lays out once after all controls are resized.
        If g_form_max = True Then
            Me.TableLayoutPanel1.SuspendLayout() ' call SuspendLayout to disable
            Call Gere_Resize_police(Me, False)
            Me.TableLayoutPanel1.ResumeLayout()  ' call ResumeLayout to re-enable
        End If
    End Sub


    Private Sub TreeView2_Click(sender As Object, e As EventArgs) Handles TreeView2.Click

    End Sub
End Class
