' Checks the current prescription against the patient's profile through the bcb routines and turns
' the results into alert counts, a tab tooltip, button visibility and Yes/No prompts.
' VerifierOrdonnance drives the flow: it runs five checks in a fixed order (interactions,
' allergies, contraindications, overdose, physico-chemical incompatibilities) and adds up their
' returns. The interaction and contraindication checks shown here fill result arrays in
' S_BCB.BCB_Ordonnance and have bcb write HTML pages to temporary files, which the V_Afficher
' methods later load into the embedded browser. The warning fields and the static counters inside
' VerifierOrdonnance carry state between calls, so a prompt only comes back when a count grows.
' Two helpers reorder Type_Lien arrays by Date_Renamed.
Imports It.Vidal.Api

Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reset to False at the start of each VerifierOrdonnance call, then set when allergies or
    ''' contraindications return a nonzero count.
    ''' </summary>
    Private P_Warning As Boolean
    Private P_Warningbis As Boolean '(Fausse alerte de contre-indication)
    ''' <summary>
    ''' Set by VerifierOrdonnance when interactions, overdose or physico-chemical incompatibilities
    ''' return a nonzero count; reset at the start of each call.
    ''' </summary>
    Private O_Warning As Boolean

    ''' <summary>
    ''' Appends tab2 onto tab1 starting at tab1's last index, so that last element is overwritten
    ''' rather than kept. With UBound(tab1)=0 and four entries in tab2 (UBound 3), tab1 is resized
    ''' to indices 0..3 and ends up holding tab2(0..3). Date_Renamed goes through CStr on the way
    ''' back into Type_Lien.
    ''' </summary>
    Public Sub copy_tab_Type_Lienra_inverse(ByRef tab1() As bcb.Type_Lien, ByRef tab2() As bcb.Type_LienRA)
        Dim debut As Integer = UBound(tab1)
        ReDim Preserve tab1(UBound(tab1) + UBound(tab2))
        For i = 0 To UBound(tab2)
            tab1(debut + i).CodeLien = tab2(i).CodeLien
            tab1(debut + i).Source = tab2(i).Source
            tab1(debut + i).Date_Renamed = CStr(tab2(i).Date_Renamed)
            tab1(debut + i).Titre = tab2(i).Titre
            tab1(debut + i).Extension = tab2(i).Extension
            tab1(debut + i).T1 = tab2(i).T1
            tab1(debut + i).T2 = tab2(i).T2
            tab1(debut + i).T3 = tab2(i).T3
            tab1(debut + i).T4 = tab2(i).T4
            tab1(debut + i).T5 = tab2(i).T5
            tab1(debut + i).T6 = tab2(i).T6
            tab1(debut + i).T7 = tab2(i).T7
            tab1(debut + i).Titre = tab2(i).Titre
        Next
    End Sub

    ''' <summary>
    ''' Reorders tab1 by Date_Renamed, largest first: tab1 is passed to copy_tab_Type_Lienra
    ''' together with tabRA, tabRA is sorted with LINQ using Date_Renamed as held in Type_LienRA,
    ''' and tab1 is then rebuilt from the sorted tabRA.
    ''' </summary>
    Public Sub tri_tab_Type_Lien(ByRef tab1() As bcb.Type_Lien)
        Dim tabRA(0) As bcb.Type_LienRA
        copy_tab_Type_Lienra(tabRA, tab1)
        tabRA = tabRA.OrderByDescending(Function(x) x.Date_Renamed).ToArray()
        ' Cutting tab1 down to one element makes debut 0 in the inverse copy, so writing starts at
        ' index 0 and tab1 ends with exactly as many entries as tabRA.
        ReDim Preserve tab1(0)
        copy_tab_Type_Lienra_inverse(tab1, tabRA)
    End Sub

    ''' <summary>
    ''' Returns the sum of the five check results. Both arguments are ByRef: when the user answers
    ''' No to a prompt, AvecMessage is set to False, which silences the remaining prompts of this
    ''' call and is also seen by the caller.
    ''' </summary>
    Public Function VerifierOrdonnance(ByRef AvecMessage As Boolean, ByRef VerifierTout As Boolean) As Integer
        ' Static locals keep their values between calls on this form. Each one holds the last
        ' count that was announced for its category, so the same alerts are not announced again on
        ' the next check.
        Static nbreInteractionsPrecedent As Integer
        Static nbreAllergiesPrecedent As Integer
        Static nbreContreIndicationsPrecedent As Integer
        Static nbreSurdosagePrecedent As Integer
        Static nbreIPCPrecedent As Integer
        Dim nbreAlertes As Integer
        Dim retourpe As Integer

        O_Warning = False
        P_Warning = False
        P_Warningbis = False
        ' VerifierTout forgets every count announced so far, so any nonzero result can prompt
        ' again.
        If VerifierTout Then
            nbreInteractionsPrecedent = 0
            nbreAllergiesPrecedent = 0
            nbreContreIndicationsPrecedent = 0
            nbreSurdosagePrecedent = 0
            nbreIPCPrecedent = 0
        End If

        ' IIf is an ordinary function that evaluates all of its arguments, so each check still
        ' runs when its alerts are disabled, updating its buttons and pages; only its count is
        ' replaced by 0.
        Dim retourInteractions As Integer = CInt(IIf(S_BCB.BCB_Params.DesactiverAlertesSurInteractions, 0, V_VerifierInteractions()))
        If retourInteractions <> 0 Then O_Warning = True
        nbreAlertes = nbreAlertes + retourInteractions
        Dim retourAllergies As Integer = CInt(IIf(S_BCB.BCB_Params.DesactiverAlertesSurAllergies, 0, V_VerifierAllergies()))
        If retourAllergies <> 0 Then P_Warning = True
        nbreAlertes = nbreAlertes + retourAllergies
        ' retourpe is filled by the contraindication check with the precautions count, which is
        ' kept out of retourContreIndications and only sets P_Warningbis. Because of IIf, this
        ' also happens when contraindication alerts are disabled.
        Dim retourContreIndications As Integer = CInt(IIf(S_BCB.BCB_Params.DesactiverAlertesSurContreIndications, 0, V_VerifierContreIndications(retourpe)))
        If retourpe <> 0 Then P_Warningbis = True
        If retourContreIndications <> 0 Then P_Warning = True
        nbreAlertes = nbreAlertes + retourContreIndications
        Dim retourSurdosage As Integer = CInt(IIf(S_BCB.BCB_Params.DesactiverAlertesSurSurdosage, 0, V_VerifierSurdosage()))
        If retourSurdosage <> 0 Then O_Warning = True
        nbreAlertes = nbreAlertes + retourSurdosage
        Dim retourIPC As Integer = CInt(IIf(S_BCB.BCB_Params.DesactiverAlertesSurIPC, 0, V_VerifierIPC()))
        If retourIPC <> 0 Then O_Warning = True
        nbreAlertes = nbreAlertes + retourIPC

        ' The tooltip goes on tab item 2 whenever any of the three-way warning flags other than
        ' P_Warningbis is set; precautions alone leave it empty.
        If P_Warning Or O_Warning Then
            ToolTip1.SetToolTip(Onglet.Item(2), "Des alertes ont été détectées sur cette ordonnance.")
        Else
            ToolTip1.SetToolTip(Onglet.Item(2), "")
        End If

        ' A prompt appears only when the count rises above the last announced value.
        ' V_VerifierInteractions returns only 0 or 1, so for interactions a prompt comes when the
        ' result goes from 0 to 1. For another category, a sequence of results 2, 2, 3, 0, 1 would
        ' prompt on the 2, skip the second 2, prompt on the 3, reset on the 0 and prompt on the 1.
        If retourInteractions <> 0 And retourInteractions > nbreInteractionsPrecedent Then
            nbreInteractionsPrecedent = retourInteractions
            If AvecMessage Then
                If Not S_BCB.BCB_Params.DesactiverAlertesSurInteractions Then
                    If MsgBox("Des intéractions entre différents produits ont été détectées dans cette ordonnance. " & vbCrLf & vbCrLf & "Voulez-vous les consulter maintenant ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Interface IxraNix/Banque Claude Bernard") = MsgBoxResult.Yes Then
                        ' On Yes, the matching page is shown and the current counts of the
                        ' categories not yet handled are recorded as announced, so the next call
                        ' does not prompt for them. The method then returns at once, with the
                        ' total already computed.
                        V_AfficherInteractions()
                        nbreAllergiesPrecedent = retourAllergies
                        nbreContreIndicationsPrecedent = retourContreIndications
                        nbreSurdosagePrecedent = retourSurdosage
                        nbreIPCPrecedent = retourIPC
                        S_BCB.BCB_Params.idLigneOrdo = ""
                        Return nbreAlertes
                    End If
                    ' Reached on No: the remaining categories still update their counters, but no
                    ' further prompt is shown in this call.
                    AvecMessage = False
                End If
            End If
        ElseIf retourInteractions = 0 Then
            ' A zero result clears the memory, so the next nonzero count always prompts.
            nbreInteractionsPrecedent = 0
        End If

        If retourAllergies <> 0 And retourAllergies > nbreAllergiesPrecedent Then
            nbreAllergiesPrecedent = retourAllergies
            If AvecMessage Then
                If Not S_BCB.BCB_Params.DesactiverAlertesSurAllergies Then
                    If MsgBox("Cette ordonnance comporte des risques pour ce patient. " & vbCrLf & vbCrLf & "Voulez-vous les consulter maintenant ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Interface IxraNix/Banque Claude Bernard") = MsgBoxResult.Yes Then
                        V_AfficherAllergies()
                        nbreContreIndicationsPrecedent = retourContreIndications
                        nbreSurdosagePrecedent = retourSurdosage
                        nbreIPCPrecedent = retourIPC
                        S_BCB.BCB_Params.idLigneOrdo = ""
                        Return nbreAlertes
                    End If
                    AvecMessage = False
                End If
            End If
        ElseIf retourAllergies = 0 Then
            nbreAllergiesPrecedent = 0
        End If

        If retourContreIndications <> 0 And retourContreIndications > nbreContreIndicationsPrecedent Then
            nbreContreIndicationsPrecedent = retourContreIndications
            If AvecMessage Then
                If Not S_BCB.BCB_Params.DesactiverAlertesSurContreIndications Then
                    If MsgBox("Certains produits sont contre-indiqués pour ce patient. " & vbCrLf & vbCrLf & "Voulez-vous les consulter maintenant ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Interface IxraNix/Banque Claude Bernard") = MsgBoxResult.Yes Then
                        V_AfficherContreIndications()
                        nbreSurdosagePrecedent = retourSurdosage
                        nbreIPCPrecedent = retourIPC
                        S_BCB.BCB_Params.idLigneOrdo = ""
                        Return nbreAlertes
                    End If
                    AvecMessage = False
                End If
            End If
        ElseIf retourContreIndications = 0 Then
            nbreContreIndicationsPrecedent = 0
        End If

        If retourSurdosage <> 0 And retourSurdosage > nbreSurdosagePrecedent Then
            nbreSurdosagePrecedent = retourSurdosage
            If AvecMessage Then
                If Not S_BCB.BCB_Params.DesactiverAlertesSurSurdosage Then
                    If MsgBox("Des risques de surdosage ont été détectés sur cette ordonnance. " & vbCrLf & vbCrLf & "Voulez-vous les consulter maintenant ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Interface IxraNix/Banque Claude Bernard") = MsgBoxResult.Yes Then
                        V_AfficherSurdosage()
                        nbreIPCPrecedent = retourIPC
                        S_BCB.BCB_Params.idLigneOrdo = ""
                        Return nbreAlertes
                    End If
                    AvecMessage = False
                End If
            End If
        ElseIf retourSurdosage = 0 Then
            nbreSurdosagePrecedent = 0
        End If

        ' Last category: unlike the others, a Yes here does not return early, because execution
        ' already reaches the final Return.
        If retourIPC <> 0 And retourIPC > nbreIPCPrecedent Then
            nbreIPCPrecedent = retourIPC
            If AvecMessage Then
                If Not S_BCB.BCB_Params.DesactiverAlertesSurIPC Then
                    If MsgBox("Des incompatibilités physico-chimiques ont été détectés sur cette ordonnance. " & vbCrLf & vbCrLf & "Voulez-vous les consulter maintenant ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Interface IxraNix/Banque Claude Bernard") = MsgBoxResult.Yes Then
                        V_AfficherIPC()
                        S_BCB.BCB_Params.idLigneOrdo = ""
                    Else
                        AvecMessage = False
                    End If
                End If
            End If
        ElseIf retourIPC = 0 Then
            nbreIPCPrecedent = 0
        End If

        Return nbreAlertes
    End Function

    ''' <summary>
    ''' Clears every field of one interaction entry back to empty strings and zeros; idx must
    ''' already be a valid index of the Interactions array.
    ''' </summary>
    Public Sub Init_BCB_Ordonnance_Interactions(ByVal idx As Integer)
        S_BCB.BCB_Ordonnance.Interactions(idx).CIP1 = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).CIP2 = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).Nom1 = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).Nom2 = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).Gravite = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).Type = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).Message = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).Niveau = 0
        S_BCB.BCB_Ordonnance.Interactions(idx).strTexteRtf = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).strTexte = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).strConduiteRtf = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).strConduite = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).strClasse1 = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).strClasse2 = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).strVoie1 = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).strVoie2 = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).lngType = 0
        S_BCB.BCB_Ordonnance.Interactions(idx).Composant1 = 0
        S_BCB.BCB_Ordonnance.Interactions(idx).Composant2 = 0
        S_BCB.BCB_Ordonnance.Interactions(idx).Composant11 = 0
        S_BCB.BCB_Ordonnance.Interactions(idx).Composant21 = 0
        S_BCB.BCB_Ordonnance.Interactions(idx).CodePatho = ""
        S_BCB.BCB_Ordonnance.Interactions(idx).LibPatho = ""
    End Sub

    ''' <summary>
    ''' Same reset for one allergy-control entry: it clears the flag, the CIP, the code and both
    ''' labels.
    ''' </summary>
    Public Sub Init_BCB_Ordonnance_ControleAllergies(ByVal idx As Integer)
        S_BCB.BCB_Ordonnance.ControleAllergies(idx).Flag = 0
        S_BCB.BCB_Ordonnance.ControleAllergies(idx).cip = ""
        S_BCB.BCB_Ordonnance.ControleAllergies(idx).Libelle = ""
        S_BCB.BCB_Ordonnance.ControleAllergies(idx).Code = ""
        S_BCB.BCB_Ordonnance.ControleAllergies(idx).Libelle_Code = ""
    End Sub

    'Cette fonction verifie s'il y a des warnings dans le cadre du nouveau traitement.
    Private Function V_VerifierInteractions() As Integer
        Dim Patho() As String
        Dim PathoOrigine() As Integer
        Dim retourglobal As Integer

        'Allocation de la memoire et Initialisation (à refaire à chque nouvelle ordonnance)
        ReDim S_BCB.BCB_Ordonnance.Interactions(0)
        ' The array has just been cut to a single entry, which is blanked so that a run with no
        ' interactions leaves no stale data behind.
        Init_BCB_Ordonnance_Interactions(0)

        ReDim PathoOrigine(0)
        ReDim Patho(0)

        Dim cip() As String
        ReDim cip(0)

        'Chargement dans cip des CIP de tous les produits posologues de l'ordonnance
        Call V_ChargerPathologies(Patho, PathoOrigine)
        Call V_ChargerCIP(cip, True)

        'Vérification dans l'ordonnance
        If UBound(cip) > 0 Or cip(UBound(cip)) <> "" Then
            ' cip counts as non-empty when it has more than one slot or its only slot holds a
            ' value. With no product lines the check is skipped, the button is hidden and 0 is
            ' returned.
            resultat = S_BCB_tableaustringtostring(cip)
            retourglobal = bcb.Interactions2_Bcb(cip, Patho, PathoOrigine, S_BCB.BCB_Ordonnance.Interactions, S_BCB.BCB_Patient.AgeMois, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.SemainesGrossesse, S_BCB.BCB_Patient.Allaitement, S_BCB.BCB_Patient.Sexe)
            S_BCB_Erreur(retourglobal, True, False)

            'Traitement du résultat
            If (retourglobal > 0) Then
                ' When bcb reports a positive count, it is replaced by the value
                ' S_BCB_resultattotableaustring returns for Patho, and that value decides whether
                ' the HTML page is rebuilt.
                retourglobal = S_BCB_resultattotableaustring(Patho)
            End If

            If retourglobal > 0 Then

                'Retourglobal est le nombre de Warning et S_BCB_Ordonnance et le tableau ou sont stockés les interactions

                'Maj html
                Call G_EffacerHTMLTMP(S_BCB.BCB_Params.HTMLTMP_interactions)

                'reconstruction du cip
                Call V_ChargerCIP(cip, True)
                ' The CIP list is reloaded before the HTML call, so the page is built from the
                ' same product list as the count.
                resultat = S_BCB_tableaustringtostring(cip)
                Call bcb.Interactions2Html_Bcb(cip, Patho, PathoOrigine, S_BCB.BCB_Patient.AgeMois, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.SemainesGrossesse, S_BCB.BCB_Patient.Allaitement, S_BCB.BCB_Patient.Sexe, S_BCB.BCB_Params.HTMLTMP_interactions, S_BCB.BCB_Params.CSS_monographie)
                If retourglobal > 0 Then retourglobal = S_BCB_resultattotableaustring(Patho)
            End If

            ' The button is visible only when the final count is positive; a zero or negative
            ' return hides it.
            VbtnInteractions.Visible = (retourglobal > 0)

            ' The count is reduced to a flag, so interactions add at most 1 to the total in
            ' VerifierOrdonnance.
            Return IIf(retourglobal > 0, 1, 0)
        Else
            VbtnInteractions.Visible = False
            Return 0
        End If

    End Function


    ''' <summary>
    ''' Each display method loads a temporary HTML page into IWebBrowser and then simulates a click
    ''' on tab item 4 to bring the browser tab forward. The interactions page is the one regenerated
    ''' by the last V_VerifierInteractions run with a positive count.
    ''' </summary>
    Private Sub V_AfficherInteractions()

        Me.IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTMLTMP_interactions))
        Onglet_Click(Onglet.Item(4), Nothing)

    End Sub

    Private Sub V_AfficherAllergies()

        Me.IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTMLTMP_allergies))
        Onglet_Click(Onglet.Item(4), Nothing)

    End Sub

    Private Sub V_AfficherContreIndications()

        Dim i As Integer
        Dim nbre_CI As Integer
        Dim nbre_CIGrossesse As Integer
        Dim nbre_PE As Integer

        ' Classifies the stored contraindications by Niveau: 0 to 2 count as contraindications, 9
        ' as pregnancy, and 3, 30 and 39 as precautions. Entries with an empty CIP and other
        ' levels are ignored.
        For i = 0 To UBound(S_BCB.BCB_Ordonnance.ContreIndications)
            If S_BCB.BCB_Ordonnance.ContreIndications(i).cip <> "" Then
                Select Case S_BCB.BCB_Ordonnance.ContreIndications(i).Niveau
                    Case 0 To 2
                        nbre_CI += 1
                    Case 3
                        nbre_PE += 1
                    Case 9
                        nbre_CIGrossesse += 1
                    Case 30
                        nbre_PE += 1
                    Case 39
                        nbre_PE += 1

                End Select
            End If
        Next
        ' Integers are used as booleans here (nonzero is True), and pregnancy has priority over
        ' contraindications. For levels {1, 9} the pregnancy page is shown; for {1, 3} the
        ' contraindication page. When there is neither, the precautions page is shown even if
        ' nbre_PE is 0.
        If nbre_CIGrossesse Then
            Call V_AfficherContreIndicationsGrossesse()
        ElseIf nbre_CI Then
            Call V_AfficherContreIndicationsCI()
        Else
            Call V_AfficherContreIndicationsPE()
        End If
    End Sub


    Private Sub V_AfficherContreIndicationsCI()
        Me.IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTMLTMP_contreindicationsCI))
        Onglet_Click(Onglet.Item(4), Nothing)
    End Sub

    Private Sub V_AfficherContreIndicationsPE()
        Me.IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTMLTMP_contreindicationsPE))
        Onglet_Click(Onglet.Item(4), Nothing)
    End Sub

    Private Sub V_AfficherContreIndicationsGrossesse()

        Me.IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTMLTMP_contreindicationsGrossesse))
        Onglet_Click(Onglet.Item(4), Nothing)

    End Sub

    Private Sub V_AfficherSurdosage()

        Me.IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTMLTMP_surdosage))
        Onglet_Click(Onglet.Item(4), Nothing)

    End Sub

    Private Sub V_AfficherIPC()

        Me.IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTMLTMP_ipc_ordo))
        Onglet_Click(Onglet.Item(4), Nothing)

    End Sub

    Private Sub V_ChargerPathologies(ByRef Patho As String(),
                                      ByRef PathoOrigine As Integer())
        ' Patho keeps slot 0 empty and stores codes from index 1 onward: the first code grows the
        ' array because UBound is 0, and later codes grow it because the last slot is already
        ' filled. Blank codes are skipped.
        ReDim Patho(0)
        ReDim PathoOrigine(0)
        For i As Integer = 0 To UBound(S_BCB.BCB_Patient.Pathologies)
            If S_BCB.BCB_Patient.Pathologies(i).Code <> vbNullString Then
                If S_BCB.BCB_Patient.Pathologies(i).Code <> "" Then
                    If UBound(Patho) = 0 Or Patho(UBound(Patho)) <> "" Then
                        ReDim Preserve Patho(UBound(Patho) + 1)
                    End If

                    If S_BCB.BCB_Patient.Pathologies(i).Origine = "CIM10" Then

                        ' CIM10 codes longer than three characters without a dot get one after the
                        ' third character, so "J450" becomes "J45.0". Codes that already contain a
                        ' dot, and codes of other origins, are passed on unchanged.
                        If Len(S_BCB.BCB_Patient.Pathologies(i).Code) > 3 And InStr(S_BCB.BCB_Patient.Pathologies(i).Code, ".") = 0 Then
                            Patho(UBound(Patho)) = Mid(S_BCB.BCB_Patient.Pathologies(i).Code, 1, 3) & "." & Mid(S_BCB.BCB_Patient.Pathologies(i).Code, 4, Len(S_BCB.BCB_Patient.Pathologies(i).Code) - 3)
                        Else
                            Patho(UBound(Patho)) = S_BCB.BCB_Patient.Pathologies(i).Code
                        End If

                    Else
                        Patho(UBound(Patho)) = S_BCB.BCB_Patient.Pathologies(i).Code
                    End If

                    ' Unlike Patho, PathoOrigine starts at index 0: each code gets one slot, left
                    ' at 0 for an unknown origin. Origins are coded 1 for AMM, 2 for CISP and 3 for CIM10.
                    If UBound(PathoOrigine) < UBound(Patho) - 1 Then
                        ' After this step, the code in Patho(k) always has its origin in
                        ' PathoOrigine(k - 1).
                        ReDim Preserve PathoOrigine(UBound(Patho) - 1)
                    End If
                    Select Case S_BCB.BCB_Patient.Pathologies(i).Origine
                        Case "AMM"
                            PathoOrigine(UBound(PathoOrigine)) = 1
                        Case "CISP"
                            PathoOrigine(UBound(PathoOrigine)) = 2
                        Case "CIM10"
                            PathoOrigine(UBound(PathoOrigine)) = 3
                    End Select

                End If
            End If
        Next
    End Sub

    'Cette fonction verifie s'il y a des contre-indications
    Private Function V_VerifierContreIndications(ByRef retourpe As Integer) As Integer

        ' Builds a four-line parameter string and the value list, hands them to bcb, stores the
        ' contraindication list in S_BCB.BCB_Ordonnance.ContreIndications for
        ' V_AfficherContreIndications, and then renders three pages (CI, PE, GROSSESSE). The
        ' counts this method returns come from the three HTML calls, not from the list call.
        Dim retourglobal As Integer
        Dim retourci As Integer
        Dim retourprecautions As Integer
        Dim retourgrossesse As Integer
        Dim Patho() As String
        Dim cip() As String
        Dim PathoOrigine() As Integer
        Dim PathoTmp() As Integer

        'Allocation de la memoire et Initialisation (à refaire à chque nouvelle ordonnance)
        ReDim S_BCB.BCB_Ordonnance.ContreIndications(0)

        ReDim cip(0)

        ReDim Patho(0)
        ReDim PathoOrigine(0)
        Call V_ChargerPathologies(Patho, PathoOrigine)

        ' One slot per patient pathology entry. This method leaves all of them at 0.
        ReDim PathoTmp(UBound(S_BCB.BCB_Patient.Pathologies))

        Dim Val_Patho As bcb.Type_CodeValeur() = Nothing
        Dim Val_PathoTmp As Integer = 0
        ' If neither clearance nor hepatic insufficiency is known, Val_Patho stays as one element
        ' with an empty Valeur. Otherwise each known value takes the next slot, so hepatic
        ' insufficiency alone ends up at index 0.
        ReDim Val_Patho(0)
        Val_Patho(0).Valeur = ""
        If S_BCB.BCB_Patient.ClairanceCreatinine <> "" Then
            Val_PathoTmp = Val_PathoTmp + 1
            ReDim Preserve Val_Patho(Val_PathoTmp - 1)
            Val_Patho(Val_PathoTmp - 1).Code = 1
            ' The clearance is sent as a range with the same bound on both sides: "45" becomes
            ' "45-45", under code 1. Hepatic insufficiency goes under code 2.
            Val_Patho(Val_PathoTmp - 1).Valeur = S_BCB.BCB_Patient.ClairanceCreatinine & "-" & S_BCB.BCB_Patient.ClairanceCreatinine
        End If
        If S_BCB.BCB_Patient.InsuffisanceHepatique <> "" Then
            Val_PathoTmp = Val_PathoTmp + 1
            ReDim Preserve Val_Patho(Val_PathoTmp - 1)
            Val_Patho(Val_PathoTmp - 1).Code = 2
            Val_Patho(Val_PathoTmp - 1).Valeur = S_BCB.BCB_Patient.InsuffisanceHepatique
        End If

        Call V_ChargerCIP(cip, False)

        ' Same non-empty test as for interactions. With no products, all three buttons are hidden
        ' and 0 is returned, leaving retourpe untouched.
        If UBound(cip) > 0 Or cip(UBound(cip)) <> "" Then

            Dim strPathoTmp = "" ' est en une chaine de caracteres qui contient tous les parametres a envoyer au serveur
            Dim i As Integer

            ' First line: the pathology codes from index 1 onward, joined with "@". When there are
            ' no pathologies, Patho(0) is still Nothing and the line is empty.
            If UBound(Patho) = 0 And (Patho(0) Is Nothing) Then
                strPathoTmp = vbCrLf
            Else
                For i = 1 To UBound(Patho)
                    strPathoTmp = strPathoTmp & Patho(i)
                    If i < UBound(Patho) Then strPathoTmp = strPathoTmp + "@"
                Next
                strPathoTmp = strPathoTmp & vbCrLf
            End If

            ' Second line: the origins joined with "@". A single 0 is treated as empty, so one
            ' pathology of unknown origin also yields an empty line. Example: Patho {"", "J45.0",
            ' "I10"} with origins {3, 3} gives "J45.0@I10", a line break, then "3@3".
            If UBound(PathoOrigine) = 0 And (PathoOrigine(0) = 0) Then
            Else
                For i = 0 To UBound(PathoOrigine)
                    strPathoTmp = strPathoTmp & PathoOrigine(i)
                    If i < UBound(PathoOrigine) Then strPathoTmp = strPathoTmp + "@"
                Next
            End If
            strPathoTmp = strPathoTmp & vbCrLf
            ' Third line: PathoTmp values, written only when there is more than one slot. Three
            ' pathology entries give "0@0@0", while a single entry gives an empty line.
            If UBound(PathoTmp) = 0 And (PathoTmp(0) = 0) Then
            Else
                For i = 0 To UBound(PathoTmp)
                    strPathoTmp = strPathoTmp & PathoTmp(i)
                    If i < UBound(PathoTmp) Then strPathoTmp = strPathoTmp + "@"
                Next
            End If
            strPathoTmp = strPathoTmp & vbCrLf
            ' Fourth line: every CIP joined with "@", with no line break at the end.
            strPathoTmp = strPathoTmp & Join(cip, "@")


            ' Each bcb call below that needs the patient profile is preceded by its own
            ' SetString_Bcb with the same string.
            retourglobal = bcb.SetString_Bcb(strPathoTmp)

            ' Fills ContreIndications; a positive count is then turned into the typed list by
            ' S_BCB_resultattotableautypeCIProfil2. retourglobal is overwritten afterwards and
            ' does not reach the return value.
            retourglobal = bcb.ContreIndicationsProfil3_Bcb(Nothing, Nothing, Nothing, cip, Val_Patho, S_BCB.BCB_Ordonnance.ContreIndications, S_BCB.BCB_Patient.AgeMois, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.SemainesGrossesse, S_BCB.BCB_Patient.Allaitement, S_BCB.BCB_Patient.Sexe)
            S_BCB_Erreur(retourglobal, True, True)

            If retourglobal > 0 Then
                retourglobal = S_BCB_resultattotableautypeCIProfil2(S_BCB.BCB_Ordonnance.ContreIndications)
            End If

            Call G_EffacerHTMLTMP(S_BCB.BCB_Params.HTMLTMP_contreindicationsCI)

            retourglobal = bcb.SetString_Bcb(strPathoTmp)

            ' The same profile is rendered three times into separate temporary files, each with
            ' its own filter ("CI", "PE", "GROSSESSE"). Each count decides both whether its button
            ' is shown and whether it adds to the result.
            retourci = bcb.ContreIndicationsProfil3Html_Bcb(Nothing, Nothing, Nothing, cip, Val_Patho, S_BCB.BCB_Patient.AgeMois, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.SemainesGrossesse, S_BCB.BCB_Patient.Allaitement, S_BCB.BCB_Patient.Sexe, S_BCB.BCB_Params.HTMLTMP_contreindicationsCI, S_BCB.BCB_Params.CSS_monographie, "CI")
            S_BCB_Erreur(retourci, True, True)

            Call G_EffacerHTMLTMP(S_BCB.BCB_Params.HTMLTMP_contreindicationsPE)
            retourglobal = bcb.SetString_Bcb(strPathoTmp)
            retourprecautions = bcb.ContreIndicationsProfil3Html_Bcb(Nothing, Nothing, Nothing, cip, Val_Patho, S_BCB.BCB_Patient.AgeMois, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.SemainesGrossesse, S_BCB.BCB_Patient.Allaitement, S_BCB.BCB_Patient.Sexe, S_BCB.BCB_Params.HTMLTMP_contreindicationsPE, S_BCB.BCB_Params.CSS_monographie, "PE")
            S_BCB_Erreur(retourprecautions, True, True)

            Call G_EffacerHTMLTMP(S_BCB.BCB_Params.HTMLTMP_contreindicationsGrossesse)
            retourglobal = bcb.SetString_Bcb(strPathoTmp)
            retourgrossesse = bcb.ContreIndicationsProfil3Html_Bcb(Nothing, Nothing, Nothing, cip, Val_Patho, S_BCB.BCB_Patient.AgeMois, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.SemainesGrossesse, S_BCB.BCB_Patient.Allaitement, S_BCB.BCB_Patient.Sexe, S_BCB.BCB_Params.HTMLTMP_contreindicationsGrossesse, S_BCB.BCB_Params.CSS_monographie, "GROSSESSE")
            S_BCB_Erreur(retourgrossesse, True, True)

            VbtnCIci.Visible = (retourci > 0)
            VbtnCIpe.Visible = (retourprecautions > 0)
            VbtnCIgrossesse.Visible = (retourgrossesse > 0)
            ' Precautions are reported only through retourpe, with negatives clamped to 0;
            ' VerifierOrdonnance uses this only to set P_Warningbis.
            retourpe = IIf(retourprecautions > 0, retourprecautions, 0)

            ' Negative results are treated as 0. For example, retourci=2, retourprecautions=-1 and
            ' retourgrossesse=1 return 3 and set retourpe to 0.
            Return CInt(IIf(retourci > 0, retourci, 0) + IIf(retourgrossesse > 0, retourgrossesse, 0))
        Else
            VbtnCIci.Visible = False
            VbtnCIpe.Visible = False
            VbtnCIgrossesse.Visible = False
            Return 0
        End If

    End Function

End Class
