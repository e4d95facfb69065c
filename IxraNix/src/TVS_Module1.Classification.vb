' Builds TreeView hierarchies from four classification services, selected by the number q_c (3,
' 24, 25 or 29), through two access paths: handle-based service functions whose returned items and
' lists are freed with explicit release calls, and the object services obtained from vapi. A
' top-level routine fetches the children of a starting id, optionally adds one node per child
' under the title node, and passes each child to a line routine that adds that child's own
' children beneath it. Every node uses the key "A" plus the trimmed id and keeps the untrimmed Str
' form of the id in Tag. The file also declares record structures, returns the executable's
' folder, and converts the checkboxes on TVS_Form2 into the shared listetypes array.
Option Strict Off
Option Explicit On

Imports VidalAPI
Imports VidalAPI.Domain
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Module TVS_Module1

    ''' <summary>
    ''' Record of string fields only; numeric-looking fields such as prix, cout_unite and
    ''' nombre_unite are held as text, so any arithmetic on them needs an explicit conversion.
    ''' </summary>
    Public Structure fiches_CIP
        Dim Code_CIP As String
        Dim description As String
        Dim code_pointeur As String
        Dim code_marche As String
        Dim nom_commercial As String
        Dim nom_réduit As String
        Dim code_hospitalier As String
        Dim code_RMO As String
        Dim code_dopant As String
        Dim code_IAM As String
        Dim Code_Forme As String
        Dim forme As String
        Dim taux As String
        Dim code_generique As String
        Dim agrement As String
        Dim duree As String
        Dim Liste As String
        Dim nondocu1 As String
        Dim prix As String
        Dim cout_unite As String
        Dim ODS As String
        Dim nondocu2 As String
        Dim nombre_unite As String
        Dim nom_unite As String
        Dim abstrat1 As String
        Dim abstrat2 As String
        Dim mono1 As String
        Dim mono2 As String
        Dim mono3 As String
        Dim famille1 As String
        Dim famille2 As String
        Dim famille3 As String
        Dim nom_lab As String
        Dim Dosage As String
        Dim code_compo As String
        Dim code_produit As String
        Dim prescription As String
    End Structure

    ''' <summary>
    ''' Mixes types: idgroupe is an Integer, the four code*s fields are Short, and the rest are
    ''' strings.
    ''' </summary>
    Public Structure fiches_DCI
        Dim idgroupe As Integer
        Dim codegroupe As String
        Dim dcigen As String
        Dim intitulegroupe As String
        Dim Dosage As String
        Dim forme As String
        Dim Voie As String
        Dim codeEENs As Short
        Dim codeIndics As Short
        Dim codeCLs As Short
        Dim codeIAMs As Short
    End Structure

    ''' <summary>
    ''' Pairs a code with its label text, kept under the field name lidelle as spelled.
    ''' </summary>
    Public Structure liste_codes_contreindic
        Dim Code As String
        Dim lidelle As String
    End Structure

    Public Structure liste_iam
        Dim rang As String
        Dim Texte As String
        Dim Classe As String
        Dim Niveau As String
        Dim risque As String
        Dim Conduite As String
    End Structure

    ''' <summary>
    ''' Holds paired fields for two items (CIP1/CIP2, Libelle1/Libelle2, Classe1/Classe2,
    ''' IdClasse1/IdClasse2) plus the single Niveau, Nature and Conduite values that apply to the
    ''' pair.
    ''' </summary>
    Public Structure liste_iam2a
        Dim CIP1 As String
        Dim CIP2 As String
        Dim Libelle1 As String
        Dim Libelle2 As String
        Dim Niveau As String
        Dim Classe1 As String
        Dim Classe2 As String
        Dim Nature As String
        Dim Conduite As String
        Dim IdClasse1 As String
        Dim IdClasse2 As String
    End Structure

    ''' <summary>
    ''' Filled by nv_charge_listetypes; index 0 is never assigned there, so the selected types
    ''' occupy indices 1 through the upper bound.
    ''' </summary>
    Public listetypes() As VidalAPI.Domain.ProductType

    ''' <summary>
    ''' Fills the tree through the handle-based service functions. When clezero is 0 the tree is
    ''' rebuilt from scratch and the children of parent id 0 are loaded; otherwise nothing is
    ''' cleared, the item with id clezero is looked up, and its children are added to the existing
    ''' tree. Each child is then handed to nv_charger_ligne_classification, which adds the next
    ''' level below it.
    ''' </summary>
    Public Sub nv_charger_classification(ByRef l_TreeVieew As TreeView, ByVal q_c As Long, ByVal l_Img As Long, ByVal l_titre As String, ByVal clezero As Long, ByVal ajouternodeprincipal As Boolean)
        Dim newnode As TreeNode = Nothing
        Dim LibClasseFille As String
        Dim codeclassefille As Long
        Dim codeclassefilleparent As Long
        Dim CodeSous As String

        ' Hidden while nodes are added and shown again at the end; a nonzero clezero leaves
        ' existing nodes and visibility untouched, so the title node must already exist if
        ' ajouternodeprincipal is True.
        If clezero = 0 Then
            l_TreeVieew.Nodes.Clear()
            l_TreeVieew.Visible = False
            ' When clezero is 0 this title node is also what newnode holds if ajouternodeprincipal
            ' is False, so children are then attached directly beneath the title.
            newnode = l_TreeVieew.Nodes.Add(l_titre, l_titre, CInt(l_Img))
        End If

        ' A q_c other than 3, 24, 25 or 29 matches no case, leaving at most the title node before
        ' the tree is made visible.
        Select Case q_c

            Case 3

                ' Only the Id of the looked-up item is kept, so its handle is released
                ' immediately; the Id then serves as the parent for the child query.
                If clezero <> 0 Then
                    Dim vidal As newvidalModule1_declaration.Vidal
                    vidal = VidalService_searchById(VIDALAPI, clezero)
                    codeclassefilleparent = Vidal_getId(vidal)
                    Vidal_release(vidal)
                Else
                    codeclassefilleparent = 0
                End If

                Dim list As newvidalModule1_declaration.VidalList
                list = VidalService_getChildren(VIDALAPI, codeclassefilleparent)

                Dim nbclasses As Long
                nbclasses = VidalList_getCount(list)
                Dim i As Long
                ' When getCount returns 0 the upper bound is -1 and the loop body is skipped,
                ' adding nothing.
                For i = 0 To nbclasses - 1
                    Dim vidal As newvidalModule1_declaration.Vidal
                    vidal = VidalList_getItem(list, i)
                    LibClasseFille = Vidal_getName(vidal)
                    codeclassefille = Vidal_getId(vidal)
                    CodeSous = Vidal_getCode(vidal)

                    If ajouternodeprincipal = True Then
                        ' Str puts a leading space before a positive number and Trim removes it,
                        ' so id 42 gives key "A42"; the Nodes(l_titre) lookup finds the title node
                        ' by its key.
                        newnode = l_TreeVieew.Nodes(l_titre).Nodes.Add("A" & Trim(Str(codeclassefille)), LibClasseFille, CInt(l_Img))
                        ' Tag keeps Str's untrimmed form, so id 42 is stored as " 42", with the
                        ' leading space.
                        newnode.Tag = Str(codeclassefille)
                    End If
                    ' newnode is passed as the parent for the next level, so the line routine
                    ' attaches that child's children beneath it.
                    nv_charger_ligne_classification(l_TreeVieew, newnode, l_titre, q_c, LibClasseFille, codeclassefille, CInt(l_Img))
                    ' Released only after the call above has finished with this child's id and
                    ' name.
                    Vidal_release(vidal)
                Next
                ' The list is released after the loop because every item handle came from it.
                VidalList_release(list)

            ' Same steps as case 3, using the Semp functions.
            Case 24

                If clezero <> 0 Then
                    Dim vidal As newvidalmodule2.Semp
                    vidal = SempService_searchById(VIDALAPI, clezero)
                    codeclassefilleparent = Semp_getId(vidal)
                    Semp_release(vidal)
                Else
                    codeclassefilleparent = 0
                End If

                Dim list As newvidalmodule2.SempList
                list = SempService_getChildren(VIDALAPI, codeclassefilleparent)

                Dim nbclasses As Long
                nbclasses = SempList_getCount(list)
                Dim i As Long
                For i = 0 To nbclasses - 1
                    Dim vidal As newvidalmodule2.Semp
                    vidal = SempList_getItem(list, i)
                    LibClasseFille = Semp_getName(vidal)
                    codeclassefille = Semp_getId(vidal)
                    CodeSous = Semp_getCode(vidal)

                    If ajouternodeprincipal = True Then
                        newnode = l_TreeVieew.Nodes(l_titre).Nodes.Add("A" & Trim(Str(codeclassefille)), LibClasseFille, CInt(l_Img))
                        newnode.Tag = Str(codeclassefille)
                    End If
                    nv_charger_ligne_classification(l_TreeVieew, newnode, l_titre, q_c, LibClasseFille, codeclassefille, CInt(l_Img))
                    Semp_release(vidal)
                Next
                SempList_release(list)

            ' Same steps as case 3, using the Saumon functions.
            Case 25

                If clezero <> 0 Then
                    Dim vidal As newvidalmodule2.Saumon
                    vidal = SaumonService_searchById(VIDALAPI, clezero)
                    codeclassefilleparent = Saumon_getId(vidal)
                    Saumon_release(vidal)
                Else
                    codeclassefilleparent = 0
                End If

                Dim list As newvidalmodule2.SaumonList
                list = SaumonService_getChildren(VIDALAPI, codeclassefilleparent)

                Dim nbclasses As Long
                nbclasses = SaumonList_getCount(list)
                Dim i As Long
                For i = 0 To nbclasses - 1
                    Dim vidal As newvidalmodule2.Saumon
                    vidal = SaumonList_getItem(list, i)
                    LibClasseFille = Saumon_getName(vidal)
                    codeclassefille = Saumon_getId(vidal)
                    CodeSous = Saumon_getCode(vidal)

                    If ajouternodeprincipal = True Then
                        newnode = l_TreeVieew.Nodes(l_titre).Nodes.Add("A" & Trim(Str(codeclassefille)), LibClasseFille, CInt(l_Img))
                        newnode.Tag = Str(codeclassefille)
                    End If
                    nv_charger_ligne_classification(l_TreeVieew, newnode, l_titre, q_c, LibClasseFille, codeclassefille, CInt(l_Img))
                    Saumon_release(vidal)
                Next
                SaumonList_release(list)

            ' Same steps as case 3, using the Cim10 functions, except that the node label also
            ' shows the item's code.
            Case 29

                If clezero <> 0 Then
                    Dim vidal As newvidalmodule2.CIM10
                    vidal = Cim10Service_searchById(VIDALAPI, clezero)
                    codeclassefilleparent = Cim10_getId(vidal)
                    Cim10_release(vidal)
                Else
                    codeclassefilleparent = 0
                End If

                Dim list As newvidalmodule2.Cim10List
                list = Cim10Service_getChildren(VIDALAPI, codeclassefilleparent)

                Dim nbclasses As Long
                nbclasses = Cim10List_getCount(list)
                Dim i As Long
                For i = 0 To nbclasses - 1
                    Dim vidal As newvidalmodule2.CIM10
                    vidal = Cim10List_getItem(list, i)
                    LibClasseFille = Cim10_getName(vidal)
                    codeclassefille = Cim10_getId(vidal)
                    CodeSous = Cim10_getCode(vidal)

                    If ajouternodeprincipal = True Then
                        ' The label drops the code's last character and adds the name: a code
                        ' "K12X" with name N gives "K12 : N". A code with no characters would pass
                        ' -1 to Left, so each code must have at least one character.
                        newnode = l_TreeVieew.Nodes(l_titre).Nodes.Add("A" & Trim(Str(codeclassefille)), Left(CodeSous, Len(CodeSous) - 1) + " : " + LibClasseFille, CInt(l_Img))
                        newnode.Tag = Str(codeclassefille)
                    End If
                    nv_charger_ligne_classification(l_TreeVieew, newnode, l_titre, q_c, LibClasseFille, codeclassefille, CInt(l_Img))
                    Cim10_release(vidal)
                Next
                Cim10List_release(list)

        End Select
        l_TreeVieew.Visible = True
        ' Expands whichever node sits at index 0, which requires the tree to hold at least one
        ' root node.
        l_TreeVieew.Nodes(0).Expand()
    End Sub

    ''' <summary>
    ''' Same flow and node layout as nv_charger_classification, but uses the typed services from
    ''' vapi and the item properties, and hands each child to
    ''' nv_charger_ligne_classification_VidalAPI.
    ''' </summary>
    Public Sub nv_charger_classification_VidalAPI(ByRef l_TreeVieew As TreeView, ByVal q_c As Long, ByVal l_Img As Long, ByVal l_titre As String, ByVal clezero As Long, ByVal ajouternodeprincipal As Boolean)
        Dim newnode As TreeNode = Nothing
        Dim LibClasseFille As String
        Dim codeclassefille As Long
        Dim codeclassefilleparent As Long
        Dim CodeSous As String

        If clezero = 0 Then
            l_TreeVieew.Nodes.Clear()
            l_TreeVieew.Visible = False
            newnode = l_TreeVieew.Nodes.Add(l_titre, l_titre, CInt(l_Img))
        End If

        Select Case q_c

            Case 3

                If clezero <> 0 Then
                    Dim vidal As VidalAPI.Domain.Vidal
                    ' The looked-up item supplies only its Id, which becomes the parent for
                    ' GetChildren.
                    vidal = vapi.GetService(Of VidalAPI.Services.VidalService).SearchById(clezero)
                    codeclassefilleparent = vidal.Id
                Else
                    codeclassefilleparent = 0
                End If

                Dim list As VidalAPI.Domain.VidalList
                list = vapi.GetService(Of VidalAPI.Services.VidalService).GetChildren(codeclassefilleparent)

                Dim nbclasses As Long
                nbclasses = list.Count
                Dim i As Long
                For i = 0 To nbclasses - 1
                    ' Name, Id and Code are read through the list's indexer, so there are no
                    ' per-item handles to release in this variant.
                    LibClasseFille = list(i).Name
                    codeclassefille = list(i).Id
                    CodeSous = list(i).Code

                    If ajouternodeprincipal = True Then
                        newnode = l_TreeVieew.Nodes(l_titre).Nodes.Add("A" & Trim(Str(codeclassefille)), LibClasseFille, CInt(l_Img))
                        newnode.Tag = Str(codeclassefille)
                    End If
                    nv_charger_ligne_classification_VidalAPI(l_TreeVieew, newnode, l_titre, q_c, LibClasseFille, codeclassefille, CInt(l_Img))
                Next

            Case 24

                If clezero <> 0 Then
                    Dim vidal As VidalAPI.Domain.Semp
                    vidal = vapi.GetService(Of VidalAPI.Services.SempService).SearchById(clezero)
                    codeclassefilleparent = vidal.Id
                    ' Disposed as soon as its Id has been copied into codeclassefilleparent.
                    vidal.Dispose()
                Else
                    codeclassefilleparent = 0
                End If

                Dim list As VidalAPI.Domain.SempList
                list = vapi.GetService(Of VidalAPI.Services.SempService).GetChildren(codeclassefilleparent)

                Dim nbclasses As Long
                nbclasses = list.Count
                Dim i As Long
                For i = 0 To nbclasses - 1
                    LibClasseFille = list(i).Name
                    codeclassefille = list(i).Id
                    CodeSous = list(i).Code

                    If ajouternodeprincipal = True Then
                        newnode = l_TreeVieew.Nodes(l_titre).Nodes.Add("A" & Trim(Str(codeclassefille)), LibClasseFille, CInt(l_Img))
                        newnode.Tag = Str(codeclassefille)
                    End If
                    nv_charger_ligne_classification_VidalAPI(l_TreeVieew, newnode, l_titre, q_c, LibClasseFille, codeclassefille, CInt(l_Img))
                Next
                ' Disposed only after the loop, because the loop and the nested calls read items
                ' from it by index.
                list.Dispose()

            Case 25

                If clezero <> 0 Then
                    Dim vidal As VidalAPI.Domain.Saumon
                    vidal = vapi.GetService(Of VidalAPI.Services.SaumonService).SearchById(clezero)
                    codeclassefilleparent = vidal.Id
                    vidal.Dispose()
                Else
                    codeclassefilleparent = 0
                End If

                Dim list As VidalAPI.Domain.SaumonList
                list = vapi.GetService(Of VidalAPI.Services.SaumonService).GetChildren(codeclassefilleparent)

                Dim nbclasses As Long
                nbclasses = list.Count
                Dim i As Long
                For i = 0 To nbclasses - 1
                    LibClasseFille = list(i).Name
                    codeclassefille = list(i).Id
                    CodeSous = list(i).Code

                    If ajouternodeprincipal = True Then
                        newnode = l_TreeVieew.Nodes(l_titre).Nodes.Add("A" & Trim(Str(codeclassefille)), LibClasseFille, CInt(l_Img))
                        newnode.Tag = Str(codeclassefille)
                    End If
                    nv_charger_ligne_classification_VidalAPI(l_TreeVieew, newnode, l_titre, q_c, LibClasseFille, codeclassefille, CInt(l_Img))
                Next
                list.Dispose()

            Case 29

                If clezero <> 0 Then
                    Dim vidal As VidalAPI.Domain.Cim10
                    vidal = vapi.GetService(Of VidalAPI.Services.Cim10Service).SearchById(clezero)
                    codeclassefilleparent = vidal.Id
                    vidal.Dispose()
                Else
                    codeclassefilleparent = 0
                End If

                Dim list As VidalAPI.Domain.Cim10List
                list = vapi.GetService(Of VidalAPI.Services.Cim10Service).GetChildren(codeclassefilleparent)

                Dim nbclasses As Long
                nbclasses = list.Count
                Dim i As Long
                For i = 0 To nbclasses - 1
                    LibClasseFille = list(i).Name
                    codeclassefille = list(i).Id
                    CodeSous = list(i).Code

                    If ajouternodeprincipal = True Then
                        ' Same label rule as case 29 of the handle-based routine: last character
                        ' of the code dropped, then " : " and the name.
                        newnode = l_TreeVieew.Nodes(l_titre).Nodes.Add("A" & Trim(Str(codeclassefille)), Left(CodeSous, Len(CodeSous) - 1) + " : " + LibClasseFille, CInt(l_Img))
                        newnode.Tag = Str(codeclassefille)
                    End If
                    nv_charger_ligne_classification_VidalAPI(l_TreeVieew, newnode, l_titre, q_c, LibClasseFille, codeclassefille, CInt(l_Img))
                Next
                list.Dispose()

        End Select
        l_TreeVieew.Visible = True
        l_TreeVieew.Nodes(0).Expand()
    End Sub

    ''' <summary>
    ''' Adds every descendant of the item with id vid beneath l_treenode by calling itself for each
    ''' child it adds. The recursion continues down until GetChildren returns an empty list, so for
    ''' all four values of q_c the whole subtree is loaded. Unlike the top level, labels here are
    ''' the names alone, including for case 29.
    ''' </summary>
    Public Sub nv_charger_ligne_classification_VidalAPI(ByRef l_TreeVieew As TreeView, ByRef l_treenode As TreeNode, ByVal l_titre As String, ByVal q_c As Long, ByVal vname As String, ByVal vid As Long, ByVal l_Img As Long)

        Select Case q_c

            Case 3

                Dim listdet As VidalAPI.Domain.VidalList
                listdet = vapi.GetService(Of VidalAPI.Services.VidalService).GetChildren(vid)

                Dim nbclassesdet As Long
                nbclassesdet = listdet.Count
                Dim i As Long
                For i = 0 To nbclassesdet - 1
                    Dim detiletitre As String
                    detiletitre = listdet(i).Name
                    Dim detilecodfille As Long
                    detilecodfille = listdet(i).Id
                    Dim newnode As TreeNode
                    ' Children are added to the node that was passed in rather than to the tree
                    ' root, so each level nests under its parent.
                    newnode = l_treenode.Nodes.Add("A" & Trim(Str(detilecodfille)), detiletitre, CInt(l_Img))
                    newnode.Tag = Str(detilecodfille)
                    ' The new node becomes the parent for the next level; depth is limited only by
                    ' the depth of the hierarchy the service returns.
                    nv_charger_ligne_classification_VidalAPI(l_TreeVieew, newnode, l_titre, q_c, detiletitre, detilecodfille, CInt(l_Img))
                Next

            Case 24

                Dim listdet As VidalAPI.Domain.SempList
                listdet = vapi.GetService(Of VidalAPI.Services.SempService).GetChildren(vid)

                Dim nbclassesdet As Long
                nbclassesdet = listdet.Count
                Dim i As Long
                For i = 0 To nbclassesdet - 1
                    Dim detiletitre As String
                    detiletitre = listdet(i).Name
                    Dim detilecodfille As Long
                    detilecodfille = listdet(i).Id
                    Dim newnode As TreeNode
                    newnode = l_treenode.Nodes.Add("A" & Trim(Str(detilecodfille)), detiletitre, CInt(l_Img))
                    newnode.Tag = Str(detilecodfille)
                    nv_charger_ligne_classification_VidalAPI(l_TreeVieew, newnode, l_titre, q_c, detiletitre, detilecodfille, CInt(l_Img))
                Next

            Case 25

                Dim listdet As VidalAPI.Domain.SaumonList
                listdet = vapi.GetService(Of VidalAPI.Services.SaumonService).GetChildren(vid)

                Dim nbclassesdet As Long
                nbclassesdet = listdet.Count
                Dim i As Long
                For i = 0 To nbclassesdet - 1
                    Dim detiletitre As String
                    detiletitre = listdet(i).Name
                    Dim detilecodfille As Long
                    detilecodfille = listdet(i).Id
                    Dim newnode As TreeNode
                    newnode = l_treenode.Nodes.Add("A" & Trim(Str(detilecodfille)), detiletitre, CInt(l_Img))
                    newnode.Tag = Str(detilecodfille)
                    nv_charger_ligne_classification_VidalAPI(l_TreeVieew, newnode, l_titre, q_c, detiletitre, detilecodfille, CInt(l_Img))
                Next

            Case 29

                Dim listdet As VidalAPI.Domain.Cim10List
                listdet = vapi.GetService(Of VidalAPI.Services.Cim10Service).GetChildren(vid)

                Dim nbclassesdet As Long
                nbclassesdet = listdet.Count
                Dim i As Long
                For i = 0 To nbclassesdet - 1
                    Dim detiletitre As String
                    detiletitre = listdet(i).Name
                    Dim detilecodfille As Long
                    detilecodfille = listdet(i).Id
                    Dim newnode As TreeNode
                    newnode = l_treenode.Nodes.Add("A" & Trim(Str(detilecodfille)), detiletitre, CInt(l_Img))
                    newnode.Tag = Str(detilecodfille)
                    nv_charger_ligne_classification_VidalAPI(l_TreeVieew, newnode, l_titre, q_c, detiletitre, detilecodfille, CInt(l_Img))
                Next

        End Select
    End Sub

    ''' <summary>
    ''' Handle-based counterpart of nv_charger_ligne_classification_VidalAPI. Only case 3 calls
    ''' itself and so loads the full subtree; cases 24, 25 and 29 add the direct children of vid and
    ''' stop, giving those trees two levels below the title.
    ''' </summary>
    Public Sub nv_charger_ligne_classification(ByRef l_TreeVieew As TreeView, ByRef l_treenode As TreeNode, ByVal l_titre As String, ByVal q_c As Long, ByVal vname As String, ByVal vid As Long, ByVal l_Img As Long)

        Select Case q_c

            Case 3

                Dim listdet As newvidalModule1_declaration.VidalList
                listdet = VidalService_getChildren(VIDALAPI, vid)

                Dim nbclassesdet As Long
                nbclassesdet = VidalList_getCount(listdet)
                Dim i As Long
                For i = 0 To nbclassesdet - 1
                    Dim vidal As newvidalModule1_declaration.Vidal
                    vidal = VidalList_getItem(listdet, i)
                    Dim detiletitre As String
                    detiletitre = Vidal_getName(vidal)
                    Dim detilecodfille As Long
                    detilecodfille = Vidal_getId(vidal)
                    Dim newnode As TreeNode
                    ' Same key and Tag rule as the top level: id 7 gives key "A7" and Tag " 7".
                    newnode = l_treenode.Nodes.Add("A" & Trim(Str(detilecodfille)), detiletitre, CInt(l_Img))
                    newnode.Tag = Str(detilecodfille)
                    ' Runs before the release below, so this item's handle stays open while its
                    ' whole subtree is being built.
                    nv_charger_ligne_classification(l_TreeVieew, newnode, l_titre, q_c, detiletitre, detilecodfille, CInt(l_Img))
                    Vidal_release(vidal)
                Next
                ' Released after the loop, once every item taken from it has been released.
                VidalList_release(listdet)

            Case 24

                Dim listdet As newvidalmodule2.SempList
                listdet = SempService_getChildren(VIDALAPI, vid)

                Dim nbclassesdet As Long
                nbclassesdet = SempList_getCount(listdet)
                Dim i As Long
                For i = 0 To nbclassesdet - 1
                    Dim vidal As newvidalmodule2.Semp
                    vidal = SempList_getItem(listdet, i)
                    Dim detiletitre As String
                    detiletitre = Semp_getName(vidal)
                    Dim detilecodfille As Long
                    detilecodfille = Semp_getId(vidal)
                    Dim newnode As TreeNode
                    ' No recursive call in this case, so nodes added here are leaves.
                    newnode = l_treenode.Nodes.Add("A" & Trim(Str(detilecodfille)), detiletitre, CInt(l_Img))
                    newnode.Tag = Str(detilecodfille)
                    Semp_release(vidal)
                Next
                SempList_release(listdet)

            Case 25

                Dim listdet As newvidalmodule2.SaumonList
                listdet = SaumonService_getChildren(VIDALAPI, vid)

                Dim nbclassesdet As Long
                nbclassesdet = SaumonList_getCount(listdet)
                Dim i As Long
                For i = 0 To nbclassesdet - 1
                    Dim vidal As newvidalmodule2.Saumon
                    vidal = SaumonList_getItem(listdet, i)
                    Dim detiletitre As String
                    detiletitre = Saumon_getName(vidal)
                    Dim detilecodfille As Long
                    detilecodfille = Saumon_getId(vidal)
                    Dim newnode As TreeNode
                    newnode = l_treenode.Nodes.Add("A" & Trim(Str(detilecodfille)), detiletitre, CInt(l_Img))
                    newnode.Tag = Str(detilecodfille)
                    Saumon_release(vidal)
                Next
                SaumonList_release(listdet)

            Case 29

                Dim listdet As newvidalmodule2.Cim10List
                listdet = Cim10Service_getChildren(VIDALAPI, vid)

                Dim nbclassesdet As Long
                nbclassesdet = Cim10List_getCount(listdet)
                Dim i As Long
                For i = 0 To nbclassesdet - 1
                    Dim vidal As newvidalmodule2.CIM10
                    vidal = Cim10List_getItem(listdet, i)
                    Dim detiletitre As String
                    detiletitre = Cim10_getName(vidal)
                    Dim detilecodfille As Long
                    detilecodfille = Cim10_getId(vidal)
                    Dim detilesous As String = Cim10_getCode(vidal)
                    Dim newnode As TreeNode
                    ' Uses the code-prefixed label, like the top level of case 29: code "K12X"
                    ' with name N gives "K12 : N", and the code must be at least one character
                    ' long.
                    newnode = l_treenode.Nodes.Add("A" & Trim(Str(detilecodfille)), Left(detilesous, Len(detilesous) - 1) + " : " + detiletitre, CInt(l_Img))
                    newnode.Tag = Str(detilecodfille)
                    Cim10_release(vidal)
                Next
                Cim10List_release(listdet)

        End Select
    End Sub

    ''' <summary>
    ''' Cuts Application.ExecutablePath at its last backslash: "C:\dir\prog.exe" gives "C:\dir\"
    ''' when EndWithBackSlach is True and "C:\dir" when it is False.
    ''' </summary>
    Public Function AppPath(ByVal EndWithBackSlach As Boolean) As String
        Dim pa As String = Application.ExecutablePath
        If EndWithBackSlach = True Then
            ' LastIndexOf plus one keeps the backslash inside the substring.
            Return pa.Substring(0, pa.LastIndexOf("\") + 1)
        Else
            Return pa.Substring(0, pa.LastIndexOf("\"))
        End If

    End Function

    ''' <summary>
    ''' Rebuilds listetypes from the seven checkboxes on TVS_Form2, checked in a fixed order, and
    ''' appends one ProductType for each box that is ticked.
    ''' </summary>
    Public Sub nv_charge_listetypes()
        ' Resets the array to a single slot at index 0, which is never filled; with no box ticked
        ' the array stays at that length of 1.
        ReDim listetypes(0)
        Dim nb As Long = 0
        If TVS_Form2._Check1_0.Checked = True Then
            ' nb is both the count of ticked boxes so far and the array's upper bound: with boxes
            ' 0 and 3 ticked the array ends at length 3, with Drug at 1 and Parapharmacy at 2.
            nb = nb + 1
            ' Preserve keeps the entries already written while adding one slot per ticked box.
            ReDim Preserve listetypes(nb)
            listetypes(nb) = Global.VidalAPI.Domain.ProductType.Drug
        End If
        If TVS_Form2._Check1_1.Checked = True Then
            nb = nb + 1
            ReDim Preserve listetypes(nb)
            listetypes(nb) = Global.VidalAPI.Domain.ProductType.Cosmetic
        End If
        If TVS_Form2._Check1_2.Checked = True Then
            nb = nb + 1
            ReDim Preserve listetypes(nb)
            listetypes(nb) = Global.VidalAPI.Domain.ProductType.Injectable
        End If
        If TVS_Form2._Check1_3.Checked = True Then
            nb = nb + 1
            ReDim Preserve listetypes(nb)
            listetypes(nb) = Global.VidalAPI.Domain.ProductType.Parapharmacy
        End If
        If TVS_Form2._Check1_4.Checked = True Then
            nb = nb + 1
            ReDim Preserve listetypes(nb)
            listetypes(nb) = Global.VidalAPI.Domain.ProductType.Medical_Device
        End If
        If TVS_Form2._Check1_5.Checked = True Then
            nb = nb + 1
            ReDim Preserve listetypes(nb)
            listetypes(nb) = Global.VidalAPI.Domain.ProductType.Salon
        End If
        If TVS_Form2._Check1_6.Checked = True Then
            nb = nb + 1
            ReDim Preserve listetypes(nb)
            listetypes(nb) = Global.VidalAPI.Domain.ProductType.Els
        End If
    End Sub

End Module
