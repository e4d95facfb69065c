' Runs the product search chosen on the results tab and keeps the dosage being edited in step with
' the form's controls. R_AfficherResultat reads R_TypeRecherche and sets R_ModeListe before
' R_PositionnerListe lays out the panes. It then fills R_Tab_Pdt from a query, or loads a tree
' whose clicks fill it later, and R_ChargerListe displays the array. The checkbox and scope-combo
' handlers either set R_Actualiser for a later refresh or replay a tree click at once. The dosage
' handlers copy values from R_CurrentPoso or from combo selections into R_SaisiePoso, then call
' R_AfficherPosoDecodee(False) to redraw.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Class frmBCB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Layout chosen by each search branch just before R_PositionnerListe, which arranges the list
    ''' and tree panes from it.
    ''' </summary>
    Private R_ModeListe As eModeListe
    ''' <summary>
    ''' Picks the branch in R_AfficherResultat and the refresh path in the hospital checkbox
    ''' handler.
    ''' </summary>
    Private R_TypeRecherche As eTypeRecherche
    ''' <summary>
    ''' Set by the withdrawn-products checkbox, the scope combo and, for name searches, the hospital
    ''' checkbox; nothing in this code clears it.
    ''' </summary>
    Private R_Actualiser As Boolean  '' Flag pour la recupération du résultat de recherche
    ''' <summary>
    ''' Row order matches the list, since the selected row's index is used directly to read
    ''' R_Tab_Pdt.
    ''' </summary>
    Private R_Tab_Pdt() As Type_Produit '' Tableau contenant les produits dans la liste.
    ''' <summary>
    ''' Key of a tree node to reselect after a tree reload; the branches that use it empty it
    ''' afterwards, so the reposition happens once.
    ''' </summary>
    Private R_CurrentNode As String
    ''' <summary>
    ''' Until this is True, toggling price sort does not reload the list.
    ''' </summary>
    Private R_LoadOk As Boolean
    ''' <summary>
    ''' Reference dosage: when a dosage checkbox is rechecked, its field is copied from here back
    ''' into R_SaisiePoso.
    ''' </summary>
    Private R_CurrentPoso As Type_Posologie
    ''' <summary>
    ''' Dosage being edited: each dosage handler writes into it before redrawing the decoded text.
    ''' </summary>
    Private R_SaisiePoso As Type_Posologie
    ''' <summary>
    ''' Last numeric code typed for a CIP, equivalent or LPP search; it refills the search box when
    ''' that box is empty or holds text.
    ''' </summary>
    Private R_LastCIP As String
    ''' <summary>
    ''' Index of the prescription line whose HAMM flag the CIP branch may copy into the checked
    ''' list.
    ''' </summary>
    Private O_LigneOrdoEC As Short

    ''' <summary>
    ''' ClickSurArbo only matters for the tree branches that reposition to R_CurrentNode: True runs
    ''' Rarbo_AfterSelect on the reselected node so its products load, False only repositions.
    ''' </summary>
    Private Sub R_AfficherResultat(Optional ByRef ClickSurArbo As Boolean = True)

        Dim P_Critere As Integer
        Dim L_libelle As String
        Dim i As Integer
        Dim L_retour As Integer
        Dim L_CodeActive As String = Space(255)
        Dim L_CodeActiving As String = Space(255)
        Dim L_Statut As Type_Statut

        '' Mettre à jour le tableau R_Tab_Product contenant les codes CIP
        ReDim Preserve R_Tab_Pdt(0) '' Initialisation du tableau de Produit.
        ' Slot 0 is blanked first, so any branch that runs no query, such as a name search with
        ' empty text, shows one empty row instead of the previous results.
        R_Tab_Pdt(0).cip = ""
        R_Tab_Pdt(0).Libelle = ""
        R_Tab_Pdt(0).Commentaire = ""

        ' Text searches drop a numeric entry, so "3400" left over from a code search is cleared
        ' before a name search. Code searches (CIP, equivalent, LPP) need digits instead.
        If R_TypeRecherche <> eTypeRecherche.CodeCIP And R_TypeRecherche <> eTypeRecherche.Equivalent And R_TypeRecherche <> eTypeRecherche.CodeLPP Then
            If IsNumeric(RtbRech.Text) Then
                RtbRech.Text = ""
            End If
        Else
            ' Empty or non-numeric text is replaced by R_LastCIP. A new numeric code is remembered
            ' and blanks the browser page; a restored code leaves the page as it is.
            If RtbRech.Text = "" Or (Not IsNumeric(RtbRech.Text)) Then
                RtbRech.Text = R_LastCIP
            Else
                R_LastCIP = RtbRech.Text
                IWebBrowser.Navigate(New Uri(BCB_Params.HTML_vide))
            End If
        End If

        L_CodeActive = ""
        L_CodeActiving = ""

        Select Case R_TypeRecherche

            Case eTypeRecherche.nom

                ' Name search shows the list alone. It queries only when the trimmed text is not
                ' empty. A positive return is transferred into R_Tab_Pdt, and a negative one
                ' empties the array and reports the error.
                R_ModeListe = eModeListe.ListeSeule
                R_PositionnerListe()

                ' Scope index maps to a criterion value: 0, 1 and 2 keep their value, 3 gives 4, 4
                ' gives 8, 5 gives 32 and 6 gives 64. Any other index, such as -1, leaves 0. Next,
                ' 256 is added when the withdrawn-products box is unchecked, because IIf treats
                ' CheckState 0 as False. Example: index 5, unchecked, gives 32 + 256 = 288.
                Select Case RcmbEtendue.SelectedIndex

                    Case 0 : P_Critere = 0
                    Case 1 : P_Critere = 1
                    Case 2 : P_Critere = 2
                    Case 3 : P_Critere = 4
                    Case 4 : P_Critere = 8
                    Case 5 : P_Critere = 32
                    Case 6 : P_Critere = 64

                End Select

                '' Test le flag d'activation du critère de recherche de produit retiré du marché.
                P_Critere = P_Critere + IIf(RcbAvecSuppr.CheckState, 0, 256)

                '' On ne recherche que si on a une valeur à rechercher.
                If Trim(RtbRech.Text) <> "" Then

                    '' Requete de recherche des produits.
                    L_retour = RechercheProduitParPas2_Bcb(RtbRech.Text, R_Tab_Pdt, P_Critere, "", BCB_Params.MaxProduits)

                    '' Resultat de la recherche.
                    If L_retour > 0 Then

                        '' Transférer le résultat de la requete vers un type de tableau de produit.
                        L_retour = S_BCB_resultattotableauproduit(R_Tab_Pdt)

                    End If

                    '' Signaler un problème dans le résultat de la recherche.
                    If L_retour < 0 Then
                        '' Sortie un tableau de produit vide.
                        ReDim R_Tab_Pdt(0)
                        '' Afficher l'erreur.
                        S_BCB_Erreur(L_retour, True, False)
                    End If

                End If

                '' Créer une expression de recherche .
                R_ChargerListe()
                '' Cacher la composition du produit
                R_EffacerPosologies(RarboPoso)
                ' Focus goes back to the search box so the user can refine the text and search
                ' again.
                RtbRech.Focus()

            ' Tree-based types load Rarbo under a wait cursor, then show R_Tab_Pdt, which is still
            ' the blank slot from the start, until a node is picked.
            Case eTypeRecherche.classe_therapeutique

                R_ModeListe = eModeListe.ArboPlusListe
                R_PositionnerListe()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                R_ChargerComposant(Rarbo)
                '' Créer une expression de recherche .
                R_ChargerListe()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                R_PositionnerBoutons(False)

            Case eTypeRecherche.DC

                ' DC uses two trees plus the list; the hospital handler below works with both
                ' Rarbo and Rarbo2.
                R_ModeListe = eModeListe.ArboPlusArboPlusListe
                R_PositionnerListe()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                R_ChargerDC(Rarbo)
                R_ChargerListe()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                R_PositionnerBoutons(False)

            Case eTypeRecherche.ClasseBCB

                R_ModeListe = eModeListe.ArboPlusListe
                R_PositionnerListe()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' Loading starts with an empty parent key at level 1 and preloads to the depth set
                ' in BCB_Params; the ATC, list and form branches follow the same pattern.
                R_ChargerClasseBCB(Rarbo, "", 1, BCB_Params.NiveauPrechargTreeview)

                '' Demande de reposition de l'arbo
                If R_CurrentNode <> "" Then
                    ' Only runs when a node key was stored. With ClickSurArbo True, the
                    ' AfterSelect handler is called directly with the selected node, as if the
                    ' user had clicked it.
                    G_PositionnerArbo(Rarbo, R_CurrentNode)
                    '' Click sur l'Arborescence si false on redescend dans la hierarchy (click sur nouveau noeud provoqué par l'expand dans la pos de la scroll bar)
                    If ClickSurArbo Then Rarbo_AfterSelect(Rarbo, New System.Windows.Forms.TreeViewEventArgs(Rarbo.SelectedNode))
                    ' Emptied so the next display of this branch does not jump back to the same
                    ' node.
                    R_CurrentNode = ""
                End If
                R_ChargerListe()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                R_PositionnerBoutons(False)

            Case eTypeRecherche.ClasseATC

                R_ModeListe = eModeListe.ArboPlusListe
                R_PositionnerListe()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                R_ChargerClasseATC(Rarbo, "", 1, BCB_Params.NiveauPrechargTreeview)

                '' Demande de reposition de l'arbo
                If R_CurrentNode <> "" Then
                    ' Same repositioning as the BCB class branch, applied to the ATC tree.
                    G_PositionnerArbo(Rarbo, R_CurrentNode)
                    '' Click sur l'Arborescence si false on redescend dans la hierarchy (click sur nouveau noeud provoqué par l'expand dans la pos de la scroll bar)
                    If ClickSurArbo Then Rarbo_AfterSelect(Rarbo, New System.Windows.Forms.TreeViewEventArgs(Rarbo.SelectedNode))
                    R_CurrentNode = ""
                End If
                R_ChargerListe()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                R_PositionnerBoutons(False)

            Case eTypeRecherche.Laboratoire

                R_ModeListe = eModeListe.ArboPlusListe
                R_PositionnerListe()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                R_ChargerLaboratoire(Rarbo)
                R_ChargerListe()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                R_PositionnerBoutons(False)

            Case eTypeRecherche.ListeBCB

                R_ModeListe = eModeListe.ArboPlusListe
                R_PositionnerListe()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                R_Chargerfamille(Rarbo, "", 1, BCB_Params.NiveauPrechargTreeview)

                '' Demande de reposition de l'arbo
                If R_CurrentNode <> "" Then
                    ' Same one-time repositioning and optional replayed click, applied to the list
                    ' tree.
                    G_PositionnerArbo(Rarbo, R_CurrentNode)
                    '' Click sur l'Arborescence si false on redescend dans la hierarchy (click sur nouveau noeud provoqué par l'expand dans la pos de la scroll bar)
                    If ClickSurArbo Then Rarbo_AfterSelect(Rarbo, New System.Windows.Forms.TreeViewEventArgs(Rarbo.SelectedNode))
                    R_CurrentNode = ""
                End If
                R_ChargerListe()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                R_PositionnerBoutons(False)

            Case eTypeRecherche.Forme

                R_ModeListe = eModeListe.ArboPlusListe
                R_PositionnerListe()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                R_ChargerForme(Rarbo, "", 1, BCB_Params.NiveauPrechargTreeview)

                '' Demande de reposition de l'arbo
                If R_CurrentNode <> "" Then
                    ' Same one-time repositioning and optional replayed click, applied to the form
                    ' tree.
                    G_PositionnerArbo(Rarbo, R_CurrentNode)
                    '' Click sur l'Arborescence si false on redescend dans la hierarchy (click sur nouveau noeud provoqué par l'expand dans la pos de la scroll bar)
                    If ClickSurArbo Then Rarbo_AfterSelect(Rarbo, New System.Windows.Forms.TreeViewEventArgs(Rarbo.SelectedNode))
                    R_CurrentNode = ""
                End If

                R_ChargerListe()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                R_PositionnerBoutons(False)

            Case eTypeRecherche.CodeCIP

                R_ModeListe = eModeListe.ListeSeule
                R_PositionnerListe()

                ' The lookup is chosen by trimmed length. 13 or more characters are first
                ' converted with CIP13_CIP_Bcb, and 8 to 12 go through LibelleCIS_Bcb. Exactly 7
                ' go to LibelleProduit_Bcb, and fewer run no query and keep the blank row.
                ' Example: "12345678" takes the CIS path.
                If Len(Trim(RtbRech.Text)) >= 13 Then

                    '' Requete d'un libellé par code CIP.
                    L_retour = CIP13_CIP_Bcb(RtbRech.Text, L_CodeActive)
                    ' After the conversion, L_CodeActive is handed to the label lookup; on success
                    ' it becomes the row's code and the key for its abbreviated label.
                    S_BCB_resultattostring(L_CodeActive)
                    L_retour = LibelleProduit_Bcb(L_CodeActive, L_CodeActiving)
                    ' Array reset after the lookups, so only a return of 1 puts a product in slot
                    ' 0; anything else leaves one blank row.
                    ReDim R_Tab_Pdt(0)

                    '' Retour d'erreur sans produit.
                    If L_retour = 1 Then
                        R_Tab_Pdt(0).cip = L_CodeActive
                        R_Tab_Pdt(0).Commentaire = ""
                        R_Tab_Pdt(0).Libelle = S_BCB_LireLibelle(eLibelle.abrege, L_CodeActive)
                    End If

                Else
                    If Len(Trim(RtbRech.Text)) >= 8 Then

                        ' On the CIS path the typed text itself becomes the row's code, and the
                        ' returned text becomes its label.
                        L_retour = LibelleCIS_Bcb(RtbRech.Text, L_CodeActive)
                        S_BCB_resultattostring(L_CodeActive)
                        ReDim R_Tab_Pdt(0)

                        If L_retour = 1 Then
                            R_Tab_Pdt(0).cip = RtbRech.Text
                            R_Tab_Pdt(0).Commentaire = ""
                            R_Tab_Pdt(0).Libelle = L_CodeActive
                        End If

                    Else
                        If Len(Trim(RtbRech.Text)) >= 7 Then


                            L_retour = LibelleProduit_Bcb(RtbRech.Text, L_CodeActive)
                            ReDim R_Tab_Pdt(0)

                            If L_retour = 1 Then
                                R_Tab_Pdt(0).cip = Trim(RtbRech.Text)
                                R_Tab_Pdt(0).Commentaire = ""
                                ' The abbreviated label is tried first; when it comes back as
                                ' Nothing, the full product label is used instead.
                                R_Tab_Pdt(0).Libelle = S_BCB_LireLibelle(eLibelle.abrege, R_Tab_Pdt(0).cip)
                                If IsNothing(R_Tab_Pdt(0).Libelle) Then
                                    R_Tab_Pdt(0).Libelle = S_BCB_LireLibelle(eLibelle.Produit, R_Tab_Pdt(0).cip)
                                End If
                            End If

                        End If
                    End If
                End If


                If Rliste.DataSource = -1 Then

                    If IsMedicament_Bcb(R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip) Then

                        If Statut_Bcb(R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip, New Type_Statut) >
                       0 Then

                            L_retour = S_BCB_resultattotableautypestatut(L_Statut)

                            ' An empty AMM number in the status read back for the selected row
                            ' sets item 3 of CheckedListBox from the HAMM flag of prescription
                            ' line O_LigneOrdoEC.
                            If L_Statut.NumeroAMM = "" Then
                                CheckedListBox.SetItemChecked(3, BCB_Ordonnance.BCB_LigneOrdonnance(O_LigneOrdoEC).HAMM)
                            End If

                        End If
                    End If
                End If
                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case eTypeRecherche.Equivalent

                R_ModeListe = eModeListe.ListeSeule
                R_PositionnerListe()
                ' The code comes from the box, or from the box's Tag when the box is empty. The
                ' Tag is then emptied, so a code passed that way is used once.
                Dim L_CodeCIP As String = Trim(RtbRech.Text)

                If L_CodeCIP = "" Then L_CodeCIP = RtbRech.Tag
                RtbRech.Tag = ""

                ' A 13-character code is swapped for the converted code only when its label lookup
                ' returns 1; otherwise the code as entered is sent to the equivalents query.
                If Len(L_CodeCIP) >= 13 Then   '' Le code CIP fait maintenant 13 caractères
                    L_retour = CIP13_CIP_Bcb(L_CodeCIP, L_CodeActive)
                    S_BCB_resultattostring(L_CodeActive)
                    L_retour = LibelleProduit_Bcb(L_CodeActive, L_CodeActiving)
                    If L_retour = 1 Then L_CodeCIP = L_CodeActive
                End If

                '' Requete des produits équivalents.
                Dim T_result(0) As Type_Equivalent
                ' The query fills T_result; a positive count is then transferred into it, and a
                ' negative return skips the copy below.
                L_retour = ProduitsEquivalents_Bcb(L_CodeCIP, T_result, -1)

                '' Resultat de la recherche par équivalences.
                If L_retour > 0 Then

                    '' Transférer le résultat de la requete vers un type de tableau de produit.
                    L_retour = S_BCB_resultattotableautypeequivalent(T_result)

                End If

                ' Emptied before the copy, so a negative return leaves a single blank row.
                ReDim R_Tab_Pdt(0)
                If L_retour >= 0 Then
                    ' The transfer returns the upper bound of the lines, 0 for a single product;
                    ' with nothing found, the one slot copied is blank and the list stays empty.
                    ' ReDim takes the upper bound, so the array gets L_retour + 1 slots, indices 0
                    ' to L_retour, matching the loop. For example, 3 gives slots 0 to 3.
                    ReDim R_Tab_Pdt(L_retour)
                    For i = 0 To L_retour
                        R_Tab_Pdt(i).cip = T_result(i).CIP
                        R_Tab_Pdt(i).Libelle = T_result(i).Libelle_Produit
                        R_Tab_Pdt(i).Commentaire = ""
                    Next
                End If

                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case eTypeRecherche.Indication

                R_ModeListe = eModeListe.ArboPlusListe
                R_PositionnerListe()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                R_ChargerIndication(Rarbo)
                '' Créer une expression de recherche .

                R_ChargerListe()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                R_PositionnerBoutons(False)

            Case eTypeRecherche.Accessoire

                R_ModeListe = eModeListe.ArboPlusListe
                R_PositionnerListe()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                R_ChargerAccessoire(Rarbo)
                '' Créer une expression de recherche .
                R_ChargerListe()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                R_PositionnerBoutons(False)

            Case eTypeRecherche.CodeLPP

                R_ModeListe = eModeListe.ListeSeule
                R_PositionnerListe()

                If Len(Trim(RtbRech.Text)) >= 7 Then

                    ' Only the first 7 characters are kept, trimmed and written back to the box;
                    ' "1234567890" becomes "1234567". Shorter text runs no query and keeps the
                    ' blank row.
                    RtbRech.Text = Trim(VB.Left(RtbRech.Text, 7))
                    L_libelle = ""
                    '' Requete d'un libellé par code LPP.
                    ReDim R_Tab_Pdt(0)
                    L_retour = LPPProduits_Bcb(RtbRech.Text, New Type_Produit)

                    ' Any error is reported before the transfer fills R_Tab_Pdt. On a return of 1,
                    ' the row's code is set to the typed LPP code.
                    S_BCB_Erreur(L_retour, True, False)
                    S_BCB_resultattotableauproduit(R_Tab_Pdt)
                    If L_retour = 1 Then

                        R_Tab_Pdt(0).Commentaire = ""
                        R_Tab_Pdt(0).Libelle = R_Tab_Pdt(0).Libelle
                        R_Tab_Pdt(0).cip = Trim(RtbRech.Text)

                    End If

                End If

                R_ChargerListe()
                R_PositionnerBoutons(False)

            Case Else

                ' Types not handled above only get the empty layout and leave the list untouched.
                R_ModeListe = eModeListe.rien
                R_PositionnerListe()

        End Select

    End Sub

    ''Agissez sur le bouton RETOUR
    Private Sub IbtnRetour_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IbtnRetour.Click
        G_AfficherOnglet(-1)
    End Sub

    ''' <summary>
    ''' Each button of the array clears one dosage group: 0 clears the moment, 1 the first dosage
    ''' (Rtb 3 to 5 and Rcb 4), 2 the second (Rtb 6 to 8 and Rcb 5), and 3 the dose (Rtb 1, Rtb 2
    ''' and Rcb 1).
    ''' </summary>
    Private Sub RbtnSupprPosoArray_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RbtnSupprPosoArray.Click
        Dim Index As Short = RbtnSupprPosoArray.GetIndex(eventSender)
        Select Case Index

            Case 0 '' Supprimer le code moment
                Rcb(2).SelectedIndex = -1
                ' Each cleared control's own handler is called directly, so the cleared value
                ' reaches R_SaisiePoso exactly as a user edit would.
                Rcb_SelectedIndexChanged(Rcb(2), New System.EventArgs())

            Case 1 : '' Supprimer la posologie1
                Rtb(3).Text = ""
                Rtb_Leave(Rtb(3), New System.EventArgs())
                Rtb(4).Text = ""
                Rtb_Leave(Rtb(4), New System.EventArgs())
                Rtb(5).Text = ""
                Rtb_Leave(Rtb(5), New System.EventArgs())
                Rcb(4).SelectedIndex = -1
                Rcb_SelectedIndexChanged(Rcb(4), New System.EventArgs())

            Case 2 '' Supprimer la posologie2
                Rtb(6).Text = "" : Rtb_Leave(Rtb(6), New System.EventArgs())
                Rtb(7).Text = "" : Rtb_Leave(Rtb(7), New System.EventArgs())
                Rcb(5).SelectedIndex = -1 : Rcb_SelectedIndexChanged(Rcb(5), New System.EventArgs())
                Rtb(8).Text = "" : Rtb_Leave(Rtb(8), New System.EventArgs())

            Case 3 '' Supprimer la dose

                Rtb(1).Text = "" : Rtb_Leave(Rtb(1), New System.EventArgs())
                Rtb(2).Text = "" : Rtb_Leave(Rtb(2), New System.EventArgs())
                Rcb(1).SelectedIndex = -1 : Rcb_SelectedIndexChanged(Rcb(1), New System.EventArgs())

        End Select
    End Sub

    ''' <summary>
    ''' Index 1 changes the intake unit only when an item is selected. Indexes 2, 4 and 5 store the
    ''' selected pair's Value, or 0 when cleared, into R_SaisiePoso. Index 4 also recomputes via
    ''' R_DefinirTousLes. Other indexes only redraw.
    ''' </summary>
    Private Sub Rcb_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rcb.SelectedIndexChanged

        Dim Index As Short = Rcb.GetIndex(eventSender)

        '' Test sur le changement de l'unite de prise et du moment.
        Select Case Index
            Case 1 : If Rcb(Index).SelectedIndex >= 0 Then R_ChangerUnitePrise()

            Case 2 : If Rcb(Index).SelectedIndex >= 0 Then R_SaisiePoso.Code_Moment = CType(Rcb(Index).SelectedItem, Declaration.ValueDescriptionPair).Value Else R_SaisiePoso.Code_Moment = 0

            Case 4 '' Changement du nombre d'iterations de la posologie 1.
                If Rcb(Index).SelectedIndex >= 0 Then
                    R_SaisiePoso.Code_Duree1 = CType(Rcb(Index).SelectedItem, Declaration.ValueDescriptionPair).Value
                Else
                    R_SaisiePoso.Code_Duree1 = 0
                End If
                R_DefinirTousLes()

            Case 5 '' Changement du nombre d'iterations de la posologie 2.
                If Rcb(Index).SelectedIndex >= 0 Then R_SaisiePoso.Code_Duree2 = CType(Rcb(Index).SelectedItem, Declaration.ValueDescriptionPair).Value Else R_SaisiePoso.Code_Duree2 = 0
        End Select

        ' Redraw happens for every index, including those the Select ignores.
        R_AfficherPosoDecodee(False)

    End Sub

    ''' <summary>
    ''' Switches hospital products on or off in the query layer, then refreshes by search type. Name
    ''' searches are flagged for a later refresh. DC and indication replay the current tree click,
    ''' and all other types clear the list.
    ''' </summary>
    Private Sub RcbAvecHosp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RcbAvecHosp.CheckStateChanged
        Dim L_retour As Integer

        '' Positionner la commande SQL.
        If RcbAvecHosp.CheckState Then
            L_retour = ActiveHospitaliers_Bcb(1)
        Else
            L_retour = ActiveHospitaliers_Bcb(0)
        End If

        '' Préparer l'actualisation.
        Select Case R_TypeRecherche

            Case eTypeRecherche.nom
                R_Actualiser = True

            Case eTypeRecherche.DC
                Dim L_tn As TreeNode
                Dim L_tn2 As TreeNode
                Dim L_tnPere As TreeNode
                If Rarbo.SelectedNode IsNot Nothing Then
                    ' Both tree selections and the Rarbo2 node's parent are captured before the
                    ' replay, so the user can be returned to the same sub-node afterwards.
                    L_tn = Rarbo.SelectedNode
                    If Rarbo2.SelectedNode IsNot Nothing Then
                        L_tn2 = Rarbo2.SelectedNode
                        L_tnPere = Rarbo2.SelectedNode.Parent
                    End If
                    Rarbo_NodeMouseClick(Rarbo, New TreeNodeMouseClickEventArgs(Rarbo.SelectedNode, Windows.Forms.MouseButtons.None, 0, 0, 0))
                    Rarbo2.Refresh()
                    ' When a Rarbo2 node was selected, its parent is expanded, the node is
                    ' scrolled into view and its click is replayed to reload its products.
                    If L_tn2 IsNot Nothing Then
                        If L_tnPere IsNot Nothing Then L_tnPere.Expand()
                        L_tn2.EnsureVisible()
                        Rarbo2_NodeMouseClick(Rarbo2, New TreeNodeMouseClickEventArgs(L_tn2, Windows.Forms.MouseButtons.None, 0, 0, 0))
                    End If
                Else
                    ' With no node selected in Rarbo there is nothing to replay, so the list is
                    ' emptied instead.
                    R_EffacerListe()
                End If

            Case eTypeRecherche.Indication
                If Rarbo.SelectedNode IsNot Nothing Then
                    Rarbo_NodeMouseClick(Rarbo, New TreeNodeMouseClickEventArgs(Rarbo.SelectedNode, Windows.Forms.MouseButtons.None, 0, 0, 0))
                End If

            Case Else
                R_EffacerListe()

        End Select

    End Sub

    ''' <summary>
    ''' Leaves one blank slot, redisplays the list and calls R_PositionnerBoutons(False) for the
    ''' empty list.
    ''' </summary>
    Private Sub R_EffacerListe()

        '' Vider la liste.
        ReDim R_Tab_Pdt(0)
        R_ChargerListe()
        R_PositionnerBoutons(False)

    End Sub

    ''' <summary>
    ''' Only flags a refresh; the list is not reloaded here.
    ''' </summary>
    Private Sub RcbAvecSuppr_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RcbAvecSuppr.CheckStateChanged
        R_Actualiser = True
    End Sub

    Private Sub Rc1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rc1.Leave
        ' Leave forwards to MouseUp with empty mouse data, so a toggle made without the mouse
        ' still reaches R_SaisiePoso when focus moves on.
        Rc1_MouseUp(Rc1, New System.Windows.Forms.MouseEventArgs(0, 0, 0, 0, 0))
    End Sub

    Private Sub Rc1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Rc1.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        ' Unchecked stores 0; checked restores the first intake code from R_CurrentPoso.
        If Rc1.CheckState = CheckState.Unchecked Then
            R_SaisiePoso.Code_Prise1 = 0 '' inactive
        Else
            R_SaisiePoso.Code_Prise1 = R_CurrentPoso.Code_Prise1 '' active
        End If

        R_AfficherPosoDecodee(False)

    End Sub

    Private Sub Rc2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rc2.Leave
        Rc2_MouseUp(Rc2, New System.Windows.Forms.MouseEventArgs(0, 0, 0, 0, 0))
    End Sub

    Private Sub Rc2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Rc2.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        ' Same rule for the second intake: 0 when unchecked, the value from R_CurrentPoso when
        ' checked.
        If Rc2.CheckState = CheckState.Unchecked Then
            R_SaisiePoso.Code_Prise2 = 0 '' inactive
        Else
            R_SaisiePoso.Code_Prise2 = R_CurrentPoso.Code_Prise2 '' active
        End If

        R_AfficherPosoDecodee(False)

    End Sub

    Private Sub RcbTriParPrix_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RcbTriParPrix.CheckStateChanged
        ' Reloads only once R_LoadOk is True, so changes made before then are not applied to the
        ' list.
        If R_LoadOk Then
            R_ChargerListe()
        End If
    End Sub

    Private Sub RcMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RcMax.Leave
        ' Same Leave-to-MouseUp forwarding as for the intake checkboxes.
        RcMax_MouseUp(RcMax, New System.Windows.Forms.MouseEventArgs(0, 0, 0, 0, 0))
    End Sub

    Private Sub RcMax_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles RcMax.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' Unchecked stores 0 as the maximum; checked copies the maximum from R_CurrentPoso.
        If RcMax.CheckState = CheckState.Unchecked Then
            R_SaisiePoso.Maximum = 0 '' inactive
        Else
            R_SaisiePoso.Maximum = R_CurrentPoso.Maximum '' active
        End If

        R_AfficherPosoDecodee(False)

    End Sub

    Private Sub RcmbEtendue_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RcmbEtendue.SelectedIndexChanged
        ' Flags a refresh and puts the caret after the last character of the combo text.
        R_Actualiser = True
        RcmbEtendue.SelectionStart = RcmbEtendue.Text.Length
    End Sub

End Class
