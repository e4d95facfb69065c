' Fills the tabs of TVS_Form2 for one product, which is identified by its CIP code. Most loaders
' resolve the pack through vapi's PackService, query a product-level VidalAPI service to fill a
' list or tree, and then hand the pack's document list to nv_chg_mono_VidalAPI for one or more web
' browser controls. The older helpers take an integer handle from an HMK_ or VDL_ call, turn it
' into text with fnszChaineOVP, and split that text on line feeds and tabs. vapi must be assigned
' before any loader runs. The interaction loader keeps array_liste_iam in step with the nodes it
' adds to TreeView2.
Imports VidalAPI
Imports VidalAPI.Domain
Imports VidalAPI.Services


Partial Module TVS_Module1
    ''' <summary>
    ''' Module-level pack that the indications, monographie, posologie and RMO loaders overwrite.
    ''' The other loaders declare a local pack that hides this one, so they leave it unchanged.
    ''' </summary>
    Public pack As Domain.Pack
    ''' <summary>
    ''' Service entry point for every *_VidalAPI loader. All of them call GetService on it without a
    ''' check, so it must be set first.
    ''' </summary>
    Public vapi As ProductLine
    ''' <summary>
    ''' Rebuilt by charger_onglet_IAM_VidalAPI with entries starting at index 1. Element 0 exists
    ''' after ReDim but is never written.
    ''' </summary>
    Public array_liste_iam() As liste_iam
    ''' <summary>
    ''' Resolves a class id to a VDL_sousClasse handle, reads the reply through fnszChaineOVP, and
    ''' walks it one line at a time. Each line is split at its first two tabs into c_cnc, code and
    ''' idclass.
    ''' </summary>
    Sub ajouter_node(ByVal l_idclass As String, ByRef l_TreeVieew As TreeView, ByVal Q_C As Integer, ByVal l_Img As Integer)
        Dim i_ParentCnt As Integer
        Dim l_chaine, s_chaine As String
        Dim ligne As String = True
        Dim c_cnc As String = ""
        Dim idclass As String = ""
        Dim code As String = ""
        Dim ens_code As String = ""
        Dim s_newChaine As String = ""
        Dim i_pos, i_pos2, i_posfind As Integer
        Dim borne As Short
        Dim tata As String

        ' A bare "#" means the root and is sent as an empty class id. A "#" prefix is stripped, so
        ' "#C01" is queried as "C01".
        If l_idclass = "#" Then
            tata = ""
            i_ParentCnt = VDL_sousClasse(tata, Q_C)
        Else
            If Left(l_idclass, 1) = "#" Then
                tata = Right(l_idclass, Len(l_idclass) - 1)
                i_ParentCnt = VDL_sousClasse(tata, Q_C)
            Else
                i_ParentCnt = VDL_sousClasse(l_idclass, Q_C)
            End If
        End If
        ' Ajoute les cnc appartenant à l'idclass
        l_chaine = fnszChaineOVP(i_ParentCnt)

        ' Either of the two reply strings ends the sub before any parsing is done.
        If l_chaine = "Pas de réponse" Then
            Exit Sub
        End If
        If l_chaine = "Fin d'exploitation." Then
            Exit Sub
        End If

        s_chaine = l_chaine
        ' The loop only advances when each line, the last one included, ends with a line feed.
        ' borne is the position of that feed, and everything after it becomes the remaining text.
        Do While s_chaine <> ""
            borne = InStr(s_chaine, Chr(10))

            ligne = Left(s_chaine, borne)

            s_chaine = Right(s_chaine, Len(s_chaine) - borne)
            i_posfind = InStr(ligne, Chr(9))
            c_cnc = Left(ligne, i_posfind)
            s_newChaine = Right(ligne, Len(ligne) - i_posfind)
            i_posfind = InStr(s_newChaine, Chr(9))
            code = Left(s_newChaine, i_posfind)
            s_newChaine = Right(s_newChaine, Len(s_newChaine) - i_posfind)
            idclass = s_newChaine

            ' For Q_C 29 the label carries its class id in front, for example "C01 : name".
            If Q_C = 29 Then
                c_cnc = idclass + " : " + c_cnc
            End If
            ' Every Q_C except 3 stores the id in the "#" form that the top of this sub strips off
            ' again.
            If Q_C <> 3 Then
                idclass = "#" + idclass
            End If
            If code = "1" Then
            End If
            ligne = ""

        Loop
    End Sub

    ''' <summary>
    ''' Turns l_srtr into a handle with HMK_GIToIndic and parses the reply as "label&lt;TAB&gt;id"
    ''' lines. For each id it runs a second lookup and keeps the first line of that answer in code.
    ''' </summary>
    Public Sub ajouter_node_indic(ByVal l_srtr As String, ByRef l_TreeVieew As TreeView)

        Dim i_ValeurRetour As Integer
        Dim l_chaine, s_chaine As String
        Dim ligne As String = True
        Dim c_cnc As String = ""
        Dim idclass As String = ""
        Dim code As String = ""
        Dim ens_code As String = ""
        Dim s_newChaine As String = ""
        Dim i_pos, i_posfind As Integer

        i_ValeurRetour = HMK_GIToIndic(l_srtr)
        ' Ajoute les cnc appartenant à l'idclass
        l_chaine = fnszChaineOVP(i_ValeurRetour)
        If l_chaine = "Pas de réponse" Then
            Exit Sub
        End If

        ' The loop runs on this copy, so reusing l_chaine for the per-line lookup further down
        ' does not disturb the iteration.
        s_chaine = l_chaine
        Do While s_chaine <> ""
            Dim tmp_chaine As String
            Dim borne As Short
            borne = InStr(s_chaine, Chr(10))
            ' Unlike ajouter_node, this uses borne - 1 and i_posfind - 1, so the line feed and the
            ' tab are left out of ligne and c_cnc.
            ligne = Left(s_chaine, borne - 1)

            s_chaine = Right(s_chaine, Len(s_chaine) - borne)
            i_posfind = InStr(ligne, Chr(9))
            c_cnc = Left(ligne, i_posfind - 1)
            tmp_chaine = Right(ligne, Len(ligne) - i_posfind)
            idclass = tmp_chaine
            ' One extra service round trip per parsed line. A "Pas de réponse" answer leaves code
            ' unchanged for that line.
            i_ValeurRetour = HMK_GIToIndic(idclass)
            l_chaine = fnszChaineOVP(i_ValeurRetour)
            If l_chaine <> "Pas de réponse" Then
                borne = InStr(l_chaine, Chr(10))
                code = Left(l_chaine, borne - 1)

                tmp_chaine = Right(l_chaine, Len(l_chaine) - borne)
                If tmp_chaine <> "" Then
                End If
            End If
            ligne = ""
        Loop
        ' The tree is made visible even when the first reply was empty and nothing was parsed.
        l_TreeVieew.Visible = True

    End Sub

    ''' <summary>
    ''' Clears the tree and probes the root level of classification Q_C. It then fills the tree from
    ''' the root through ajouter_node. On an empty root reply the tree stays cleared and its
    ''' visibility is left as it was.
    ''' </summary>
    Public Sub charger_classification(ByRef l_TreeVieew As TreeView, ByVal Q_C As Integer, ByVal l_Img As Integer, ByVal l_titre As String)
        l_TreeVieew.Nodes.Clear()
        Dim i_ValeurRetour As Integer
        Dim l_chaine As String
        Dim l_idclass As String
        Dim tata As String = ""

        i_ValeurRetour = VDL_sousClasse(tata, Q_C)
        l_chaine = fnszChaineOVP(i_ValeurRetour)
        If l_chaine = "Pas de réponse" Then
            Exit Sub
        End If

        ' The tree stays hidden until ajouter_node returns, and is shown again afterwards.
        l_TreeVieew.Visible = False

        ' Q_C 3 starts from the literal root id "C00000". Every other classification starts from
        ' "#", which ajouter_node maps to an empty id.
        If Q_C <> 3 Then
            l_idclass = "#"
        Else
            l_idclass = "C00000"
        End If
        ajouter_node(l_idclass, l_TreeVieew, Q_C, l_Img)

        l_TreeVieew.Visible = True
    End Sub
    ''' <summary>
    ''' Charge l'onglet info générales
    ''' </summary>
    ''' <param name="l_cip">identifiant produit</param>
    ''' <remarks></remarks>
    Public Sub charger_onglet_infogenerales_VidalAPI(ByVal l_cip As String)

        'Si une erreur survient on abandonne
        On Error GoTo ERROR1

        'Charge les infos générales
        TVS_Form2.Label_cip.Text = fiche_cip.Code_CIP
        ' These labels come from the module-level fiche_cip, which must already describe this
        ' product. l_cip is only used further down for the VidalAPI lookup.
        TVS_Form2.Label_designation.Text = fiche_cip.description
        TVS_Form2.label_nomcommercial.Text = fiche_cip.nom_commercial
        TVS_Form2.Label_laboratoire.Text = fiche_cip.nom_lab
        TVS_Form2.Label_cip.Text = fiche_cip.Code_CIP
        TVS_Form2.Label_formegalenique.Text = fiche_cip.forme
        TVS_Form2.Label_taux.Text = fiche_cip.taux
        TVS_Form2.Label_agrement.Text = fiche_cip.agrement
        TVS_Form2.Label_liste.Text = ""

        'Affiche ou non les infos sur l'hospitalisation
        If fiche_cip.code_hospitalier = "HOP" Then
            TVS_Form2.Label_HOP1.Visible = True
            TVS_Form2.Label_HOP2.Visible = True
        Else
            TVS_Form2.Label_HOP1.Visible = False
            TVS_Form2.Label_HOP2.Visible = False
        End If

        'Affiche ou non les infos sur rmo
        If fiche_cip.code_RMO = "RMO" Then
            TVS_Form2.Label_rmo.Visible = True
        Else
            TVS_Form2.Label_rmo.Visible = False
        End If

        'Charge le nombre d'unités
        If fiche_cip.nombre_unite = "" Then
            TVS_Form2.Label_nombre.Text = ""
        Else
            TVS_Form2.Label_nombre.Text = fiche_cip.nombre_unite + " / " + fiche_cip.nom_unite
        End If

        'Charge le prix
        If fiche_cip.cout_unite = "" Then
            TVS_Form2.Labelprixprise.Text = ""
        Else
            ' cout_unite is parsed with CDbl under the current culture and shown with two
            ' decimals, so a cost of 12.5 is displayed as 12.50.
            TVS_Form2.Labelprixprise.Text = Format(CDbl(fiche_cip.cout_unite), "###0.00")
        End If

        'Charge le prix public
        If fiche_cip.prix = "" Then fiche_cip.prix = "0"
        ' The empty price was turned into "0" just above, which changes fiche_cip itself. The
        ' comparison then converts the string to a number, so "0" or "0.00" leaves the label
        ' blank.
        If fiche_cip.prix = 0 Then
            TVS_Form2.Label_prix.Text = ""
        Else
            TVS_Form2.Label_prix.Text = fiche_cip.prix
        End If

        ''Chargement des informations de Vidal
        ''------------------------------------------

        'efface toutes les entrées de la liste de composition
        TVS_Form2.ListView3.Items.Clear()

        Dim idSub As Long, nb_subs As Long
        Dim subs As Domain.CompositionList
        Dim composition, lesIdSub As String
        Dim i, n As Long, tt As Long

        Dim productId As Long
        ' This local pack hides the module-level field.
        Dim pack As Domain.Pack

        'recherche le produit via le code cip
        pack = vapi.GetService(Of Services.PackService).SearchByCip(l_cip)
        'retrouve son productID
        productId = pack.ProductId

        'Chargement des actifs du produit
        '---------------------------------
        If productId > 0 Then

            ' SubstanceType.All asks for every substance. Each couple holds its own Compositions
            ' list, which the nested loops below walk.
            Dim composCouple As Domain.ItemCompositionsCoupleList = vapi.GetService(Of Services.CompositionService).SearchCompositionsByProductIdAndSubstanceType(productId, Global.VidalAPI.Domain.SubstanceType.All)

            Dim nbSubstances As Long = composCouple.Count
            ' Reset so that only the first composition met can set the dosage text.
            fiche_cip.Dosage = ""
            For tt = 0 To composCouple.Count - 1

                subs = composCouple(tt).Compositions
                nb_subs = subs.Count

                For idSub = 0 To nb_subs - 1
                    lesIdSub = subs(idSub).Molecule.Name
                    n = subs(idSub).Molecule.Role
                    ' Keeps the PerVolume value and unit of the first composition only, for
                    ' example 500 and "mg" give "500 mg".
                    If fiche_cip.Dosage = "" Then fiche_cip.Dosage = composCouple(tt).Compositions(idSub).PerVolume & " " & composCouple(tt).Compositions(idSub).PerVolumeUnit
                    Dim substance As Domain.Molecule = subs(idSub).Molecule

                    ' Only these three roles add a row. A molecule with any other role is skipped,
                    ' although it can still have set the dosage.
                    Select Case substance.Role
                        Case Global.VidalAPI.Domain.SubstanceRole.ActivePrinciple

                            Dim a As ListViewItem

                            a = TVS_Form2.ListView3.Items.Add(lesIdSub)
                            ' Image index 14 marks active principles and active excipients, and 15
                            ' marks plain excipients.
                            a.ImageIndex = 14
                            ' The role text goes into subitem column 1, which is the column handed
                            ' to the ListViewItemComparer below.
                            a.SubItems.Add("Principe actif")

                        Case Global.VidalAPI.Domain.SubstanceRole.ActiveExcipient

                            Dim a As ListViewItem

                            a = TVS_Form2.ListView3.Items.Add(lesIdSub)
                            a.ImageIndex = 14
                            a.SubItems.Add("Excipient actif")

                        Case Global.VidalAPI.Domain.SubstanceRole.Excipient

                            Dim a As ListViewItem

                            a = TVS_Form2.ListView3.Items.Add(lesIdSub)
                            a.ImageIndex = 15
                            a.SubItems.Add("Excipient")
                    End Select
                Next
            Next

        End If

        'Charge le dosage
        TVS_Form2.Label_dosage.Text = fiche_cip.Dosage

        'Trie la liste des composition par dosage
        TVS_Form2.ListView3.ListViewItemSorter = New ListViewItemComparer(1, SortOrder.Descending)

        'Efface la liste des voies d'administration
        TVS_Form2.List1.Items.Clear()

        'Charge la liste des voies d'administration
        Dim route As String
        Dim idRoute As Long, nbRoute As Long
        Dim RouteAdministrations As Domain.RouteList
        ' This lookup sits outside the productId > 0 test, so it also runs when no product id was
        ' found.
        RouteAdministrations = vapi.GetService(Of Services.ProductService).GetRoute(productId)
        nbRoute = RouteAdministrations.Count
        For idRoute = 0 To nbRoute - 1
            route = RouteAdministrations(idRoute).Name
            TVS_Form2.List1.Items.Add(route)
        Next

        TVS_Form2.Bt_imprimer.Visible = False

        ' The normal path leaves here, so the empty handler below is only reached through On
        ' Error.
        Exit Sub

' Any error in the sub jumps here and ends it without a message. Labels and lists already filled
' keep their new values.
ERROR1:

    End Sub
    ''' <summary>
    ''' Charge l'onglet indication
    ''' </summary>
    ''' <param name="l_cip">id produit</param>
    ''' <remarks></remarks>
    Public Sub charger_onglet_indications_VidalAPI(ByVal l_cip As String, ByVal typmono As String)
        ' Updates the module-level pack. The same document list is then rendered twice, once in
        ' the tab's own browser and once in WBZoom, using the anchor or type passed as typmono.
        pack = vapi.GetService(Of Services.PackService).SearchByCip(l_cip)
        Dim DocumentList As Domain.DocumentList = vapi.GetService(Of Services.DocumentService).GetAllDocumentForPackId(pack.Id)
        'Charge les indications à partir de Vidal
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.WBindications, typmono)
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.WBZoom, typmono)
    End Sub
    ''' <summary>
    ''' Charge l'onglet monographie
    ''' </summary>
    ''' <param name="l_cip">id produit</param>
    ''' <remarks></remarks>
    Public Sub charger_onglet_monographie_VidalAPI(ByVal l_cip As String, ByVal typmono As String)
        ' Same sequence as the indications loader, targeting WBmonographie and WBZoom.
        pack = vapi.GetService(Of Services.PackService).SearchByCip(l_cip)
        Dim DocumentList As Domain.DocumentList = vapi.GetService(Of Services.DocumentService).GetAllDocumentForPackId(pack.Id)
        'Charge la monographie à partir de Vidal
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.WBmonographie, typmono)
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.WBZoom, typmono)
    End Sub
    ''' <summary>
    ''' Charge l'onglet posologie
    ''' </summary>
    ''' <param name="l_cip">id produit</param>
    ''' <remarks></remarks>
    Public Sub charger_onglet_posologie_VidalAPI(ByVal l_cip As String, ByVal typmono As String)
        ' Same sequence, targeting WBposologies and WBZoom.
        pack = vapi.GetService(Of Services.PackService).SearchByCip(l_cip)
        Dim DocumentList As Domain.DocumentList = vapi.GetService(Of Services.DocumentService).GetAllDocumentForPackId(pack.Id)
        'Charge la posologie à partir de Vidal
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.WBposologies, typmono)
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.WBZoom, typmono)
    End Sub
    ''' <summary>
    ''' Writes l_chaine to temp.htm in the application folder and overwrites any earlier copy.
    ''' WriteLine adds a line break after the text.
    ''' </summary>
    Public Sub creer_temp(ByVal l_chaine As String)
        Dim fs, f As Object
        fs = CreateObject("Scripting.FileSystemObject")
        f = fs.CreateTextFile(My.Application.Info.DirectoryPath & "\temp.htm", True)
        f.WriteLine(l_chaine)
        f.Close()
    End Sub
    ''' <summary>
    ''' Charge l'onglet IAM
    ''' </summary>
    ''' <param name="l_cip">id produit</param>
    ''' <remarks></remarks>
    Public Sub charger_onglet_IAM_VidalAPI(ByVal l_cip As String)
        ' Builds a two-level TreeView2. Each interaction class of the product becomes a root node,
        ' and the classes it interacts with become its children. array_liste_iam receives one
        ' entry per node, in the same order the nodes are added.
        TVS_Form2.ListView5.Items.Clear()

        'Charge les interactions à partir de Vidal
        '----------------------------------------

        TVS_Form2.text_risque.Text = ""
        TVS_Form2.Text_conduite.Text = ""
        Dim pack As Domain.Pack = vapi.GetService(Of Services.PackService).SearchByCip(l_cip)

        Dim itemCouple As Domain.DrugInteractionClassList = vapi.GetService(Of Services.DrugInteractionClassService).SearchByProductId(pack.ProductId)
        Dim count As Long, nbItems As Long = itemCouple.Count
        Dim a As ListViewItem
        Dim N As TreeNode
        Dim lesIdSub, idsub2 As String


        Dim reponse As Object

        Dim Titre As String, libtit As String, tab As String, tabtit As String
        Dim Texte As String, Classe As String, c_deb As String, freq As String
        Dim type As String, Niveau As String, traite As String, sexe As String
        Dim age_min As String, age_max As String, Conduite As String, Risque As String
        Dim i_Niveau As Integer, newnode As Integer
        Dim IdItem1, IdItem2, rang As String, clef As String = ""
        Dim j, compteur As Integer

        TVS_Form2.TreeView2.Nodes.Clear()

        TVS_Form2.Label_niveaugrav.Text = ""
        TVS_Form2.TreeView2.Visible = False
        compteur = 0

        ' Discards the previous product's entries. j restarts at 1, so the first ReDim Preserve
        ' creates elements 0 and 1.
        Erase array_liste_iam
        j = 1

        For count = 0 To nbItems - 1
            Dim IAMId As Long = itemCouple(count).Id
            compteur = compteur + 1
            ' A single counter numbers both root and child keys, so every key is unique, for
            ' example clef1 for a root and clef2 and clef3 for its children.
            clef = "clef" + CStr(compteur)
            lesIdSub = itemCouple(count).Name
            ' The node is created with image 12, and ImageIndex is then changed to 31.
            N = TVS_Form2.TreeView2.Nodes.Add(clef, lesIdSub, 12)
            N.ImageIndex = 31
            ReDim Preserve array_liste_iam(j)
            array_liste_iam(j).rang = "0"
            array_liste_iam(j).Texte = lesIdSub
            array_liste_iam(j).Classe = ""
            array_liste_iam(j).Niveau = "0"
            array_liste_iam(j).risque = ""
            array_liste_iam(j).Conduite = ""
            j = j + 1


            Dim itemInteracting As Domain.DrugInteractionClassSeverityCoupleList = vapi.GetService(Of Services.DrugInteractionClassService).SearchAllInteractingClassesWithDrugInteractionClassId(IAMId)
            Dim count2 As Long, nbItemsInteract As Long = itemInteracting.Count
            For count2 = 0 To nbItemsInteract - 1
                lesIdSub = itemInteracting(count2).DrugInteractionClass.Name
                Risque = itemInteracting(count2).RiskComment
                ' The Severity enum is stored as its integer value in text form.
                Niveau = CStr(CInt(itemInteracting(count2).Severity))
                Conduite = itemInteracting(count2).PrecautionComment
                ReDim Preserve array_liste_iam(j)
                array_liste_iam(j).rang = "1"
                array_liste_iam(j).Texte = lesIdSub
                array_liste_iam(j).Classe = ""
                ' Niveau + 1 adds numerically, because the string is converted to a number.
                ' Severity "2" therefore gives (2 + 1) * 2 = 6, and Str returns " 6" with a
                ' leading space.
                array_liste_iam(j).Niveau = Str(Val(Niveau + 1) * 2)
                array_liste_iam(j).risque = Risque
                array_liste_iam(j).Conduite = Conduite
                j = j + 1

                compteur = compteur + 1
                idsub2 = "clef" + CStr(compteur)

                ' Scaled levels 2, 4, 6 and 8 pick node images 4 to 10. Any other level keeps the
                ' newnode value from the previous child, or 0 for the first one.
                Select Case Val(Niveau + 1) * 2
                    Case 2 : newnode = 4
                    Case 4 : newnode = 6
                    Case 6 : newnode = 8
                    Case 8 : newnode = 10
                End Select
                ' The parent is found through clef, which still holds the key of the current root
                ' node.
                N = TVS_Form2.TreeView2.Nodes(clef).Nodes.Add(idsub2, lesIdSub, newnode)
                ' For example, severity 1 gives level 4 and newnode 6, so the node uses image 25
                ' and selected image 26.
                N.ImageIndex = 19 + newnode
                N.SelectedImageIndex = 20 + newnode
            Next
        Next


        'Charge les information de Vidal
        TVS_Form2.TreeView2.Visible = True
        Dim DocumentList As Domain.DocumentList = vapi.GetService(Of Services.DocumentService).GetAllDocumentForPackId(pack.Id)
        ' The interaction tab always opens the documents at the fixed "#contr" anchor instead of a
        ' caller-supplied typmono.
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.Web2, "#contr")

        TVS_Form2.TreeView2.Visible = True
        TVS_Form2.Bt_imprimer.Visible = False

    End Sub
    ''' <summary>
    ''' Writes the HMK_Doc reply, or an empty page when there is no answer, to temp.htm. In both
    ''' cases WBposologies then navigates to the URI that etete_HTML builds from the file path.
    ''' </summary>
    Public Sub charger_Hmk_Doc(ByVal l_cip As String, ByVal l_fondDoc As Integer, ByVal l_rubrique As Integer)
        Dim _RV As Integer = HMK_Doc(l_cip, l_fondDoc, l_rubrique)
        Dim l_chaine As String = fnszChaineOVP(_RV)
        If l_chaine <> "Pas de réponse" Then

            creer_temp(l_chaine)
            TVS_Form2.WBposologies.Navigate(New System.Uri(etete_HTML(My.Application.Info.DirectoryPath & "\temp.htm")))

        Else
            creer_temp("")
            TVS_Form2.WBposologies.Navigate(New System.Uri(etete_HTML(My.Application.Info.DirectoryPath & "\temp.htm")))
        End If
    End Sub
    ''' <summary>
    ''' Charger l'onglet RMO
    ''' </summary>
    ''' <param name="l_cip">id produit</param>
    ''' <remarks></remarks>
    Public Sub charger_onglet_RMO_VidalAPI(ByVal l_cip As String, ByVal typmono As String)
        ' Same sequence as the other document tabs, targeting WBrmo and WBZoom. Unlike the other
        ' tabs, it shows the print button and tags it with 1.
        pack = vapi.GetService(Of Services.PackService).SearchByCip(l_cip)
        Dim DocumentList As Domain.DocumentList = vapi.GetService(Of Services.DocumentService).GetAllDocumentForPackId(pack.Id)
        'Charge les RMO à partir de Vidal
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.WBrmo, typmono)
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.WBZoom, typmono)
        TVS_Form2.Bt_imprimer.Visible = True
        TVS_Form2.Bt_imprimer.Tag = 1
    End Sub
    ''' <summary>
    ''' Reads key "closeafter" in section "vidal" of Filenameini, with "no" as the default.
    ''' TVS_Form2 is disposed only when the value is exactly "yes".
    ''' </summary>
    Public Sub closevidalafter()
        Dim RV As Integer, FracBuffer As String
        Dim SourceEnregitrement As String, DefautEnregistrement As String

        SourceEnregitrement = "vidal"
        DefautEnregistrement = "closeafter"
        ' Initialisation de la variable tampon avec des espaces
        FracBuffer = Space$(255)
        RV = GetPrivateProfileString(SourceEnregitrement, DefautEnregistrement, "no", FracBuffer, 255, Filenameini)
        ' Récupération de la valeur dans la variable tampon
        FracBuffer = Left(Trim(FracBuffer), RV)
        If FracBuffer = "yes" Then
            TVS_Form2.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Charge l'onglet contreindication
    ''' </summary>
    ''' <param name="l_cip">id produit</param>
    ''' <remarks></remarks>
    Public Sub charger_onglet_contreindications_VidalAPI(ByVal l_cip As String, ByVal typmono As String)
        ' Lists each contra-indication of the product, then renders the pack documents in WBZoom
        ' and Web2 using typmono.
        TVS_Form2.ListView5.Items.Clear()
        'Charge les contre-indications à partir de Vidal
        Dim pack As Vidalapi.Domain.Pack = vapi.GetService(Of Services.PackService).SearchByCip(l_cip)
        Dim contreIndicationProductCoupleList As Domain.ContraIndicationProductCoupleList = vapi.GetService(Of Services.ContraIndicationService).SearchByProductId(pack.ProductId)
        Dim a As ListViewItem
        Dim contreindication As Domain.ContraIndication
        Dim contreIndicationType As Domain.ContraIndicationType
        Dim i As Integer
        For i = 0 To contreIndicationProductCoupleList.Count - 1
            contreindication = contreIndicationProductCoupleList(i).ContraIndication
            a = TVS_Form2.ListView5.Items.Add(contreindication.Name)
            contreIndicationType = contreIndicationProductCoupleList(i).Type
            ' Only ContraIndicationType.Absolute shows "Absolue" with image 21. Every other type
            ' is shown as "Relative" with image 22.
            If contreIndicationType = Domain.ContraIndicationType.Absolute Then
                a.ImageIndex = 21
                a.SubItems.Add("Absolue")
            Else
                a.ImageIndex = 22
                a.SubItems.Add("Relative")
            End If
        Next

        Dim DocumentList As Domain.DocumentList = vapi.GetService(Of Services.DocumentService).GetAllDocumentForPackId(pack.Id)
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.WBZoom, typmono)
        Call nv_chg_mono_VidalAPI(DocumentList, TVS_Form2.Web2, typmono)
    End Sub
    ''' <summary>
    ''' Charge l'onglet classification
    ''' </summary>
    ''' <param name="l_cip">id produit</param>
    ''' <remarks></remarks>
    Public Sub charger_onglet_classification_VidalAPI(ByVal l_cip As String)

        ' The therapeutic class tree is loaded only once. Later products reuse the nodes already
        ' in TreeView1.
        If TVS_Form2.TreeView1.Nodes.Count = 0 Then
            'Chargement des classes thérapeutiques
            Call nv_charger_classification_VidalAPI(TVS_Form2.TreeView1, 3, 2, "Classes thérapeutiques", 0, True)
        End If

        TVS_Form2.ListView4.Items.Clear()
        Dim pack As VidalAPI.Domain.Pack
        Dim vidalList As VidalAPI.Domain.VidalList
        Dim id As Long, nb As Long
        Dim parentId As Long

        pack = vapi.GetService(Of Services.PackService).SearchByCip(l_cip)
        id = pack.ProductId
        vidalList = vapi.GetService(Of Services.VidalService).SearchByProductId(id)
        nb = vidalList.Count

        Dim i As Long
        Dim nom, lesTitres, titre As String
        Dim result As Object

        Dim vidal As VidalAPI.Domain.Vidal
        Dim idElmt As Long

        ' For each classification entry, a full title is built by walking up the parents. Each
        ' name loses its last character and is placed in front of the title, until GetParent
        ' returns Id 0. For example, "B." under "A." gives "A B". Names must not be empty,
        ' otherwise Left receives a negative length.
        For i = 0 To nb - 1
            idElmt = vidalList(i).Id
            nom = vidalList(i).Name
            titre = Left(nom, Len(nom) - 1)

            parentId = idElmt

            Do
                vidal = vapi.GetService(Of Services.VidalService).GetParent(parentId)
                nom = vidal.Name
                parentId = vidal.Id
                If parentId > 0 Then
                    titre = Left(nom, Len(nom) - 1) + " " + titre
                End If
            Loop Until parentId = 0


            result = TVS_Form2.ListView4.Items.Add(titre)
        Next


        ' After the class titles are listed, the products sharing the class are loaded.
        Call nv_load_produit_meme_classe_VidalAPI()

        TVS_Form2.Bt_imprimer.Visible = False
        ' Selecting index 1 requires Comboclass to hold at least two items.
        TVS_Form2.Comboclass.SelectedIndex = 1

    End Sub

End Module
