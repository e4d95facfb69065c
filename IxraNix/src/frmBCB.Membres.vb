Imports VB = Microsoft.VisualBasic

' Members of frmBCB that its code calls: the trees of the search (forms, families, components,
' common names, laboratories, indications, accessories), the posology tree, the entry zone, the
' prescription list (Oliste) and the save when the window closes.
Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form

    ''' <summary>CIM-10 labels already read from the base, by code.</summary>
    Private listeCIM As New Dictionary(Of String, String)

    ''' <summary>Reads the text of the last BCB result: one entry per line, code and label separated by @.</summary>
    Private Function R_LireEntrees() As List(Of String())
        Dim liste As New List(Of String())
        Dim texte As String = Space(bcb.GetLenString_Bcb())
        bcb.GetString_Bcb(texte)
        texte = Replace(texte, Chr(0), "")
        For Each ligne As String In Split(texte, vbCrLf)
            If Trim(ligne) <> "" Then liste.Add(Split(ligne, "@"))
        Next
        Return liste
    End Function

    ''' <summary>Fills tv from the last BCB result, the key being the first field and the text the second.</summary>
    Private Sub R_RemplirArbo(ByRef tv As TreeView, ByVal reponse As Integer)
        tv.Nodes.Clear()
        S_BCB.S_BCB_Erreur(reponse, True, True)
        If reponse <= 0 Then Exit Sub
        For Each champs As String() In R_LireEntrees()
            Dim cle As String = Trim(champs(0))
            Dim libelle As String = IIf(UBound(champs) >= 1, Trim(champs(UBound(champs))), cle)
            If cle <> "" Then tv.Nodes.Add(cle, libelle)
        Next
    End Sub

    Private Sub R_ChargerComposant(ByRef tv As TreeView)
        R_RemplirArbo(tv, bcb.RecherchePAParPas_Bcb(Trim(RtbRech.Text), Nothing, "", BCB_Params.MaxListe))
    End Sub

    Private Sub R_ChargerDC(ByRef tv As TreeView)
        R_RemplirArbo(tv, bcb.RechercheClasseDCIParPas_Bcb(Trim(RtbRech.Text), Nothing, "", BCB_Params.MaxListe))
    End Sub

    Private Sub R_ChargerLaboratoire(ByRef tv As TreeView)
        R_RemplirArbo(tv, bcb.RechercheLaboratoireParPas_Bcb(Trim(RtbRech.Text), Nothing, "", BCB_Params.MaxListe))
    End Sub

    Private Sub R_ChargerIndication(ByRef tv As TreeView)
        R_RemplirArbo(tv, bcb.RechercheAMMParPas_Bcb(Trim(RtbRech.Text), Nothing, "", BCB_Params.MaxListe))
    End Sub

    Private Sub R_ChargerAccessoire(ByRef tv As TreeView)
        R_RemplirArbo(tv, bcb.RechercheAccessoire_Bcb(Trim(RtbRech.Text), Nothing))
    End Sub

    ''' <summary>Products of the common name chosen in Rarbo, listed in tv.</summary>
    Private Sub R_ChargerProduitDCI(ByRef tv As TreeView, ByVal code As String)
        Dim produits(0) As bcb.Type_Produit
        Dim reponse As Integer = bcb.MedDCToCIP_Bcb(code, produits)
        tv.Nodes.Clear()
        S_BCB.S_BCB_Erreur(reponse, True, True)
        If reponse <= 0 Then Exit Sub
        S_BCB.S_BCB_resultattotableauproduit(produits)
        For i As Integer = 0 To UBound(produits)
            If produits(i).cip <> "" Then tv.Nodes.Add(produits(i).cip, produits(i).Libelle)
        Next
    End Sub

    ''' <summary>The forms tree, level by level, as R_ChargerClasseBCB does for the classes.</summary>
    Private Sub R_ChargerForme(ByRef tv As TreeView, ByRef cle_parent As String, ByRef Niveau As Short, ByRef niveau_max As Short)
        Dim tForme(0) As bcb.Type_Forme
        Dim reponse As Integer
        If Niveau > niveau_max Then
            If cle_parent = "" Then Exit Sub
            tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(cle_parent & "_", "")
            Exit Sub
        End If
        If cle_parent = "" Then tv.Nodes.Clear()
        reponse = bcb.RechercheForme_Bcb(cle_parent, Nothing, 0)
        S_BCB.S_BCB_Erreur(reponse, True, False)
        If reponse <= 0 Then Exit Sub
        S_BCB.S_BCB_resultattotableautypeforme(tForme)
        For i As Integer = 0 To UBound(tForme)
            If tForme(i).forme = "" Then Continue For
            If cle_parent = "" OrElse tv.Nodes.Find(cle_parent, True).Length = 0 Then
                tv.Nodes.Add(tForme(i).forme, tForme(i).Libelle)
            Else
                tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(tForme(i).forme, tForme(i).Libelle)
            End If
            R_ChargerForme(tv, tForme(i).forme, Niveau + 1, niveau_max)
        Next
    End Sub

    ''' <summary>The families tree, level by level.</summary>
    Private Sub R_Chargerfamille(ByRef tv As TreeView, ByRef cle_parent As String, ByRef Niveau As Short, ByRef niveau_max As Short)
        Dim tFamille(0) As bcb.Type_Famille
        Dim reponse As Integer
        If Niveau > niveau_max Then
            If cle_parent = "" Then Exit Sub
            tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(cle_parent & "_", "")
            Exit Sub
        End If
        If cle_parent = "" Then tv.Nodes.Clear()
        reponse = bcb.RechercheFamille_Bcb(cle_parent, Nothing, 0)
        S_BCB.S_BCB_Erreur(reponse, True, False)
        If reponse <= 0 Then Exit Sub
        S_BCB.S_BCB_resultattotableautypefamille(tFamille)
        For i As Integer = 0 To UBound(tFamille)
            If tFamille(i).Famille = "" Then Continue For
            If cle_parent = "" OrElse tv.Nodes.Find(cle_parent, True).Length = 0 Then
                tv.Nodes.Add(tFamille(i).Famille, tFamille(i).Libelle)
            Else
                tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(tFamille(i).Famille, tFamille(i).Libelle)
            End If
            R_Chargerfamille(tv, tFamille(i).Famille, Niveau + 1, niveau_max)
        Next
    End Sub

    ''' <summary>The reference posologies of a product, one node per posology (key = its code).</summary>
    Private Sub R_ChargerPosologies(ByVal cip As String, ByRef tv As TreeView)
        Dim reponse As Integer
        R_EffacerPosologies(tv)
        reponse = bcb.PosoListe_Bcb(cip, Nothing, "", BCB_Patient.AgeMois, CInt(BCB_Patient.poidsKg), CInt(BCB_Patient.tailleCm), BCB_Patient.Sexe)
        S_BCB.S_BCB_Erreur(reponse, False, True)
        If reponse <= 0 Then Exit Sub
        For Each champs As String() In R_LireEntrees()
            If UBound(champs) >= 1 Then tv.Nodes.Add(Trim(champs(0)), Trim(champs(UBound(champs))))
        Next
    End Sub

    Private Sub R_EffacerPosologies(ByRef tv As TreeView)
        tv.Nodes.Clear()
        RtbPosoDec.Text = ""
    End Sub

    ''' <summary>Clears the product chosen and its posologies.</summary>
    Private Sub R_EffacerProduit()
        RlblProduit.Text = ""
        R_LastCIP = ""
        R_EffacerPosologies(RarboPoso)
        R_ActiverSaisie(False)
    End Sub

    ''' <summary>Enables the posology entry zone and the add buttons.</summary>
    Private Sub R_ActiverSaisie(ByVal Actif As Boolean)
        For Each c As Control In New Control() {_Rtb_1, _Rtb_2, _Rtb_3, _Rtb_4, _Rtb_5, _Rtb_6, _Rtb_7, _Rtb_8, _Rcb_1, _Rcb_2, _Rcb_4, _Rcb_5, Rc1, Rc2, RcMax, RCCommentaire, Checkperiode1, Checkperiode2, Checkperiode3, Commandpuis, CommandET}
            c.Enabled = Actif
        Next
        RbtnAjout.Enabled = Actif And IIf(R_ModeSaisie = eModeSaisie.Creation, BCB_Params.AutoriserAjouter, BCB_Params.AutoriserModifier)
        RbtnAjoutQuit.Enabled = RbtnAjout.Enabled
    End Sub

    ''' <summary>What the dose is given for: per kg (P) or per m² (S).</summary>
    Private Function R_DefinirLibellePosologieParX(ByRef p As bcb.Type_Posologie) As String
        Select Case UCase(Trim(p.Code_Par))
            Case "P" : Return "par kg"
            Case "S" : Return "par m²"
        End Select
        Return ""
    End Function

    ''' <summary>Tells about a product that the base marks with a SAM message (its recommendations).</summary>
    Private Sub AffichageMessagesSAM(ByVal cip As String, ByVal libelle As String)
        Dim medecin As String = ""
        Dim patient As String = ""
        If cip = "" Then Exit Sub
        If bcb.Recommandations_Bcb(cip, "", "", 0) > 0 Then
            S_BCB.S_BCB_resultattodoublestring(medecin, patient)
            If Trim(medecin) <> "" Then MsgBox(libelle & vbCrLf & vbCrLf & Trim(medecin), MsgBoxStyle.Information, S_BCB.S_BCB_TITRE)
        End If
    End Sub

    ''' <summary>The packaging (number of boxes) that the base gives for a quantity of take units, when AfficherBoitage is set.</summary>
    Private Function G_LireChaineConditionnement(ByVal cip As String, ByVal CodeUP As Integer, ByVal NbTotal As Single, ByVal TousLes As Integer, ByRef NbModulo As Single, ByRef NbMax As Single, ByRef NbUPT As Single) As String
        Dim retour As String = ""
        If Not BCB_Params.AfficherBoitage Or cip = "" Then Return ""
        If bcb.Boitage_Bcb(cip, CodeUP, NbTotal, retour) > 0 Then S_BCB.S_BCB_resultattostring(retour)
        Return Trim(retour)
    End Function

    ''' <summary>Lists the lines of the prescription in Oliste, with the total price.</summary>
    Private Sub O_ChargerListe(ByVal SelectionDerniere As Boolean)
        Dim total As Single = 0
        Oliste.Clear()
        For i As Integer = 0 To UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
            With BCB_Ordonnance.BCB_LigneOrdonnance(i)
                If .PosoReference.Code_CIP <> "" Or .Libelle <> "" Then
                    Oliste.AppendText(.Libelle & vbCrLf)
                    If .Posologie <> "" Then Oliste.AppendText("    " & .Posologie & vbCrLf)
                    If .Commentaire <> "" Then Oliste.AppendText("    " & .Commentaire & vbCrLf)
                    total += .prix
                End If
            End With
        Next
        OlblPrix.Text = Format(total, "Fixed") & " " & BCB_Params.Monnaie
        If SelectionDerniere Then Oliste.SelectionStart = Oliste.TextLength
        G_ActualiserBoutonsSortie()
    End Sub

    ''' <summary>The index of the prescription line under the caret of Oliste, or -1.</summary>
    Private Function O_LigneSelectionnee() As Short
        Dim ligneTexte As Integer = Oliste.GetLineFromCharIndex(Oliste.SelectionStart)
        Dim n As Integer = 0
        For i As Integer = 0 To UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
            With BCB_Ordonnance.BCB_LigneOrdonnance(i)
                If .PosoReference.Code_CIP <> "" Or .Libelle <> "" Then
                    Dim nb As Integer = 1 + IIf(.Posologie <> "", 1, 0) + IIf(.Commentaire <> "", 1, 0)
                    If ligneTexte >= n And ligneTexte < n + nb Then Return CShort(i)
                    n += nb
                End If
            End With
        Next
        Return -1
    End Function

    ''' <summary>Puts the chosen prescription line back into the entry zone to change it.</summary>
    Private Sub ObtnModifier_Click(sender As Object, e As EventArgs) Handles ObtnModifier.Click
        If O_LigneOrdoEC < 0 Then O_LigneOrdoEC = O_LigneSelectionnee()
        If O_LigneOrdoEC < 0 Then Exit Sub
        With BCB_Ordonnance.BCB_LigneOrdonnance(O_LigneOrdoEC)
            R_ModeSaisie = eModeSaisie.modification
            R_CurrentPoso = .PosoReference
            R_SaisiePoso = .PosoSaisie
            R_SaisiePosoDec = .PosoDecSaisie
            R_LastCIP = .PosoReference.Code_CIP
            RlblProduit.Text = .Libelle
        End With
        R_PositionnerBoutons(False)
        R_ActiverSaisie(True)
        G_AfficherOnglet(3)
    End Sub

    Private Sub ObtnSupprimer_Click(sender As Object, e As EventArgs) Handles ObtnSupprimer.Click
        Dim i As Short = O_LigneSelectionnee()
        If i < 0 Then Exit Sub
        BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP = ""
        BCB_Ordonnance.BCB_LigneOrdonnance(i).Libelle = ""
        O_ChargerListe(False)
    End Sub

    Private Sub ObtnSupprimerTout_Click(sender As Object, e As EventArgs) Handles ObtnSupprimerTout.Click
        If MsgBox("Supprimer toutes les lignes ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, S_BCB.S_BCB_TITRE) <> MsgBoxResult.Yes Then Exit Sub
        For i As Integer = 0 To UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
            BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP = ""
            BCB_Ordonnance.BCB_LigneOrdonnance(i).Libelle = ""
        Next
        O_ChargerListe(False)
    End Sub

    Private Sub ObtnAjouter_Click(sender As Object, e As EventArgs) Handles ObtnAjouter.Click
        R_ModeSaisie = eModeSaisie.Creation
        O_LigneOrdoEC = -1
        R_EffacerProduit()
        G_AfficherOnglet(3)
        RtbRech.Focus()
    End Sub

    Private Sub ObtnMono_Click(sender As Object, e As EventArgs) Handles ObtnMono.Click
        Dim i As Short = O_LigneSelectionnee()
        If i >= 0 Then G_AfficherMonographie(BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP)
    End Sub

    Private Sub ObtnFermer_Click(sender As Object, e As EventArgs) Handles ObtnFermer.Click
        Me.Close()
    End Sub

    Private Sub RbtnFermer_Click(sender As Object, e As EventArgs) Handles RbtnFermer.Click
        Me.Close()
    End Sub

    Private Sub Oliste_Click(sender As Object, e As EventArgs) Handles Oliste.Click, Oliste.KeyUp
        O_LigneOrdoEC = O_LigneSelectionnee()
        ObtnModifier.Enabled = O_LigneOrdoEC >= 0 And BCB_Params.AutoriserModifier
        ObtnSupprimer.Enabled = O_LigneOrdoEC >= 0 And BCB_Params.AutoriserSupprimer
        ObtnMono.Enabled = O_LigneOrdoEC >= 0
    End Sub

    Private Sub Oliste_DoubleClick(sender As Object, e As EventArgs) Handles Oliste.DoubleClick
        O_LigneOrdoEC = O_LigneSelectionnee()
        If O_LigneOrdoEC >= 0 And BCB_Params.AutoriserModifier Then ObtnModifier_Click(ObtnModifier, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' On closing: the result of the entry is True when the prescription has lines, which tells
    ''' the caller (S_BCB_Saisie) to take them. The window always closes.
    ''' </summary>
    Private Function G_Enregistrer() As Boolean
        Dim avecLignes As Boolean = False
        If BCB_Params.ModeControle Then Return True
        For i As Integer = 0 To UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
            If BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP <> "" Then avecLignes = True
        Next
        BCB_Params.BCB_ResultatSaisie = avecLignes
        BCB_Params.SaisieEnCours = False
        Return True
    End Function

    ''' <summary>A click on a node of the search tree selects it and lists its products (Rarbo_AfterSelect).</summary>
    Private Sub Rarbo_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles Rarbo.NodeMouseClick
        If e.Node Is Nothing Then Exit Sub
        If Rarbo.SelectedNode Is e.Node Then
            Rarbo_AfterSelect(Rarbo, New TreeViewEventArgs(e.Node, TreeViewAction.ByMouse))
        Else
            Rarbo.SelectedNode = e.Node
        End If
    End Sub

    ''' <summary>A click on a product of the common-name tree lists that product alone.</summary>
    Private Sub Rarbo2_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles Rarbo2.NodeMouseClick
        If e.Node Is Nothing Then Exit Sub
        Rarbo2.SelectedNode = e.Node
        ReDim R_Tab_Pdt(0)
        R_Tab_Pdt(0).cip = e.Node.Name
        R_Tab_Pdt(0).Libelle = e.Node.Text
        R_ChargerListe()
        R_PositionnerBoutons(False)
    End Sub

    ''' <summary>Double buffering of the window, so its many controls redraw without flicker.</summary>
    Private Sub Sub_DoubleBuffered()
        Me.DoubleBuffered = True
    End Sub

End Class
