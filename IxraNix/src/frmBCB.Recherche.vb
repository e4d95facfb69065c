' Runs the product search pane of the form. Picking a search type sets the search mode and clears
' input that no longer fits it. Key presses set R_Actualiser and restart RTimer, and the timer
' tick runs the search once enough characters are present. R_ChargerListe fills the Rliste grid
' from R_Tab_Pdt, querying price, reimbursement and status for each code, so that a grid row index
' equals its array index. The other routines lay out the list and trees for the list mode, build
' the patient summary label, enable action buttons from the selection and entry mode, and write an
' HTML page of linked documents.
Imports System.Windows.Forms.ListView
Imports DMPa

Partial Friend Class frmBCB
	Inherits System.Windows.Forms.Form
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Public flag that R_ChargerListe sets to True while it clears and refills Rliste, and back to
	''' False once filling ends.
	''' </summary>
	Public rlisteenchargement As Boolean

	''' <summary>
	''' Chooses between the Creation and modification button labels, and which permission enables
	''' RbtnAjout, in R_PositionnerBoutons.
	''' </summary>
	Private R_ModeSaisie As eModeSaisie


    Private Sub RcmbTypeRech_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RcmbTypeRech.SelectedIndexChanged
        ' Moves the previous R_LastCIP into the search box's Tag before resetting it.
        RtbRech.Tag = R_LastCIP
        R_LastCIP = ""
        Rarbo.Nodes.Clear()
        Rarbo2.Nodes.Clear()
        ' A Tag of "False" means the DC case below forced the checkbox on, so leaving a search
        ' type unchecks it again; either way the Tag is then cleared.
        If Not RCBDCI.Tag = "" Then
            If RCBDCI.Tag = "False" Then
                RCBDCI.Checked = False
            End If
            RCBDCI.Tag = ""
        End If
        ' Cases are 1-based, so SelectedIndex 0 is case 1 (nom). An index of -1 (no selection)
        ' gives 0, which falls to Case Else and empties the box.
        Select Case RcmbTypeRech.SelectedIndex + 1
            Case 1 'nom
                R_TypeRecherche = eTypeRecherche.nom
                ' Text shorter than the minimum is dropped rather than searched. With
                ' MinLettreRecherche 3, "ab" is cleared while "abc" is kept.
                If Len(RtbRech.Text) < BCB_Params.MinLettreRecherche Then RtbRech.Text = ""
            Case 2 'composant
                R_TypeRecherche = eTypeRecherche.Composant
                If Len(RtbRech.Text) < BCB_Params.MinLettreRecherche Then RtbRech.Text = ""
            Case 3 'DC
                R_TypeRecherche = eTypeRecherche.DC
                If Not RCBDCI.Checked Then
                    ' The Tag is set before Checked so the forced state is recorded and can be
                    ' undone when another search type is chosen.
                    RCBDCI.Tag = "False" 'pour forcer l'état à True
                    RCBDCI.Checked = True
                End If
            Case 4 'ClasseBCB
                R_TypeRecherche = eTypeRecherche.ClasseBCB
                If Len(RtbRech.Text) < BCB_Params.MinLettreRecherche Then RtbRech.Text = ""
            Case 5 'ClasseATC
                R_TypeRecherche = eTypeRecherche.ClasseATC
                If Len(RtbRech.Text) < BCB_Params.MinLettreRecherche Then RtbRech.Text = ""
            Case 6 'Laboratoire
                R_TypeRecherche = eTypeRecherche.Laboratoire
            Case 7 'forme
                R_TypeRecherche = eTypeRecherche.forme
                If Len(RtbRech.Text) < BCB_Params.MinLettreRecherche Then RtbRech.Text = ""
            Case 8 'famille
                R_TypeRecherche = eTypeRecherche.Famille
                If Len(RtbRech.Text) < BCB_Params.MinLettreRecherche Then RtbRech.Text = ""
            Case 9 'CodeCIP
                R_TypeRecherche = eTypeRecherche.CodeCIP
                ' A CIP entry is kept only if S_BCB_CipExiste finds it, not by its length.
                If Not S_BCB_CipExiste(RtbRech.Text) Then RtbRech.Text = ""

            Case 10 'équivalent
                R_TypeRecherche = eTypeRecherche.Equivalent
            Case 11 'indications
                R_TypeRecherche = eTypeRecherche.Indication
            Case 12 'dispositifs 
                R_TypeRecherche = eTypeRecherche.Accessoire
                If Len(RtbRech.Text) < BCB_Params.MinLettreRecherche Then RtbRech.Text = ""
            Case 13 'CodeLPP
                R_TypeRecherche = eTypeRecherche.CodeLPP
                If Not S_BCB_LPPExiste(RtbRech.Text) Then RtbRech.Text = ""
            Case Else
                R_TypeRecherche = eTypeRecherche.Aucune
                RtbRech.Text = ""
        End Select

        ' R_Actualiser is set so that the next RTimer tick reruns the search with the new type.
        R_AfficherChampsSelection()

        R_Actualiser = True
        R_PositionnerListe()


    End Sub
	
	''' <summary>
	''' Fetches recommendations for the current CIP and reads them into Resultat and Code_Resultat.
	''' It passes these with the product label and posology comment to R_GenererCommentaire, loads
	''' the generated page in the browser, then activates tab 4 through its click handler.
	''' </summary>
	Private Sub R_AfficherCommentaire()
		Dim Resultat As String
		Dim Code_Resultat As String
		Dim retour As Short
		Resultat = ""
		Code_Resultat = ""
		retour = bcb.Recommandations_Bcb(R_CurrentPoso.Code_CIP, "", "", 0)
		retour = S_BCB_resultattodoublestring(Resultat, Code_Resultat)
		R_GenererCommentaire(S_BCB_LireLibelle(eLibelle.Produit, R_CurrentPoso.Code_CIP), R_CurrentPoso.Commentaire, Resultat, Code_Resultat)
		
		IWebBrowser.Navigate(BCB_Params.HTMLTMP_commentaire)
		
		Onglet_Click(Onglet(4), New System.EventArgs())
	End Sub
	
	Private Sub RtbRech_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles RtbRech.KeyUp
        ' Static, so it keeps the last trimmed text between key presses. In the default branch,
        ' only a real change of text asks for a new search; keys that leave the text unchanged do
        ' not.
        Static cu As String
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 moves the modifier bits down, giving 1 for Shift, 2 for
        ' Control and 4 for Alt.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

		If Len(RtbRech.Text) < BCB_Params.MinLettreRecherche Then
			RtbRech.ForeColor = System.Drawing.Color.Red
		Else
			RtbRech.ForeColor = System.Drawing.Color.Black
		End If
		Select Case R_TypeRecherche
			' An LPP code stays red below 7 characters; from 7 characters on it turns black and
			' asks for a search.
			Case eTypeRecherche.CodeLPP
				If Len(RtbRech.Text) < 7 Then
					RtbRech.ForeColor = System.Drawing.Color.Red
				Else
					RtbRech.ForeColor = System.Drawing.Color.Black
					R_Actualiser = True
				End If
			' A CIP entry is accepted only at exactly 7, 8 or 13 characters. For example, a length
			' of 9 to 12 stays red and does not trigger a search.
			Case eTypeRecherche.CodeCIP
				RtbRech.ForeColor = System.Drawing.Color.Red
				If Len(RtbRech.Text) = 7 Then
					RtbRech.ForeColor = System.Drawing.Color.Black
					R_Actualiser = True
				End If
				If Len(RtbRech.Text) = 8 Then
					RtbRech.ForeColor = System.Drawing.Color.Black
					R_Actualiser = True
				End If
                If Len(RtbRech.Text) = 13 Then 'Data matrix
                    RtbRech.ForeColor = System.Drawing.Color.Black
                    R_Actualiser = True
                End If

            ' Code searches never update cu, so switching back to a text search compares against
            ' the last text typed under a text type.
            Case Else
                If Trim(RtbRech.Text) <> cu Then
                    cu = Trim(RtbRech.Text)
                    R_Actualiser = True
                End If
        End Select
        ' Turning the timer off and on restarts its interval, so the search fires only after
        ' typing pauses.
        RTimer.Enabled = False
		RTimer.Enabled = True
		
	End Sub

    Private Sub RTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RTimer.Tick
        Dim MinLettre As Short
        ' Laboratory and DC searches start from one character; every other type waits for
        ' MinLettreRecherche.
        MinLettre = IIf((R_TypeRecherche = eTypeRecherche.Laboratoire Or R_TypeRecherche = eTypeRecherche.DC), 1, BCB_Params.MinLettreRecherche)
        ' The timer is held off while a search runs and switched back on at the end, so ticks keep
        ' coming and simply idle while R_Actualiser is False.
        RTimer.Enabled = False


        If R_Actualiser Then
            ' An empty box also runs the search. With a minimum of 3, "" and "abc" search at once,
            ' while "ab" leaves R_Actualiser set until enough is typed.
            If Len(Trim(RtbRech.Text)) = 0 Or Len(Trim(RtbRech.Text)) >= MinLettre Then
                R_Actualiser = False
                R_AfficherResultat(True)
            End If
        End If

        RTimer.Enabled = True
    End Sub
	Private Sub R_PositionnerListe()
		' All three panels are hidden first, then only those used by R_ModeListe are shown.
		Rliste.Visible = False
		Rarbo.Visible = False
		Rarbo2.Visible = False
		
		Select Case R_ModeListe
			Case eModeListe.ListeSeule
                Rliste.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Rliste.Visible = True
            Case eModeListe.ArboPlusListe
                ' One third of the layout width. For example, a width of 900 gives a tree of 300.
                Rarbo.Width = TLP_liste_rech.Width / 3
                Rliste.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Rarbo.Visible = True
                Rliste.Visible = True

            Case eModeListe.ArboPlusArboPlusListe
                Rarbo.Visible = True
                Rliste.Visible = True
                Rarbo2.Visible = True
                ' In the three-panel mode each tree takes a fifth, so 180 each at a width of 900.
                Rarbo.Width = TLP_liste_rech.Width / 5
                Rarbo2.Width = TLP_liste_rech.Width / 5
                RbtnArbo.Visible = False ' en mode arbo + arbo + liste, pas de bouton Arbo.
        End Select
		
		R_PositionnerBoutonArbo()
		
		' Types with no case here (Accessoire, CodeLPP, Aucune) keep whatever tooltip was set
		' before.
		Select Case R_TypeRecherche
			Case eTypeRecherche.Indication
                ToolTip1.SetToolTip(RtbRech, "Tapez ici le début de l'indication recherchés")
            Case eTypeRecherche.nom
                ToolTip1.SetToolTip(RtbRech, "Tapez ici le début du nom recherché")
            Case eTypeRecherche.Composant
                ToolTip1.SetToolTip(RtbRech, "Vous pouvez indiquer deux chaines de caractères, séparées par un espace (cell fong, ""acide lac"" 270, ...)")
            Case eTypeRecherche.DC
                ToolTip1.SetToolTip(RtbRech, "Tapez ici le début du nom recherché")
            Case eTypeRecherche.ClasseBCB
                ToolTip1.SetToolTip(RtbRech, "Tapez ici le début d'un code ou une chaine de caractères à rechercher dans le nom de la classe")
            Case eTypeRecherche.ClasseATC
                ToolTip1.SetToolTip(RtbRech, "Tapez ici le début d'un code ou une chaine de caractères à rechercher dans le nom de la classe")
            Case eTypeRecherche.Laboratoire
                ToolTip1.SetToolTip(RtbRech, "Tapez ici le début du nom du laboratoire recherché")
            Case eTypeRecherche.forme
                ToolTip1.SetToolTip(RtbRech, "Tapez ici une chaine de caractères à rechercher dans la forme galénique")
            Case eTypeRecherche.Famille
                ToolTip1.SetToolTip(RtbRech, "Tapez ici une chaine de caractères à rechercher dans le nom de la famille")
            Case eTypeRecherche.CodeCIP
                ToolTip1.SetToolTip(RtbRech, "Tapez ici le code CIP recherché")
            Case eTypeRecherche.Equivalent
                ToolTip1.SetToolTip(RtbRech, "Tapez ici le code CIP du produit dont vous recherchez les équivalents")
        End Select
		
		
	End Sub

	Private Sub R_ChargerListe()

		Dim retour As Integer
        Dim i As Integer
        Dim k As Integer
        ' One-character buffer handed to the pictogram calls below.
        Dim ImgTmp As String = Space(1)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        rlisteenchargement = True
        Rliste.Rows.Clear()
        Rliste.Visible = False
        Rliste.Tag = ""

        ' Sorting happens before filling, so grid order follows the sorted R_Tab_Pdt.
        R_TrierListe()
        Dim Prix As Single


        ' An empty array, or a first entry with no label, means no results: the grid stays empty
        ' and the count label is hidden.
        If UBound(R_Tab_Pdt) < 0 Then GoTo FinListe
        If R_Tab_Pdt(0).Libelle = "" Then GoTo FinListe
        ' k counts only rows actually added. It falls behind i once a hospital product is skipped
        ' in a DC search with RcbAvecHosp unchecked, so each product shown is moved down to slot k
        ' and the array is cut to the rows shown: a grid row index stays its R_Tab_Pdt index.
        k = -1
        For i = 0 To UBound(R_Tab_Pdt)
            If R_TypeRecherche = eTypeRecherche.DC Then
                If Not RcbAvecHosp.Checked Then
                    If ProduitHospitalier_Bcb(R_Tab_Pdt(i).cip) Then GoTo suivp
                End If
            End If
            k = k + 1
            R_Tab_Pdt(k) = R_Tab_Pdt(i)
            ' Image 0 is the default for every icon cell; other images replace it only when the
            ' product has that property.
            Rliste.Rows.Add() 'image
            If ProduitHospitalier_Bcb(R_Tab_Pdt(i).cip) Then
                Rliste.Rows(k).Cells(0).Value = Me.RImageList.Images(1)
            Else
                Rliste.Rows(k).Cells(0).Value = Me.RImageList.Images(0)
            End If
            Rliste.Rows(k).Cells(1).Value = R_Tab_Pdt(i).Libelle 'Libellé

            ' Labels carrying "[SUP]" are shown in red, and column 5 gets image 9.
            If InStr(R_Tab_Pdt(i).Libelle, "[SUP]") > 0 Then
                Rliste.Rows(k).Cells(1).Style.ForeColor = System.Drawing.Color.Red
            End If

            ' Column 2 is queried with False and column 3 with True. Zero or negative values show
            ' "(NR)", and 12.5 is shown as 12.50 followed by the currency.
            Prix = S_BCB_PrixProduit(R_Tab_Pdt(i).cip, False)
            If Prix > 0 Then
                Rliste.Rows(k).Cells(2).Value = Format(Prix, "fixed") & " " & BCB_Params.Monnaie
            Else
                Rliste.Rows(k).Cells(2).Value = "(NR)"
            End If
            Prix = S_BCB_PrixProduit(R_Tab_Pdt(i).cip, True)
            If Prix > 0 Then
                Rliste.Rows(k).Cells(3).Value = Format(Prix, "fixed") & " " & BCB_Params.Monnaie
            Else
                Rliste.Rows(k).Cells(3).Value = "(NR)"
            End If
            Prix = S_BCB_tauxRemb(R_Tab_Pdt(i).cip)
            If Prix > 0 Then
                Rliste.Rows(k).Cells(4).Value = Prix & " %"
            Else
                Rliste.Rows(k).Cells(4).Value = "(NR)"
            End If
            If InStr(R_Tab_Pdt(i).Libelle, "[SUP]") > 0 Then
                Rliste.Rows(k).Cells(5).Value = Me.RImageList.Images(9) 'produit supprimé
            Else
                Rliste.Rows(k).Cells(5).Value = Me.RImageList.Images(0)
            End If
            If ProduitDopant_Bcb(R_Tab_Pdt(i).cip) Then
                Rliste.Rows(k).Cells(6).Value = Me.RImageList.Images(2)
            Else
                Rliste.Rows(k).Cells(6).Value = Me.RImageList.Images(0)
            End If
            Rliste.Rows(k).Cells(7).Value = Me.RImageList.Images(0)
            ' These checks share column 7 and the label colour, and a later match overwrites an
            ' earlier one. For example, a product that is both referent and generic ends with
            ' image 4 in DarkGreen.
            If ProduitReferent_Bcb(R_Tab_Pdt(i).cip) Then
                Rliste.Rows(k).Cells(7).Value = Me.RImageList.Images(3)
                Rliste.Rows(k).Cells(1).Style.ForeColor = System.Drawing.Color.DarkBlue
            End If

            If ProduitGenerique_Bcb(R_Tab_Pdt(i).cip) Then
                Rliste.Rows(k).Cells(7).Value = Me.RImageList.Images(4)
                Rliste.Rows(k).Cells(1).Style.ForeColor = System.Drawing.Color.DarkGreen
            End If
            If IsReferentBiosimilaires_Bcb(R_Tab_Pdt(i).cip) Then
                Rliste.Rows(k).Cells(7).Value = Me.RImageList.Images(3)
                Rliste.Rows(k).Cells(1).Style.ForeColor = System.Drawing.Color.DarkSlateBlue
            End If

            If IsBiosimilaire_Bcb(R_Tab_Pdt(i).cip) Then
                Rliste.Rows(k).Cells(7).Value = Me.RImageList.Images(3)
                Rliste.Rows(k).Cells(1).Style.ForeColor = System.Drawing.Color.DarkSlateBlue
            End If

            'commentaire
            Rliste.Rows(k).Cells(10).Value = Me.RImageList.Images(0)
            GetPictogramme_Bcb(R_Tab_Pdt(i).cip, ImgTmp)
            ' The buffer is reset to one space before GetString_Bcb reads the pictogram code into
            ' it. Codes "1", "2" and "3" map to images 5, 6 and 7; any other value keeps image 0.
            ImgTmp = " "
            retour = GetString_Bcb(ImgTmp)
            Select Case ImgTmp
                Case "1"
                    Rliste.Rows(k).Cells(10).Value = Me.RImageList.Images(5)
                Case "2"
                    Rliste.Rows(k).Cells(10).Value = Me.RImageList.Images(6)
                Case "3"
                    Rliste.Rows(k).Cells(10).Value = Me.RImageList.Images(7)
            End Select

            If ExisteLien_Bcb(R_Tab_Pdt(i).cip) Then
                Rliste.Rows(k).Cells(8).Value = Me.RImageList.Images(8)
            Else
                Rliste.Rows(k).Cells(8).Value = Me.RImageList.Images(0)
            End If
            Rliste.Rows(k).Cells(9).Value = Me.RImageList.Images(0)

            Dim log As bcb.Type_Statut = Nothing
            ' Image 17 appears only when Statut_Bcb returns more than 0, the decoded status code
            ' is nonzero and LibellePresc1 is filled.
            If bcb.Statut_Bcb(R_Tab_Pdt(i).cip, Nothing) > 0 Then
                retour = S_BCB_resultattotableautypestatut(log)
                If log.CodeStatut <> 0 Then
                    If log.LibellePresc1 <> "" Then
                        Rliste.Rows(k).Cells(9).Value = Me.RImageList.Images(17) 'enregitré
                    Else
                        Rliste.Rows(k).Cells(9).Value = Me.RImageList.Images(0)
                    End If
                Else
                    Rliste.Rows(k).Cells(9).Value = Me.RImageList.Images(0)
                End If

            Else
                Rliste.Rows(k).Cells(9).Value = Me.RImageList.Images(0)
            End If

suivp:
        Next
        ' The resize only runs when at least one row was added, cutting the array to the k + 1
        ' rows shown.
        If k >= 0 Then ReDim Preserve R_Tab_Pdt(k)

FinListe:
        Rliste.Visible = True
        rlisteenchargement = False

        ' The count tooltip is singular only for exactly one row ("1 produit trouvé"). The
        ' selection is cleared so no product starts selected.
        If Rliste.Rows.Count = 0 Then
            RlblNbProd.Visible = False
        Else
            RlblNbProd.Visible = True
            RlblNbProd.Text = Rliste.Rows.Count
            ToolTip1.SetToolTip(RlblNbProd, CStr(Rliste.Rows.Count & IIf(Rliste.Rows.Count = 1, " produit trouvé", " produits trouvés")))
            Rliste.ClearSelection()
        End If


		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Public Sub AfficherLargeurColonnes(ByRef g As System.Windows.Forms.DataGridView)
		
	End Sub
	
	''' <summary>
	''' Builds a one-line patient summary, adding each known item after " - ". It starts with Enfant
	''' for 0 to 192 months (under 16 years). Otherwise it uses Homme for Sexe "M" and Femme for
	''' anything else, including a negative age. For example, with only weight 60 and height 165 it
	''' gives "Femme - 60.0 kg - 165 cm".
	''' </summary>
	Private Sub R_AfficherInfosPatient()
		Dim info As String
		Dim infotaille As String
		Dim libtmp As String
		Dim libtmp2 As String
		info = ""
		infotaille = ""
		With BCB_Patient
			If (.AgeMois >= 0 And .AgeMois <= 192) Then 'Avant 16 ans : enfant
				info = "Enfant"
			Else
				info = IIf(.Sexe = "M", "Homme", "Femme")
				
			End If
			
			If IsDate(.Datenaissance) Then
				libtmp = " - "
				libtmp2 = "(" & .Datenaissance & ")"
				AjouterInfosPatient(info, libtmp, libtmp2)
				
			End If
			
			If .LibelleAge <> "" Then
				libtmp2 = " - "
				
				AjouterInfosPatient(info, libtmp2, .LibelleAge)
			End If
			
			If Not .poidsKg = 0 Then
				infotaille = Format(.poidsKg, "0.0") & " kg"
			End If
			
			If Not .tailleCm = 0 Then
				' The height joins the weight with " - " only when a weight was written first.
				infotaille = infotaille & IIf(infotaille <> "", " - ", "") & .tailleCm & " cm"
			End If
			
			If Not infotaille = "" Then
				libtmp2 = " - "
				
				AjouterInfosPatient(info, libtmp2, infotaille)
			End If
			
			' The same buffer is reused for the IMC and body surface segment, so it is emptied
			' first.
			infotaille = ""
			If Not .IMC = "" Then
				infotaille = infotaille & "IMC " & .IMC
			End If
			If Not .SurfaceCorporelle = "" Then
				infotaille = infotaille & IIf(infotaille <> "", " - ", "") & .SurfaceCorporelle & " m²"
			End If
			
			If Not infotaille = "" Then
				libtmp2 = " - "
				AjouterInfosPatient(info, libtmp2, infotaille)
			End If
			
			If Not .Grossesse = 0 Then
				libtmp2 = " - "
				libtmp = "Grossesse " & .SemainesGrossesse & " semaines"
				AjouterInfosPatient(info, libtmp2, libtmp)
			End If
			
			If Not .Allaitement = 0 Then
				libtmp = " - "
				libtmp2 = "Allaitement"
				AjouterInfosPatient(info, libtmp, libtmp2)
			End If
			
			If Not .ClairanceCreatinine = "" Then
				libtmp2 = " - "
                libtmp = "Clairance à la créatinine : " & .ClairanceCreatinine & " ml/min"
                AjouterInfosPatient(info, libtmp2, libtmp)
            End If
            If Not .InsuffisanceHepatique = "" Then
                libtmp = " - "
                libtmp2 = "Insuffisance hépatique : classe " & .InsuffisanceHepatique
                AjouterInfosPatient(info, libtmp, libtmp2)
            End If
        End With
		
		lblInfo.Text = info
        ToolTip1.SetToolTip(lblInfo, lblInfo.Text)
	End Sub
	
	''' <summary>
	''' Infos is ByRef, so the caller's string grows with each call.
	''' </summary>
	Private Sub AjouterInfosPatient(ByRef Infos As String, ByRef separation As String, ByRef ajout As String)
		Infos = Infos & separation & ajout
		
	End Sub
	
	''' <summary>
	''' Does nothing until R_LoadOk is set. A list click positions the selected product; any other
	''' call clears the posology tree.
	''' </summary>
	Private Sub R_PositionnerBoutons(ByRef ClickSurListe As Boolean)
		Dim bcip As Boolean
		If Not R_LoadOk Then GoTo Sortie
		If ClickSurListe Then
			R_PositionnerProduit()
		Else
			R_EffacerPosologies(RarboPoso)
		End If
		RbtnMono.Enabled = Rliste.Rows.Count > 0
		rbtnsmr.Enabled = Rliste.Rows.Count > 0
		RbtnIPC.Enabled = Rliste.Rows.Count > 0
		RbtnAjout.Text = IIf(R_ModeSaisie = eModeSaisie.Creation, "A&jouter", "Modi&fier")
		RbtnAjoutQuit.Text = IIf(R_ModeSaisie = eModeSaisie.Creation, "Ajouter &et Quitter", "Modi&fier &et Quitter")
		' Add buttons start disabled and are enabled only with a selected row and either a decoded
		' posology or modification mode. The mode then picks AutoriserAjouter or
		' AutoriserModifier.
		RbtnAjout.Enabled = False
		RbtnAjoutQuit.Enabled = False
		
		If Rliste.Rows.Count > 0 Then
			
            If Rliste.SelectedRows.Count > 0 Then
                ' The selected row index is used directly as an R_Tab_Pdt index, which holds
                ' because R_ChargerListe keeps grid rows and array entries aligned.
                bcip = bcb.ExisteLien_Bcb(R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip)

                RbtnDoc.Enabled = bcip

                If RtbPosoDec.Text <> "" Or R_ModeSaisie = eModeSaisie.modification Then
                    RbtnAjout.Enabled = IIf(R_ModeSaisie = eModeSaisie.Creation, BCB_Params.AutoriserAjouter, BCB_Params.AutoriserModifier)

                    RbtnAjoutQuit.Enabled = RbtnAjout.Enabled
                End If
            Else
                RbtnDoc.Enabled = False
            End If
        Else
            RbtnDoc.Enabled = False
        End If

