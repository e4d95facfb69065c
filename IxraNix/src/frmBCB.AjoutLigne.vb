' Validates the product and posology being entered and stores them as one line of BCB_Ordonnance.
' AjouterModifier has two paths. When R_CurrentPoso has no CIP code, a short path writes the
' selected list entry directly. Otherwise the full path runs checks on the product: ATC classes,
' market withdrawal, restricted prescription, maximum duration and posology alerts. It gathers the
' warnings into a single yes/no prompt and copies the shared R_CurrentPoso, R_SaisiePoso,
' R_SaisiePosoDec and R_NbRenouv state into the chosen line. R_ChoisirLigneOrdo picks or appends
' that line, and the form is then reset for the next entry.
Imports DMPa
Imports vidalapi.vidal
Imports Fisigrille
Imports Ixranix.tailleContainsConst


Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form

#Region "Methodes"

    ''' <summary>
    ''' Returns True only when a line was written; every early Exit Function leaves the result at
    ''' the Boolean default, False, so the caller sees a refusal.
    ''' </summary>
    Private Function AjouterModifier() As Boolean

        ' Both entry boxes blank is refused only when AfficherBoitage is False; with
        ' AfficherBoitage True an entry without either value goes on.
        If (Trim(Rtb(6).Text) = "") And (Trim(Rtb(7).Text) = "") Then

            If BCB_Params.AfficherBoitage = False Then

                MsgBox("Vous devez renseigner soit la durèe de traitement,soit le nombre de conditionnement.", vbInformation, "IxraNix - bcb")
                Exit Function
            End If

        End If

        Dim ligneOrdo As Short

        Dim Classe() As bcb.Type_Classe
        Dim Liblibelle As String
        Dim libelleClasse As String

        Dim Statut2 As bcb.Type_Statut2

        Dim AfficherDureeMax As Boolean
        Dim pendant1 As Long

        Dim posoDecode2 As bcb.Type_PosoDec

        Dim produitSupprime As String

        Dim Libelle As String

        Dim Resultat As Integer

        Dim flgTSO As Boolean
        Dim flgPharmaciePossible As Boolean
        Dim flgMEX As Boolean

        ' Short path taken when no CIP code is set: only search types 0, 8, 11 and 12 of
        ' RcmbTypeRech are accepted, any other index shows the empty-code message and returns
        ' False.
        If ((R_CurrentPoso.Code_CIP = Nothing)) Then
            If RcmbTypeRech.SelectedIndex = 11 Or RcmbTypeRech.SelectedIndex = 12 Or RcmbTypeRech.SelectedIndex = 8 Or RcmbTypeRech.SelectedIndex = 0 Then
                ' On this path the AfficherBoitage test is not tied to the boxes, so it only
                ' continues when AfficherBoitage is True.
                If BCB_Params.AfficherBoitage = False Then

                    MsgBox("Vous devez renseigner soit la durèe de traitement,soit le nombre de conditionnement.", vbInformation, "IxraNix - bcb")
                    Exit Function
                End If
                RlblProduit.ForeColor = RbtnFermer.BackColor
                ' The code always comes from R_Tab_Pdt at the selected row index of RListe, so
                ' both must be in the same order and a row must be selected; for type 12 the label
                ' text already shown is kept.
                If RcmbTypeRech.SelectedIndex <> 12 Then
                    RlblProduit.Text = S_BCB_LireLibelle(eLibelle.Produit, R_Tab_Pdt(RListe.SelectedRows(0).Index).cip, 0)
                End If
                RlblProduit.Tag = R_Tab_Pdt(RListe.SelectedRows(0).Index).cip

                ' The slot is taken before any field is written; in creation mode this may grow
                ' BCB_LigneOrdonnance by one.
                ligneOrdo = R_ChoisirLigneOrdo()

                R_CurrentPoso.Code_CIP = RlblProduit.Tag

                Libelle = RlblProduit.Text

                ' A trailing Chr(0) is removed from the label, e.g. "ABC" & Chr(0) becomes "ABC";
                ' a label without it is kept as is.
                If Microsoft.VisualBasic.Right(Libelle, 1) = Chr(0) Then
                    Libelle = Microsoft.VisualBasic.Left(Libelle, Microsoft.VisualBasic.Len(Libelle) - 1)
                End If

                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).Libelle = Libelle

                ' Type 12 stores an LPP line: the LPP reference is read and, only when the call
                ' returns more than 0, converted before codeLPP and libelleLPP are copied; its
                ' posology is the free text of RtbPosoDec. Every other type is stored as "ACC".
                If RcmbTypeRech.SelectedIndex = 12 Then
                    BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).TypeCode = "LPP"
                    BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).Code = RlblProduit.Tag
                    Dim ReferenceLPP As bcb.Type_ReferenceLPP
                    Resultat = ReferenceLPP_Bcb(CStr(RlblProduit.Tag), ReferenceLPP)
                    'affecte les valeur de la reference BCB à la version pour IXRANIX
                    If Resultat > 0 Then


                        Resultat = S_BCB_resultattoTypeReferenceLPP(ReferenceLPP)
                        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).codeLPP = ReferenceLPP.CodeLPP
                        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).libelleLPP = ReferenceLPP.LibelleLPP
                    End If
                    BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).Posologie = RtbPosoDec.Text
                Else
                    'prescription ACC
                    BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).TypeCode = "ACC"
                    R_CurrentPoso.Code_CIP = RlblProduit.Tag
                End If

                ' CheckedListBox items map by index: 4 AAC, 5 BIO, 6 PRO, 7 AAP, 8 ABS and 2 MEX;
                ' the full path below uses the same indices plus 0, 1 and 3.
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).AAC = CheckedListBox.GetItemChecked(4)
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).BIO = CheckedListBox.GetItemChecked(5)
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PRO = CheckedListBox.GetItemChecked(6)
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).AAP = CheckedListBox.GetItemChecked(7)
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).ABS = CheckedListBox.GetItemChecked(8)

                'Ajout logo restriction
                If (RListe.Rows(RListe.SelectedRows(0).Index).Cells(9).Value Is Nothing) Then
                    ' PR follows cell 9 of the selected row: any value there gives True, Nothing
                    ' gives False.
                    BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PR = False
                Else
                    BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PR = True
                End If

                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).MEX = CheckedListBox.GetItemChecked(2)
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PosoReference = R_CurrentPoso
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PosoDecReference = R_CurrentPosoDec
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PosoSaisie = R_SaisiePoso
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PosoDecSaisie = R_SaisiePosoDec
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).NbRenouv = R_NbRenouv
                ' With manual posology, NombreUP takes only _Rtb_2 when both boxes are filled,
                ' otherwise the sum, where Val("") is 0; e.g. "" and "3" give 0 + 3 = 3.
                If PosoManu = True Then
                    BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).Posologie = RtbPosoDec.Text
                    If _Rtb_1.Text <> "" And _Rtb_2.Text <> "" Then
                        'securisation erreur autre champ numerique
                        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).NombreUP = Val(_Rtb_2.Text)
                    Else
                        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).NombreUP = Val(_Rtb_1.Text) + Val(_Rtb_2.Text)
                    End If
                End If

                ' This path returns True without the class, duplicate, withdrawal or posology
                ' checks of the full path.
                R_EffacerListe()
                Return True
            Else
                MsgBox("Code CIP a ajouter vide")
                Exit Function
            End If
        End If
        '***************************************Recherche des classes ATC et TSO***********************************

        ReDim Classe(1000)
        ' Classe is sized to 1001 entries before the call; the loop then visits every element as
        ' left by the conversion routine.
        Resultat = ProduitClasseATC_Bcb(R_CurrentPoso.Code_CIP, Classe)
        S_BCB_resultattotableautypeclasse(Classe)

        libelleClasse = ""

        For Each elmtClasse As bcb.Type_Classe In Classe

            ' A class code starting with N07BC or N06BA04 sets flgTSO, one starting with N02AA01
            ' or N02AB03 sets flgPharmaciePossible; the flags are copied to the line only after
            ' all prompts are accepted.
            If Microsoft.VisualBasic.Left(elmtClasse.Classe, 5) = "N07BC" Or Microsoft.VisualBasic.Left(elmtClasse.Classe, 7) = "N06BA04" Then
                flgTSO = True
            ElseIf Microsoft.VisualBasic.Left(elmtClasse.Classe, 7) = "N02AA01" Or Microsoft.VisualBasic.Left(elmtClasse.Classe, 7) = "N02AB03" Then
                flgPharmaciePossible = True
            End If

            libelleClasse = libelleClasse & elmtClasse.Libelle & vbCrLf
        Next


        Liblibelle = ""

        ' When only Rtb(7) is filled its value moves to Rtb(6) and Rtb(7) is emptied; e.g. Rtb(7)
        ' "10" gives Rtb(6) "10", Pendant1 built from "10" and Pendant2 from "", before the
        ' decoded posology is shown again.
        If Trim(Rtb(6).Text) = "" And Trim(Rtb(7).Text) <> "" Then
            Rtb(6).Text = Trim(Rtb(7).Text)
            Rtb(7).Text = ""


            'Gestion de la durée = nbFois par jour
            With R_SaisiePoso
                .Pendant1 = S_ZeroSingleSiVide(Rtb(6).Text)
                .Pendant2 = S_ZeroSingleSiVide(Rtb(7).Text)
            End With


            R_AfficherPosoDecodee(False)
        End If

        ' With periods entered (upper bound above 0), period 1 becomes R_SaisiePoso; the decode
        ' call receives a new empty Type_Posologie P, and R_SaisiePosoDec is refreshed only when
        ' it returns more than 0.
        If UBound(R_SaisiePosoperiodes) > 0 Then

            Checkperiode1.Checked = True
            R_SaisiePoso = R_SaisiePosoperiodes(1)

            Resultat = S_BCB_typeposologietostring(R_SaisiePoso)

            Dim P As New bcb.Type_Posologie

            Resultat = PosoDec_Bcb(P, CInt(BCB_Patient.poidsKg), CInt(BCB_Patient.tailleCm), posoDecode2)
            If Resultat > 0 Then
                Resultat = S_BCB_resultattotypeposodec(R_SaisiePosoDec)
            End If
            S_BCB_Erreur(Resultat, Not R_ErreurDecodageSignalee, False)
            R_AfficherPosoDecodee(True)

        End If

        'Concernant la gestion le Notification de Dure Max

        If Rcb(5).Text = S_BCB_LireLibelle(eLibelle.duree, R_CurrentPoso.Code_Duree2, 0) Then


            ' pendant1 starts at 0 and keeps the larger of the reference Pendant1 and Pendant2;
            ' e.g. 7 and 14 give 14, so Rtb(6) "21" adds the maximum-duration warning. If both are
            ' 0, any positive numeric entry triggers it. This runs only when Rcb(5) shows the same
            ' unit label as Code_Duree2.
            If R_CurrentPoso.Pendant1 > 0 Then
                If Val(R_CurrentPoso.Pendant1) > pendant1 Then
                    pendant1 = R_CurrentPoso.Pendant1
                End If
            End If

            If R_CurrentPoso.Pendant2 > 0 Then
                If Val(R_CurrentPoso.Pendant2) > pendant1 Then
                    pendant1 = R_CurrentPoso.Pendant2
                End If
            End If

            If Rtb(6).Text <> "" And IsNumeric(Rtb(6).Text) Then
                If Val(Rtb(6).Text) > pendant1 Then
                    AfficherDureeMax = True
                End If
            End If
            If Rtb(7).Text <> "" And IsNumeric(Rtb(7).Text) Then
                If Val(Rtb(7).Text) > pendant1 Then
                    AfficherDureeMax = True
                End If
            End If


            If AfficherDureeMax = True Then
                Liblibelle = "La prescription dépasse la durée maximale prévue ( " & Trim(Str(pendant1)) & S_BCB_LireLibelle(eLibelle.duree, R_CurrentPoso.Code_Duree2, 0) & "(s) )" & vbCrLf & "Confirmez-vous cette durée ?"
            End If

        End If

        ' A product already on the ordonnance stops the entry before any warning gathered in
        ' Liblibelle is shown; creation mode passes -1, modification passes O_LigneOrdoEC.
        If S_BCB_ProduitDejaSaisi(R_CurrentPoso.Code_CIP, IIf(R_ModeSaisie = eModeSaisie.Creation, -1, O_LigneOrdoEC)) = True Then
            'le produit a déjà été prescrit sur l'ordonnance
            MsgBox("Ce produit a déjà été prescrit sur cette ordonnance.", vbExclamation, "Interface IxraNix/Banque Claude Bernard")
            AjouterModifier = False
            Exit Function
        End If


        'Nous déclenchons en premier lieu "Gérer Retrait marché"
        produitSupprime = ""

        If R_CurrentPoso.Code_CIP <> Nothing Then
            Resultat = ProduitSupprime_Bcb(R_CurrentPoso.Code_CIP, Nothing)
        End If
        ' On a positive result the date text is read into a buffer of GetLenString_Bcb spaces and
        ' its last character is cut by Mid; No, also the default button, returns False with
        ' nothing written.
        If Resultat > 0 Then
            produitSupprime = Space(GetLenString_Bcb())
            Resultat = GetString_Bcb(produitSupprime)

            If MsgBox("Ce produit a été retiré du marché le " & Mid(produitSupprime, 1, Len(produitSupprime) - 1) & vbCrLf & "Voulez-vous quand même le prescrire ?", vbCritical + vbQuestion + vbYesNo + vbDefaultButton2, "Interface IxraNix/Banque Claude Bernard") = vbNo Then
                AjouterModifier = False
                Exit Function
            End If
        End If

        '-----------------------------------------------------------------------------------------------------------
        ' ActiverAlertesSurPrescriptionrestreinte
        If DeclareCS32.GetPrivateProfileInt("BCB", "ActiverAlertesSurPrescriptionrestreinte", 0, structures_publiques_generales.Filenameini) = 1 Then
            ' Runs only when the ini key equals 1, and its default 0 leaves it off when the key is
            ' absent. Each non-empty LibellePresc line is followed by a line break, and the block
            ' is set off from earlier warnings by a blank line.
            Dim statut_ As bcb.Type_Statut
            Resultat = Statut_Bcb(R_CurrentPoso.Code_CIP, statut_)
            If Resultat > 0 Then
                Resultat = S_BCB_resultattotypestatut(statut_)
                If Not statut_.LibellePresc1 = "" Then
                    Liblibelle = Liblibelle & IIf(Liblibelle <> "", vbCrLf & vbCrLf, "") & "Ce produit est à prescription restreinte : " & vbCrLf & statut_.LibellePresc1 _
                    & IIf(statut_.LibellePresc1 <> "", vbCrLf, "") & statut_.LibellePresc2 & IIf(statut_.LibellePresc2 <> "", vbCrLf, "") _
                    & statut_.LibellePresc3 & IIf(statut_.LibellePresc3 <> "", vbCrLf, "")
                End If
            End If
        End If
        '-----------------------------------------------------------------------------------------------------------


        '***************************testn si Medicament d'exception/Non substituable*************************
        Statut2 = Nothing
        ' MEX is raised either by a non-zero MedicamentException from the library or by item 2 of
        ' CheckedListBox.
        Resultat = Statut2_Bcb(R_CurrentPoso.Code_CIP, Statut2)
        If Resultat > 0 Then
            Resultat = S_BCB_resultattotypestatut2(Statut2)
            If Statut2.MedicamentException <> 0 Then
                flgMEX = True
                ' R_NbRenouv is cleared, because it is written back to NbRenouv further down.
                R_NbRenouv = ""
            End If
        End If

        If CheckedListBox.GetItemChecked(2) = True Then
            flgMEX = True
        End If


        '***************************testn si Medicament posologie doit être controlée*************************

        Dim Alertes1, Alertes2 As String

        Alertes1 = ""
        Alertes2 = ""

        ' No check is made when Pendant1, Combien1 and Quantite1 are all 0 and Terrain is empty;
        ' otherwise each non-empty alert string is appended after a blank line.
        If R_SaisiePoso.Pendant1 = 0 And R_SaisiePoso.Combien1 = 0 And R_SaisiePoso.Quantite1 = 0 And R_SaisiePoso.Terrain = "" Then
            ' pas de posologie => rien à controler
        Else
            Resultat = S_BCB_typeposologietostring(R_SaisiePoso)
            Resultat = CheckPosologie_Bcb(R_SaisiePoso, CInt(BCB_Patient.poidsKg), CInt(BCB_Patient.tailleCm), Alertes1, Alertes2)
            If Resultat > 0 Then
                Resultat = S_BCB_resultattodoublestring(Alertes1, Alertes2)

                If Alertes1 <> "" Then
                    Liblibelle = Liblibelle & IIf(Liblibelle <> "", vbCrLf & vbCrLf, "") & Alertes1
                End If
                If Alertes2 <> "" Then
                    Liblibelle = Liblibelle & IIf(Liblibelle <> "", vbCrLf & vbCrLf, "") & Alertes2
                End If
            End If
        End If


        'Nous testons si nous devons alerter l'utilisateur concernant la posologie

        If Liblibelle <> "" Then
            ' One confirmation covers the duration, restriction and posology warnings together;
            ' No, the default button, returns False before any slot is taken.
            If MsgBox(Liblibelle & vbCrLf & "Voulez-vous quand même le prescrire ?", vbCritical + vbQuestion + vbYesNo + vbDefaultButton2, "Interface IxraNix/Banque Claude Bernard") = vbNo Then
                AjouterModifier = False
                Exit Function
            End If
        End If


        ' SAM messages are on unless the ini key is set to something other than 1; the line is
        ' stored afterwards whatever they show.
        If DeclareCS32.GetPrivateProfileInt("BCB", "AfficherSAM", 1, structures_publiques_generales.Filenameini) = 1 Then
            ' on envoie un message d'alerte SAM cf Claude Bernard
            Call AffichageMessagesSAM(R_CurrentPoso.Code_CIP, Me.RlblProduit.Text)
        End If

        ' The slot is chosen only after every prompt is accepted, so a refused product never grows
        ' BCB_LigneOrdonnance; in modification O_LigneOrdoEC is reused.
        ligneOrdo = R_ChoisirLigneOrdo()

        ' These flags are only ever set to True here, so a modified line keeps any TSO, pharmacy
        ' or MEX flag it already had.
        If flgTSO Then BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).FlgTSO = True
        If flgPharmaciePossible Then BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).FlgPharmaciePossible = True
        If flgMEX Then BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).MEX = True

        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).AAC = CheckedListBox.GetItemChecked(4)
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).BIO = CheckedListBox.GetItemChecked(5)
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PRO = CheckedListBox.GetItemChecked(6)
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).AAP = CheckedListBox.GetItemChecked(7)
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).ABS = CheckedListBox.GetItemChecked(8)

        ' The button text "Modi&fier" marks modification; PR and NonRemb are recomputed only when
        ' adding and otherwise keep their stored values.
        If (RbtnAjout.Text = "Modi&fier") Then
        Else
            If (RListe.Rows(RListe.SelectedRows(0).Index).Cells(9).Value Is Nothing) Then
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PR = False
            Else
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PR = True
            End If
        End If

        ' Without manual posology the quantities come from the decoded posology before
        ' R_SaisiePoso is stored.
        If Not PosoManu Then
            R_SaisiePoso.Quantite1 = R_SaisiePosoDec.Qte1UP1
            R_SaisiePoso.Quantite2 = R_SaisiePosoDec.Qte2UP1
        End If

        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PosoReference = R_CurrentPoso
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PosoDecReference = R_CurrentPosoDec
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PosoSaisie = R_SaisiePoso
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PosoDecSaisie = R_SaisiePosoDec
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).NbRenouv = R_NbRenouv


        ' verification qu une liste de non substitution est selectionne
        If (Not String.IsNullOrEmpty(ComboBox_nonsubst.Text)) Then
            ' Only the first three characters of the selected reason are stored; an empty combo
            ' stores "".
            BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).MotifNonSubstitution = Microsoft.VisualBasic.Left(ComboBox_nonsubst.Text, 3)
        Else
            BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).MotifNonSubstitution = ""
        End If

        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).RTU = CheckedListBox.GetItemChecked(1)
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).TrtAntiBio = CheckedListBox.GetItemChecked(0)
        BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).HAMM = CheckedListBox.GetItemChecked(3)

        If RbtnAjout.Text = "Modi&fier" Then
        Else
            ' A reimbursement rate of 0 marks the line NonRemb.
            If S_BCB_tauxRemb(R_Tab_Pdt(RListe.SelectedRows(0).Index).cip) = 0 Then
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).NonRemb = True
            Else
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).NonRemb = False
            End If
        End If

        ' Chained lines: a checked box writes "Et" and sets avecSuivantTag; the next line stored
        ' with the box unchecked while the tag is "Et" gets the single-injection comment, and the
        ' tag is cleared.
        If CheckBox_AvecSuivant.Visible = True Then
            If CheckBox_AvecSuivant.Checked = True Then
                ' On ajoute le commentaire Et
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).Commentaire = "Et"
                avecSuivantTag = "Et"
            Else
                If avecSuivantTag = "Et" Then
                    avecSuivantTag = ""
                    BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).Commentaire = "En une injection unique dans la même seringue,par voie intraveineuse"
                End If
            End If
        End If

        '07/11/2018
        If (Checkperiode2.Visible = True) And (check2Clicked = False) Then

            ' "Puis" overwrites any comment set just above; puisTag goes from "puis2" to "puis3",
            ' any other value becomes "puis".
            BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).Commentaire = "Puis"
            If puisTag = "puis2" Then
                puisTag = "puis3"
            Else
                puisTag = "puis"

            End If


        End If
        'ordo-edition pdf
        If RCBDCI.Checked = True Then
            ' endc is only set to True here, never reset for an unchecked box.
            BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).endc = True
        End If

        ' The list is reloaded before the product and search filter are cleared, so it shows the
        ' new line.
        O_ChargerListe(True)

        R_EffacerProduit()
        'Nettoyer le filtre textbox RtbRech
        RtbRech.Text = ""

        ' After a modification the form goes back to creation with search type 0; R_Actualiser is
        ' held False during the index change and then set to True.
        If R_ModeSaisie = eModeSaisie.modification Then
            R_Actualiser = False
            RcmbTypeRech.SelectedIndex = 0
            R_ModeSaisie = eModeSaisie.Creation
            R_Actualiser = True
        End If

        ' Errors are ignored from here to the end, so a failure while focusing or resetting the
        ' period boxes still returns True.
        On Error Resume Next
        RtbRech.Focus()
        R_EffacerListe()

        ' The period state goes back to one empty slot with all three boxes hidden and period 2
        ' checked.
        ReDim R_SaisiePosoperiodes(0)

        Checkperiode1.Visible = False
        Checkperiode2.Visible = False
        Checkperiode3.Visible = False

        Checkperiode1.Checked = False
        Checkperiode2.Checked = True
        Checkperiode3.Checked = False

        G_ActualiserBoutonsSortie()
        RtbRech.Focus()

        AjouterModifier = True
        R_LastCIP = ""

    End Function


    ''' <summary>
    ''' Both close buttons are enabled again once a line is stored.
    ''' </summary>
    ' The slot of the line added or modified. Creation mode, or O_LigneOrdoEC = -1, means a new line:
    ' slot 0 is reused while its PosoReference.Code_CIP is "" (it keeps its idLigneOrdo), otherwise the
    ' array grows by one and the new line gets idLigneOrdo = -index (the fourth slot, index 3, gets -3).
    ' Modification reuses O_LigneOrdoEC.
    Private Function R_ChoisirLigneOrdo() As Short
        Dim ligneOrdo As Short
        If R_ModeSaisie = eModeSaisie.Creation Or O_LigneOrdoEC = -1 Then
            ligneOrdo = UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
            If ligneOrdo = 0 And BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).PosoReference.Code_CIP = "" Then
                ligneOrdo = 0
            Else
                ligneOrdo = ligneOrdo + 1
                ReDim Preserve BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo)
                BCB_Ordonnance.BCB_LigneOrdonnance(ligneOrdo).idLigneOrdo = CShort(-ligneOrdo)
            End If
        Else
            ligneOrdo = O_LigneOrdoEC
        End If
        Return ligneOrdo
    End Function

    Private Sub G_ActualiserBoutonsSortie()
        RbtnFermer.Enabled = True
        ObtnFermer.Enabled = True
    End Sub

    ''' <summary>
    ''' In DC search mode the second tree is brought to the front and the button hidden; otherwise
    ''' the search text is cleared and R_Actualiser set to True.
    ''' </summary>
    Private Sub RbtnArbo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RbtnArbo.Click
        If (R_TypeRecherche = eTypeRecherche.DC) Then
            Rarbo2.BringToFront()
            RbtnArbo.Visible = False
            Exit Sub
        End If
        RtbRech.Text = ""
        RtbRech.Focus()
        R_Actualiser = True
    End Sub

    Private Sub RbtnCommentaire_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RbtnCommentaire.Click
        R_AfficherCommentaire()
    End Sub


#End Region

End Class
