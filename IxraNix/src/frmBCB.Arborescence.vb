' Selecting a node in the Rarbo tree fills the product list. The current search type
' R_TypeRecherche picks which *_Bcb lookup runs on the node's Name. The results are copied into
' the shared R_Tab_Pdt array, and then R_ChargerListe and R_PositionnerBoutons refresh the list
' and the buttons. Several branches call a lookup with a last argument of 0 and, when that returns
' 0, call it again with 1 and copy the returned rows into R_Tab_Pdt. The remaining handlers show
' and hide the non-substitution combo and the details checklist. load_form_BCB restores settings,
' checks that a patient is loaded and can open an existing prescription line for modification.
Imports TLSi_AssertionLibrary2

Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to False at the start of load_form_BCB.
    ''' </summary>
    Private me_hided As Boolean
    Private Enum eModeSaisie
        Creation = 0
        modification = 1
    End Enum
    Private Enum eModeListe
        rien = 0
        ListeSeule = 1
        ArboPlusListe = 2
        ArboPlusArboPlusListe = 3
    End Enum
    ''' <summary>
    ''' The values are explicit, so Famille = 8 sitting out of order does not change any number.
    ''' Only some members have a branch in Rarbo_AfterSelect; for the others, a selection just
    ''' clears R_CurrentNode.
    ''' </summary>
    Private Enum eTypeRecherche
        Aucune = 0
        nom = 1
        Composant = 2
        DC = 3
        ClasseBCB = 4
        ClasseATC = 5
        Laboratoire = 6
        classe_therapeutique = 7
        ListeBCB = 9
        DATM = 10
        forme = 11
        Famille = 8
        CodeCIP = 12
        Equivalent = 13
        Indication = 14
        Accessoire = 15
        CodeLPP = 16
    End Enum

    ''' <summary>
    ''' Filled by the Accessoire branch of Rarbo_AfterSelect from the last accessory lookup.
    ''' </summary>
    Private R_Tab_Ass_Pd() As Type_AccessoireProduit
    ''' <summary>
    ''' A pending node name for the second tree Rarbo2. The DC branch applies it once and then
    ''' resets it to "".
    ''' </summary>
    Private R_CurrentNode2 As String

    ''' <summary>
    ''' Rebuilds R_Tab_Pdt for the selected node. Each handled branch first shrinks R_Tab_Pdt to one
    ''' empty slot, so a lookup that finds nothing still leaves a one-element array for
    ''' R_ChargerListe.
    ''' </summary>
    Private Sub Rarbo_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Rarbo.AfterSelect
        Dim L_retour As Integer

        Dim I As Integer
        Dim J As Integer

        Dim L_Tab_TC() As Type_Classe
        Dim L_Tab_Tf() As Type_Famille
        Dim L_Tab_Tp() As Type_Forme
        Dim L_Tab_Tpi() As Type_ProduitIndication
        Dim L_Tab_TAp() As Type_AccessoireProduit

        Dim L_CodeIndicationPrecedent As String
        Dim L_compteInd As Long
        Dim Lng_CodeTypeIndica As Long

        L_CodeIndicationPrecedent = ""
        ' Cleared on every selection. Only the class, family and form branches set it again,
        ' either when RtbRech holds text or when the node has no children.
        R_CurrentNode = ""
        ' Initialisation de la string d'affichage
        Rarbo.SelectedNode = e.Node

        Select Case R_TypeRecherche
            Case eTypeRecherche.Accessoire

                ReDim R_Tab_Pdt(0)
                ReDim L_Tab_TAp(0)
                If Not Rarbo.SelectedNode Is Nothing Then
                    ' Recherche de la liste des produits à partir du code CIP
                    L_retour = AccessoireProduits_Bcb(CStr(CInt(Rarbo.SelectedNode.Name)), L_Tab_TAp)
                    '=> Test du retour

                    S_BCB_Erreur(L_retour, True, False)
                    ' Retour OK => Parcours résultat & renseignement Tableau d'affichage
                    S_BCB_resultatAccessoireProduit(R_Tab_Ass_Pd)
                    S_BCB_resultattotableauproduit(R_Tab_Pdt)
                End If
                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case eTypeRecherche.Indication

                ' Used when the node name's second character is not 0, 1 or 2.
                Lng_CodeTypeIndica = 2
                ReDim L_Tab_Tpi(0)
                ReDim R_Tab_Pdt(0)
                If Not Rarbo.SelectedNode Is Nothing Then
                    ' The second character of the name picks the indication type: "0" gives 1, "1"
                    ' gives 3, "2" gives 2. For a name "X1ABC", the type is 3 and the code passed
                    ' on is "ABC".
                    Select Case Mid(Rarbo.SelectedNode.Name, 2, 1)
                        Case 0
                            Lng_CodeTypeIndica = 1
                        Case 1
                            Lng_CodeTypeIndica = 3
                        Case 2
                            Lng_CodeTypeIndica = 2
                    End Select
                    ' Names of three characters or fewer skip the lookup with a result of 0, so
                    ' the list stays empty.
                    If Len(Rarbo.SelectedNode.Name) > 3 Then
                        L_retour = RechercheIndicationProduits_Bcb(Mid(Rarbo.SelectedNode.Name, 3, Len(Rarbo.SelectedNode.Name) - 2), Lng_CodeTypeIndica, Nothing)
                    Else
                        L_retour = 0
                    End If

                    S_BCB_Erreur(L_retour, True, False)
                    If L_retour > 0 Then
                        ' Starts at -1 so that the first kept row lands at index 0.
                        L_compteInd = -1
                        ' Retour OK => Parcours résultat & Renseignement Tableau d'affichage
                        S_BCB_resultattotableautypeproduitindication(L_Tab_Tpi)
                        For I = 0 To UBound(L_Tab_Tpi)
                            If L_Tab_Tpi(I).Code <> "" Then
                                ' Only drops a code equal to the row just before it. Codes A, A,
                                ' B, A give three entries: A, B, A. Rows with an empty code are
                                ' skipped.
                                If L_Tab_Tpi(I).Code <> L_CodeIndicationPrecedent Then
                                    L_compteInd = L_compteInd + 1
                                    ReDim Preserve R_Tab_Pdt(L_compteInd)
                                    R_Tab_Pdt(L_compteInd).cip = L_Tab_Tpi(I).Code
                                    R_Tab_Pdt(L_compteInd).Libelle = L_Tab_Tpi(I).Libelle
                                    R_Tab_Pdt(L_compteInd).Commentaire = ""
                                    L_CodeIndicationPrecedent = L_Tab_Tpi(I).Code
                                End If
                            Else
                                L_compteInd = L_compteInd
                            End If
                        Next I
                    End If
                End If
                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case eTypeRecherche.Composant
                ReDim R_Tab_Pdt(0)
                If Not Rarbo.SelectedNode Is Nothing Then
                    ' Recherche la liste des produits à partir du code excipient 
                    L_retour = ExcipientProduits_Bcb(Microsoft.VisualBasic.Right(Rarbo.SelectedNode.Name, Len(Rarbo.SelectedNode.Name) - 1), Nothing)
                    ' => Test du retour
                    S_BCB_Erreur(L_retour, True, False)
                    ' Retour OK => Parcours résultat & Renseignement Tableau d'affichage
                    S_BCB_resultattotableauproduit(R_Tab_Pdt)
                End If
                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case eTypeRecherche.DC

                ReDim R_Tab_Pdt(0)
                ' Shows the second tree above the first and hides RbtnArbo while DC products are
                ' browsed.
                Rarbo2.BringToFront()
                RbtnArbo.Visible = False
                If Rarbo.SelectedNode Is Nothing Then
                    Rarbo.SelectedNode = e.Node
                End If
                If Not Rarbo.SelectedNode Is Nothing Then
                    ' Loads the products of the selected DCI node into Rarbo2.
                    R_ChargerProduitDCI(Rarbo2, Rarbo.SelectedNode.Name)
                    If R_CurrentNode2 <> "" Then
                        G_PositionnerArbo(Rarbo2, R_CurrentNode2)
                        R_CurrentNode2 = ""
                    End If
                End If
                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case eTypeRecherche.ClasseBCB

                ReDim L_Tab_TC(0)
                ReDim R_Tab_Pdt(0)
                If Not Rarbo.SelectedNode Is Nothing Then
                    ' With last argument 0. A return of 0 leads to the product lookup with 1
                    ' below. A non-zero return shows results only when the node has no children.
                    L_retour = RechercheClasse_Bcb(Rarbo.SelectedNode.Name, L_Tab_TC, 0)

                    S_BCB_Erreur(L_retour, True, False)
                    If L_retour = 0 Then
                        ReDim L_Tab_TC(0)
                        L_retour = RechercheClasse_Bcb(Rarbo.SelectedNode.Name, L_Tab_TC, 1)

                        S_BCB_Erreur(L_retour, True, False)
                        S_BCB_resultattotableautypeclasse(L_Tab_TC)
                        If Trim(RtbRech.Text) <> "" Then
                            R_CurrentNode = Rarbo.SelectedNode.Name
                        End If

                        ' Recherche la liste des produits à partir du code classe BCB
                        If L_retour > 0 Then
                            ' Sized from the count returned. A return of 3 gives indices 0 to 2,
                            ' copied from the first three rows of L_Tab_TC.
                            ReDim R_Tab_Pdt(L_retour - 1)
                            For I = 0 To L_retour - 1
                                R_Tab_Pdt(I).cip = L_Tab_TC(I).cip
                                R_Tab_Pdt(I).Libelle = L_Tab_TC(I).Libelle
                            Next
                        End If
                    Else
                        If Rarbo.SelectedNode.GetNodeCount(False) = 0 Then
                            S_BCB_resultattotableautypeclasse(L_Tab_TC)
                            R_CurrentNode = Rarbo.SelectedNode.Name
                            RtbRech.Text = ""
                            ' Clears the search text and shows the result for a leaf node after
                            ' recording it as current.
                            R_AfficherResultat(False)
                        End If
                    End If
                End If
                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case eTypeRecherche.ClasseATC

                ReDim L_Tab_TC(0)
                ReDim R_Tab_Pdt(0)
                If Rarbo.SelectedNode Is Nothing Then
                    Rarbo.SelectedNode = e.Node
                End If
                If Not Rarbo.SelectedNode Is Nothing Then
                    ' Same two-step pattern as ClasseBCB, but with ATC classes.
                    L_retour = RechercheClasseATC_Bcb(Rarbo.SelectedNode.Name, L_Tab_TC, 0)

                    S_BCB_Erreur(L_retour, True, False)
                    If L_retour = 0 Then
                        ReDim L_Tab_TC(0)
                        L_retour = RechercheClasseATC_Bcb(Rarbo.SelectedNode.Name, L_Tab_TC, 1)

                        S_BCB_Erreur(L_retour, True, False)
                        If Trim(RtbRech.Text) <> "" Then
                            R_CurrentNode = Rarbo.SelectedNode.Name
                        End If
                        ' Recherche la liste des produits à partir du code classe ATC
                        If L_retour > 0 Then
                            S_BCB_resultattotableautypeclasse(L_Tab_TC)
                            ReDim R_Tab_Pdt(L_retour - 1)
                            For I = 0 To L_retour - 1
                                R_Tab_Pdt(I).cip = L_Tab_TC(I).cip
                                R_Tab_Pdt(I).Libelle = L_Tab_TC(I).Libelle
                            Next
                        End If
                    Else
                        ' For names of five or more characters, each of the L_retour rows from the
                        ' first call is looked up again with 1 by its Classe. All their products
                        ' are appended into one list.
                        If Len(Rarbo.SelectedNode.Name) >= 5 Then
                            S_BCB_resultattotableautypeclasse(L_Tab_TC)
                            Dim L_Tab_TC_Tmp() As Type_Classe
                            Dim itmp As Long
                            Dim itmp2 As Long
                            Dim ItmpRPdt As Long
                            ' A running index across all subclasses. Subclasses with 2 and 3
                            ' products fill R_Tab_Pdt indices 0 to 4. If every sub-lookup returns
                            ' 0, the array keeps its single empty slot.
                            ItmpRPdt = 0
                            For itmp = 0 To L_retour - 1
                                ReDim L_Tab_TC_Tmp(0)
                                itmp2 = RechercheClasseATC_Bcb(L_Tab_TC(itmp).Classe, L_Tab_TC_Tmp, 1)
                                S_BCB_Erreur(itmp2, True, False)
                                If itmp2 > 0 Then
                                    S_BCB_resultattotableautypeclasse(L_Tab_TC_Tmp)
                                    For J = 0 To itmp2 - 1
                                        ReDim Preserve R_Tab_Pdt(ItmpRPdt)
                                        R_Tab_Pdt(ItmpRPdt).cip = L_Tab_TC_Tmp(J).cip
                                        R_Tab_Pdt(ItmpRPdt).Libelle = L_Tab_TC_Tmp(J).Libelle
                                        ItmpRPdt = ItmpRPdt + 1
                                    Next
                                End If
                            Next
                        Else
                            If Rarbo.SelectedNode.GetNodeCount(False) = 0 Then
                                S_BCB_resultattotableautypeclasse(L_Tab_TC)
                                R_CurrentNode = Rarbo.SelectedNode.Name
                                RtbRech.Text = ""
                                R_AfficherResultat(False)
                            End If
                        End If
                    End If
                End If
                R_ChargerListe()
                ' The only branch that passes True to R_PositionnerBoutons.
                R_PositionnerBoutons(True)

            Case eTypeRecherche.Laboratoire

                ReDim R_Tab_Pdt(0)
                If Not Rarbo.SelectedNode Is Nothing Then
                    ' Recherche la liste des produits à partir du code Laboratoire
                    L_retour = LaboratoireProduits_Bcb(Microsoft.VisualBasic.Right(Rarbo.SelectedNode.Name, Len(Rarbo.SelectedNode.Name) - 1), Nothing)
                    ' => Test du retour
                    S_BCB_Erreur(L_retour, True, False)
                    If L_retour > 0 Then
                        ' Retour OK => Parcours résultat & Renseignement Tableau d'affichage
                        S_BCB_resultattotableauproduit(R_Tab_Pdt)
                    End If
                End If
                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case eTypeRecherche.Famille

                ReDim L_Tab_Tf(0)
                ReDim R_Tab_Pdt(0)
                If Not Rarbo.SelectedNode Is Nothing Then
                    ' Recherche la liste des produits à partir du code famille BCB
                    L_retour = RechercheFamille_Bcb(Rarbo.SelectedNode.Name, L_Tab_Tf, 0)

                    S_BCB_Erreur(L_retour, True, False)
                End If
                ' Tested outside the node check, so it also runs when the lookup above was skipped
                ' and L_retour is still its default 0.
                If L_retour = 0 Then
                    ReDim L_Tab_Tf(0)
                    L_retour = RechercheFamille_Bcb(Rarbo.SelectedNode.Name, L_Tab_Tf, 1)

                    S_BCB_Erreur(L_retour, True, False)
                    If Trim(RtbRech.Text) <> "" Then
                        R_CurrentNode = Rarbo.SelectedNode.Name
                    End If
                    ' Recherche la liste des produits à partir du code famille BCB
                    If L_retour > 0 Then
                        S_BCB_resultattotableautypefamille(L_Tab_Tf)
                        ReDim R_Tab_Pdt(L_retour - 1)
                        For I = 0 To L_retour - 1
                            R_Tab_Pdt(I).cip = L_Tab_Tf(I).cip
                            R_Tab_Pdt(I).Libelle = L_Tab_Tf(I).Libelle
                        Next
                    End If
                Else
                    ' A non-zero first result shows the result only for a leaf node. This branch
                    ' does not call S_BCB_resultattotableautypefamille before doing so.
                    If Rarbo.SelectedNode.GetNodeCount(False) = 0 Then
                        R_CurrentNode = Rarbo.SelectedNode.Name
                        RtbRech.Text = ""
                        R_AfficherResultat(False)
                    End If
                End If
                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case eTypeRecherche.forme

                ReDim L_Tab_Tp(0)
                ReDim R_Tab_Pdt(0)
                If Not Rarbo.SelectedNode Is Nothing Then
                    ' Recherche la liste des produits à partir de la forme BCB
                    L_retour = RechercheForme_Bcb(Rarbo.SelectedNode.Name, L_Tab_Tp, 0)

                    S_BCB_Erreur(L_retour, True, False)
                    ' Same two-step pattern as ClasseBCB, with forms: 0 first, and on a 0 return,
                    ' 1 for the products.
                    If L_retour = 0 Then
                        ReDim L_Tab_Tp(0)
                        L_retour = RechercheForme_Bcb(Rarbo.SelectedNode.Name, L_Tab_Tp, 1)

                        S_BCB_Erreur(L_retour, True, False)
                        If Trim(RtbRech.Text) <> "" Then
                            R_CurrentNode = Rarbo.SelectedNode.Name
                        End If
                        ' Recherche la liste des produits à partir du code forme BCB
                        If L_retour > 0 Then
                            ' Retour OK => Parcours résultat & renseignement Tableau d'affichage
                            S_BCB_resultattotableautypeforme(L_Tab_Tp)
                            ReDim R_Tab_Pdt(L_retour - 1)
                            For I = 0 To L_retour - 1
                                R_Tab_Pdt(I).cip = L_Tab_Tp(I).cip
                                R_Tab_Pdt(I).Libelle = L_Tab_Tp(I).Libelle
                            Next
                        End If
                    Else
                        If Rarbo.SelectedNode.GetNodeCount(False) = 0 Then
                            S_BCB_resultattotableautypeforme(L_Tab_Tp)
                            R_CurrentNode = Rarbo.SelectedNode.Name
                            RtbRech.Text = ""
                            R_AfficherResultat(False)
                        End If
                    End If
                End If
                R_ChargerListe()
                R_PositionnerBoutons(False)
        End Select
    End Sub

    Private Sub Rarbo_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Rarbo.AfterCheck
        Declaration.x = Declaration.x
    End Sub

    Private Sub RCBDCI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RCBDCI.Click
        ' Clicking the DCI checkbox resets its Tag to "".
        RCBDCI.Tag = ""
    End Sub

    Private Sub _Rcb_2_SelectedValueChanged(sender As Object, e As EventArgs) Handles _Rcb_2.SelectedValueChanged
        ' Choosing a value in the _Rcb_2 combo clicks _RbtnSupprPoso_1 through code.
        _RbtnSupprPoso_1.PerformClick()
    End Sub

    Private Sub CheckBox_nonsubst_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_nonsubst.CheckedChanged

    End Sub

    Private Sub ComboBox_nonsubst_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox_nonsubst.DropDownClosed
        ' Restores the checkbox and label hidden when the dropdown opened.
        CheckBox_nonsubst.Visible = True
        Label_nonsubst.Visible = True
    End Sub

    ''' <summary>
    ''' Toggles the details checklist. Opening it disables this button until the pointer leaves the
    ''' list (CheckedListBox_MouseLeave). Hiding it through this button or on LostFocus does not
    ''' re-enable the button.
    ''' </summary>
    Private Sub ButtonAutresDetails_Click(sender As Object, e As EventArgs) Handles ButtonAutresDetails.Click
        If CheckedListBox.Visible = True Then
            CheckedListBox.Visible = False
        Else
            ButtonAutresDetails.Enabled = False
            ' The list starts just right of RarboPoso and stretches to the form's width.
            CheckedListBox.Left = RarboPoso.Width + 3
            CheckedListBox.Width = Width - CheckedListBox.Left
            ' Each item is given the height of _Rtb_1, so 4 items at 20 pixels make the list 80
            ' pixels tall.
            CheckedListBox.Height = CheckedListBox.Items.Count * _Rtb_1.Height
            ' Aligns the list's bottom with the button's bottom, so the list opens upward. With
            ' the pointer at form y 500 and button y 10 on a 25-pixel button, the bottom is at
            ' 515, and an 80-pixel list starts at 435.
            CheckedListBox.Top = PointToClient(MousePosition).Y + (ButtonAutresDetails.Height - ButtonAutresDetails.PointToClient(MousePosition).Y) - CheckedListBox.Height
            CheckedListBox.Visible = True
            CheckedListBox.Focus()
        End If

    End Sub

    Private Sub CheckedListBox_LostFocus(sender As Object, e As EventArgs) Handles CheckedListBox.LostFocus
        CheckedListBox.Visible = False
    End Sub

    Private Sub ButtonAutresDetails_MouseEnter(sender As Object, e As EventArgs) Handles ButtonAutresDetails.MouseEnter
        If CheckedListBox.Visible = True Then
            CheckedListBox.Visible = False
        End If
    End Sub

    Private Sub ComboBox_nonsubst_DropDown(sender As Object, e As EventArgs) Handles ComboBox_nonsubst.DropDown
        ' Hides the checkbox and label while the dropdown is open, and shows them again in
        ' DropDownClosed.
        CheckBox_nonsubst.Visible = False
        Label_nonsubst.Visible = False
    End Sub

    Private Sub CheckBox_nonsubst_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox_nonsubst.CheckStateChanged
        ' Checking opens the dropdown so a value can be chosen. Unchecking clears the chosen text.
        If CheckBox_nonsubst.Checked Then
            ComboBox_nonsubst.DroppedDown = True
        Else
            ComboBox_nonsubst.Text = ""
        End If
    End Sub

    Private Sub ComboBox_nonsubst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_nonsubst.SelectedIndexChanged
        ' Refreshes the decoded posology display for the new choice.
        R_AfficherPosoDecodee(False)
    End Sub

    Private Sub CheckedListBox_MouseLeave(sender As Object, e As EventArgs) Handles CheckedListBox.MouseLeave
        CheckedListBox.Visible = False
        ButtonAutresDetails.Enabled = True
        ' In modification mode, load_form_BCB disables both add buttons. They are enabled again
        ' here, once the pointer leaves the details list.
        If RbtnAjout.Text = "Modi&fier" Then
            RbtnAjout.Enabled = True
            RbtnAjoutQuit.Enabled = RbtnAjout.Enabled
        End If
    End Sub

    Private Sub frmBCB_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled whenever G_Enregistrer returns False.
        If Not G_Enregistrer() Then e.Cancel = True
    End Sub

    Private Sub _Rtb_1_TextChanged(sender As Object, e As EventArgs) Handles _Rtb_1.TextChanged

    End Sub

    Private Sub ButtonRisque_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRisque.Click
        ' Collapses the second row of TLPposo2 by setting its height to 0.
        TLPposo2.RowStyles(1).Height = 0
    End Sub

    ''' <summary>
    ''' Setup runs in order: display flags and title, ini settings, default tab, search fields,
    ''' saved geometry, posology lists, a patient check, then the line list. If a prescription line
    ''' id was given, that line is opened for modification.
    ''' </summary>
    Public Sub load_form_BCB()
        Dim L_Nom_Pharma As System.String
        L_Nom_Pharma = Space(255)

        me_hided = False
        RCBDCI.Visible = True
        ReDim R_SaisiePosoperiodes(0)
        RCCommentaire.Visible = False
        BCB_Params.SaisieEnCours = True
        ' Stays False until the setup steps below have run, and becomes True just after the timer
        ' starts.
        R_LoadOk = False
        IWebBrowser.Navigate(New Uri(BCB_Params.HTML_vide))
        Text = "Banque Claude Bernard (" & S_BCB_Version() & ") - Ordonnance de " & BCB_Patient.Titre & " " & BCB_Patient.nom & " " & BCB_Patient.prenom

        R_AfficherInfosPatient()
        ' Each checkbox state is read from the BCB section of the ini file, with 0 (unchecked) as
        ' the default.
        RcbAvecSuppr.CheckState = GetPrivateProfileInt("BCB", "AvecSuppr", 0, BCB_Params.IxranixIni)
        If BCB_Params.AfficherPrix Then
            ' The price sort is restored only when prices are shown; otherwise it is forced off.
            RcbTriParPrix.CheckState = GetPrivateProfileInt("BCB", "TriParPrix", 0, BCB_Params.IxranixIni)
        Else
            RcbTriParPrix.CheckState = CheckState.Unchecked
        End If
        RcbAvecHosp.CheckState = GetPrivateProfileInt("BCB", "AvecHosp", 0, BCB_Params.IxranixIni)
        If BCB_Params.idLigneOrdo = "" Then
            ' With no line id, a default tab of 2 or 3 is kept and any other value becomes 3, so 1
            ' becomes 3. Opening an existing line always uses tab 3.
            BCB_Params.OngletDefaut = IIf(BCB_Params.OngletDefaut > 1 And BCB_Params.OngletDefaut < 4, BCB_Params.OngletDefaut, 3)
        Else
            BCB_Params.OngletDefaut = 3
        End If
        Onglet(BCB_Params.OngletDefaut).PerformClick()
        RcmbTypeRech.SelectedIndex = 0
        R_AfficherChampsSelection()
        RtbRech.Text = ""
        RcmbEtendue.SelectedIndex = GetPrivateProfileInt("BCB", "Etendue", 0, BCB_Params.IxranixIni)
        R_ModeListe = eModeListe.ListeSeule

        ' Saved geometry values are divided by 15 before use, so a stored Top of 3000 places the
        ' form at 200. Top and Left apply only when positive; Width and Height apply when
        ' non-zero.
        Dim TmpTop As Integer = GetPrivateProfileInt("BCB", "frmBCB.Top", 0, BCB_Params.IxranixIni)
        If TmpTop > 0 Then
            Top = TmpTop / 15
        End If

        Dim TmpLeft As Integer = GetPrivateProfileInt("BCB", "frmBCB.Left", 0, BCB_Params.IxranixIni)
        If TmpLeft > 0 Then
            Left = TmpLeft / 15
        End If

        Dim TmpWidth As Integer = GetPrivateProfileInt("BCB", "frmBCB.Width", 0, BCB_Params.IxranixIni)
        If TmpWidth <> 0 Then
            Width = TmpWidth / 15
        End If

        Dim TmpHeight As Integer = GetPrivateProfileInt("BCB", "frmBCB.Height", 0, BCB_Params.IxranixIni)
        If TmpHeight <> 0 Then
            Height = TmpHeight / 15
        End If


        Dim J As Int32
        S_BCB_ChargerListePosologie(eListePosologie.pMoment, Rcb(2))
        S_BCB_ChargerListePosologie(eListePosologie.pDuree, Rcb(4))
        S_BCB_ChargerListePosologie(eListePosologie.pDuree, Rcb(5))
        ' Checked only after the tab, search fields and posology lists are set up. If no patient
        ' is loaded, the message is shown and End terminates the whole application.
        If BCB_Patient.Identifiant = 0 Then
            MsgBox("ERREUR : Un patient doit être chargé en mémoire avant l'appel de l'écran de saisie", MsgBoxStyle.Critical, "Interface IxraNix/Banque Claude Bernard")
            End
        End If


        ' Passes True when no line id was given and False when one is being opened.
        O_ChargerListe(CBool(IIf(BCB_Params.idLigneOrdo <> "", False, True)))


        R_ModeSaisie = eModeSaisie.Creation
        G_ActualiserBoutonsSortie()
        RTimer.Enabled = True
        R_LoadOk = True
        If BCB_Params.idLigneOrdo <> "" Then
            For J = 0 To UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
                ' The line whose id matches the given id, read with Val, becomes the current line
                ' O_LigneOrdoEC. The modify handler is then run on it.
                If BCB_Ordonnance.BCB_LigneOrdonnance(J).idLigneOrdo = Val(BCB_Params.idLigneOrdo) Then
                    ' Cleared before the modify handler runs, so the id is treated as used.
                    BCB_Params.idLigneOrdo = ""
                    O_LigneOrdoEC = J
                    ObtnModifier_Click(ObtnModifier, Nothing)
                End If
            Next J
        End If
        Dim TmpFontSize As Integer
        ' The checkbox's font size is reused so that the DCI checkbox matches it.
        TmpFontSize = RcbTriParPrix.Font.Size
        ' Checked shows DCI in bold white; unchecked shows it struck out in olive.
        If RCBDCI.Checked = True Then
            RCBDCI.Text = "DCI"
            RCBDCI.Font = New Font("Segoe UI", TmpFontSize, FontStyle.Bold)
            RCBDCI.ForeColor = Color.White
        Else
            RCBDCI.Font = New Font("Segoe UI", TmpFontSize, FontStyle.Strikeout)
            RCBDCI.Text = "DCI"
            RCBDCI.ForeColor = Color.OliveDrab
        End If
        TLP_eprescription.Visible = True
        ' Entry is enabled only when a product label is already shown.
        If RlblProduit.Text <> "" Then
            R_ActiverSaisie(True)
        Else
            R_ActiverSaisie(False)
        End If

        ' In modification mode, entry is forced on. The add buttons stay disabled until
        ' CheckedListBox_MouseLeave enables them again.
        If RbtnAjout.Text = "Modi&fier" Then
            R_ActiverSaisie(True)
            RbtnAjout.Enabled = False
            RbtnAjoutQuit.Enabled = RbtnAjout.Enabled
            Try
                ' The label takes the element of the array at O_LigneOrdoEC. If there is no
                ' such element, the exception is swallowed and the label keeps its current text.
                RlblProduit.Text = BCB_Ordonnance.BCB_LigneOrdonnance(O_LigneOrdoEC).Libelle
                RlblProduit.Visible = True
            Catch ex As Exception

            End Try
        End If

        ' Done last so the warning panels sit above the controls that were shown during setup.
        Pwarning.BringToFront()
        Pwarningbis.BringToFront()

    End Sub
End Class