Sortie: 
		
	End Sub
	
	Private Sub R_PositionnerBoutonArbo()
		' In DC mode the button is left as it is.
		If R_TypeRecherche = eTypeRecherche.DC Then GoTo Sortie
		' Visible only with the tree shown, a non-blank search text, and a class, form or family
		' search.
		RbtnArbo.Visible = Rarbo.Visible And Trim(RtbRech.Text) <> "" And (R_TypeRecherche = eTypeRecherche.ClasseATC Or R_TypeRecherche = eTypeRecherche.ClasseBCB Or R_TypeRecherche = eTypeRecherche.forme Or R_TypeRecherche = eTypeRecherche.Famille)
		
		
Sortie: 
	End Sub
	
	''' <summary>
	''' Fills the page template with the CSS and product name, then adds one row per link whose
	''' CodeLien is set. It writes the result to RacineLien &amp; ".htm" and returns True.
	''' </summary>
	Private Function R_GenererListeLiens(ByRef Produit As String, ByRef t() As bcb.Type_Lien) As Boolean
		Dim CodeHTML As String
		Dim LigneHTML As String
		Dim LienHTML As String
		Dim i As Short
		Dim LignePosoHTML As String
		CodeHTML = ""
		CodeHTML = S_BCB_LireFichierBinaire(BCB_Params.HTML_liens, 69)
		CodeHTML = Replace(CodeHTML, "%CSS", BCB_Params.CSS_monographie)
		CodeHTML = Replace(CodeHTML, "%PRODUIT", Produit)
		
		i = 0
		LigneHTML = ""
		LigneHTML = S_BCB_LireFichierBinaire(BCB_Params.HTML_liens_ligne, 71)
		LignePosoHTML = ""
		LienHTML = ""
		
		' With an empty array, UBound gives -1, so the loop is skipped and %LIGNE is replaced by
		' nothing.
		For i = 0 To UBound(t)
			If t(i).CodeLien <> "" Then
				LienHTML = LigneHTML
				LienHTML = Replace(LienHTML, "%DATE", t(i).Date_Renamed)
				LienHTML = Replace(LienHTML, "%SOURCE", t(i).Source)
				LienHTML = Replace(LienHTML, "%TITRE", t(i).Titre)
				' The file name uses the array index, not a count of kept links. For example, i =
				' 7 with extension "pdf" gives RacineLien & "007.pdf", and skipped entries leave
				' gaps in the numbering.
				LienHTML = Replace(LienHTML, "%LIEN", BCB_Params.RacineLien & Format(i, "000") & "." & t(i).Extension)
				
				LignePosoHTML = LignePosoHTML & LienHTML
			End If
			
		Next 
		
		CodeHTML = Replace(CodeHTML, "%LIGNE", LignePosoHTML)
		
		Dim fichierListeLiens As String
		fichierListeLiens = BCB_Params.RacineLien & ".htm"
		' File number 70 is opened for output, overwriting any previous list, and closed right
		' after the single write.
		FileOpen(70, fichierListeLiens, OpenMode.Output)
		PrintLine(70, CodeHTML)
		FileClose(70)
		
		R_GenererListeLiens = True
	End Function
End Class
