' Runs prescription safety checks through the BCB functions and handles the posology-period,
' sorting and warning controls of the form. Each V_Verifier function follows the same order. It
' builds an input string whose lines are joined by newlines and whose items are joined by "@",
' passes it to SetString_Bcb, then calls a control or Html function, clearing the temp HTML file
' before it is rebuilt. A positive result shows the matching button, whose click handler displays
' the report. V_ChargerCIP and V_ChargerAllergies fill arrays in which a single slot 0 holding ""
' or 0 means "empty", so callers test UBound = 0 together with that value. The period buttons
' share R_SaisiePosoperiodes and R_saisieposoetpuis, which must be grown together so their indexes
' stay aligned.
Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends three lines: allergy codes, excipient codes, CIP codes. For example, allergies
    ''' {"X","Y"}, excipients {12} and cip {"C1","C2"} give "X@Y", "12", "C1@C2". A positive return
    ''' count is turned into ControleAllergies, and then a four-line input is sent to produce the
    ''' HTML report. The function returns that count, or 0 for none or an error.
    ''' </summary>
    Private Function V_VerifierAllergies() As Integer
        Dim cip(0) As String
        Dim idgravite(0) As Integer
        Dim Excipients(0) As Integer
        Dim allergies(0) As String
        Dim retour As Integer
        Dim excipT(0) As Type_Excipient
        ' Cleared first so results from an earlier check never survive a check that finds nothing.
        ReDim BCB_Ordonnance.ControleAllergies(0)
        V_ChargerAllergies(allergies, Excipients)
        ' True restricts the list to direct codes, so equivalent products from the class lookup
        ' are not added here.
        V_ChargerCIP(cip, True)
        ' With no line carrying a CIP, nothing is sent and retour stays 0, which hides the button.
        If V_CompterLignesOrdonnance() > 0 Then
            Dim LesInputs As String
            LesInputs = ""
            ' An empty list still emits a bare newline, so the later lines stay in their fixed
            ' positions.
            If UBound(allergies) = 0 And allergies(0) = "" Then
                LesInputs = vbNewLine
            Else
                LesInputs = Join(allergies, "@") & vbNewLine
            End If
            ' Same sentinel test for excipients; a single 0 means the patient has no non-AMM
            ' allergy.
            If UBound(Excipients) = 0 And Excipients(0) = 0 Then
                LesInputs = LesInputs & vbNewLine
            Else
                For i As Integer = 0 To UBound(Excipients)
                    LesInputs = LesInputs & Excipients(i)
                    If i < UBound(Excipients) Then LesInputs = LesInputs & "@"
                Next
                LesInputs = LesInputs & vbNewLine
            End If
            LesInputs = LesInputs & Join(cip, "@")
            ' The input string is stored before the control call, which itself is passed only
            ' Nothing.
            retour = SetString_Bcb(LesInputs)
            retour = ControleAllergies_Bcb(Nothing, Nothing, Nothing, Nothing)
            ' The return code is passed to S_BCB_Erreur before it is tested.
            Call S_BCB_Erreur(retour, True, False)
            If retour > 0 Then
                ' Converts the library result into the ControleAllergies array that was reset at
                ' the top.
                Call S_BCB.S_BCB_resultattotableautypecontroleallergie(BCB_Ordonnance.ControleAllergies)
                Call G_EffacerHTMLTMP(BCB_Params.HTMLTMP_allergies)
                ' The HTML call expects four lines instead of three: allergies, excipients,
                ' gravity ids, then CIPs. An empty idgravite array gives an empty third line.
                LesInputs = ""
                If UBound(allergies) = 0 And allergies(0) = "" Then
                    LesInputs = vbNewLine
                Else
                    LesInputs = Join(allergies, "@") & vbNewLine
                End If
                If UBound(Excipients) = 0 And Excipients(0) = 0 Then
                    LesInputs = LesInputs & vbNewLine
                Else
                    For i As Integer = 0 To UBound(Excipients)
                        LesInputs = LesInputs & Excipients(i)
                        If i < UBound(Excipients) Then LesInputs = LesInputs & "@"
                    Next
                    LesInputs = LesInputs & vbNewLine
                End If
                If UBound(idgravite) = 0 And idgravite(0) = 0 Then
                    LesInputs = LesInputs & vbNewLine
                Else
                    For i As Integer = 0 To UBound(idgravite)
                        LesInputs = LesInputs & idgravite(i)
                        If i < UBound(idgravite) Then LesInputs = LesInputs & "@"
                    Next
                    LesInputs = LesInputs & vbNewLine
                End If
                LesInputs = LesInputs & Join(cip, "@")
                Call SetString_Bcb(LesInputs)
                ' Writes the report to HTMLTMP_allergies, styled with CSS_monographie.
                Call ControleAllergiesHtml_Bcb(Nothing, Nothing, Nothing, Nothing, BCB_Params.HTMLTMP_allergies, BCB_Params.CSS_monographie)
            End If
        Else
            retour = 0
        End If
        VbtnAllergies.Visible = retour > 0
        ' Negative error codes are folded to 0, so callers only ever see a count or 0.
        V_VerifierAllergies = IIf(retour > 0, retour, 0)

    End Function
    ''' <summary>
    ''' Splits the patient's allergies by Origine. "AMM" codes go as strings into allergies, and
    ''' every other code is converted with CInt into Excipients, which throws if that code is not
    ''' numeric. Slot 0 is filled before the array grows. Entries ("AMM","P1"), ("E","45"),
    ''' ("AMM","P2") give allergies {"P1","P2"} and Excipients {45}.
    ''' </summary>
    Private Sub V_ChargerAllergies(ByRef allergies() As String, ByRef Excipients() As Integer)
        ReDim allergies(0)
        allergies(0) = ""
        ReDim Excipients(0)
        Excipients(0) = 0
        For i As Integer = 0 To UBound(BCB_Patient.allergies)
            If BCB_Patient.allergies(i).Code <> Nothing Then
                If BCB_Patient.allergies(i).Code <> "" Then
                    If BCB_Patient.allergies(i).Origine = "AMM" Then
                        ' The array grows only when its last slot is already used, so the first
                        ' code lands in slot 0.
                        If allergies(UBound(allergies)) <> "" Then
                            ReDim Preserve allergies(UBound(allergies) + 1)
                        End If
                        allergies(UBound(allergies)) = BCB_Patient.allergies(i).Code
                    Else
                        If Excipients(UBound(Excipients)) <> 0 Then
                            ReDim Preserve Excipients(UBound(Excipients) + 1)
                        End If
                        Excipients(UBound(Excipients)) = CInt(BCB_Patient.allergies(i).Code)
                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Each tick flips Visible, which makes the images blink while a warning flag is set. Pwarning
    ''' sits over tab 2, and Pwarningbis sits just to its right with a 2-pixel gap. A cleared flag
    ''' hides its image for good.
    ''' </summary>
    Private Sub TimerWarning_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles TimerWarning.Tick

        If P_Warning Or O_Warning Then
            Pwarning.Top = Onglet(2).Top
            Pwarning.Left = Onglet(2).Left
            Pwarning.Visible = Not Pwarning.Visible
        Else
            Pwarning.Visible = False
        End If
        If P_Warningbis Then
            Pwarningbis.Top = Onglet(2).Top
            Pwarningbis.Left = Onglet(2).Left + 2 + Pwarning.Width
            Pwarningbis.Visible = Not Pwarningbis.Visible
        Else
            Pwarningbis.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The button is only visible after V_VerifierAllergies found at least one result.
    ''' </summary>
    Private Sub VbtnAllergies_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles VbtnAllergies.Click

        Call V_AfficherAllergies()
    End Sub

    Private Sub VbtnInteractions_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles VbtnInteractions.Click

        Call V_AfficherInteractions()
    End Sub

    Private Sub VbtnCIci_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles VbtnCIci.Click

        Call V_AfficherContreIndicationsCI()
    End Sub

    Private Sub VbtnCIpe_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles VbtnCIpe.Click

        Call V_AfficherContreIndicationsPE()
    End Sub

    Private Sub VbtnCIgrossesse_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles VbtnCIgrossesse.Click

        Call V_AfficherContreIndicationsGrossesse()
    End Sub

    Private Sub VbtnIPC_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles VbtnIPC.Click

        Call V_AfficherIPC()
    End Sub

    Private Sub VbtnSurdosage_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles VbtnSurdosage.Click

        Call V_AfficherSurdosage()
    End Sub

    ''' <summary>
    ''' Sends only the CIP line, and SurdosageHtml_Bcb both checks and writes the HTML. Its return
    ''' alone decides the button and the result, with negatives folded to 0.
    ''' </summary>
    Private Function V_VerifierSurdosage() As Integer
        Dim lesinputs As String
        Dim cip(0) As String
        Dim retour As Integer
        lesinputs = ""
        Call V_ChargerCIP(cip, True)
        ' Erased before the count test, so an old report disappears even when nothing is checked.
        G_EffacerHTMLTMP(BCB_Params.HTMLTMP_surdosage)
        If V_CompterLignesOrdonnance() < 1 Then
            retour = 0
        Else
            lesinputs = lesinputs & Join(cip, "@")
            retour = SetString_Bcb(lesinputs)
            retour = SurdosageHtml_Bcb(Nothing, BCB_Params.HTMLTMP_surdosage, BCB_Params.CSS_monographie)
        End If
        VbtnSurdosage.Visible = retour > 0
        V_VerifierSurdosage = IIf(retour > 0, retour, 0)

    End Function
    ''' <summary>
    ''' Uses the full list (seulementcip False), including class equivalents and long-term
    ''' treatments. The array itself is also handed to IPCControleHtml_Bcb.
    ''' </summary>
    Private Function V_VerifierIPC() As Integer
        Dim retour As Integer
        Dim cip(0) As String
        Dim lesinputs As String
        lesinputs = ""

        Call V_ChargerCIP(cip, False)
        G_EffacerHTMLTMP(BCB_Params.HTMLTMP_ipc_ordo)
        ' Tests the array sentinel instead of counting lines, so long-term treatments alone are
        ' enough to run the check.
        If UBound(cip) = 0 And cip(0) = "" Then
            retour = 0
        Else
            lesinputs = lesinputs & Join(cip, "@")
            retour = BCB.SetString_Bcb(lesinputs)
            retour = BCB.IPCControleHtml_Bcb(cip, BCB_Params.HTMLTMP_ipc_ordo, BCB_Params.CSS_monographie)
        End If
        VbtnIPC.Visible = retour > 0
        V_VerifierIPC = IIf(retour > 0, retour, 0)

    End Function
    ''' <summary>
    ''' Only Escape is acted on; it closes the form.
    ''' </summary>
    Private Sub frmBCB_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Escape
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Counts prescription lines with a non-empty Code_CIP. Lines known only by a DCI code are not
    ''' counted, so a prescription of DCI-only lines counts as 0 and skips the allergy and overdose
    ''' checks.
    ''' </summary>
    Private Function V_CompterLignesOrdonnance() As Integer
        Dim i As Integer
        Dim retour As Integer
        retour = 0
        While i <= UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
            If BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP <> "" Then
                retour = retour + 1
            End If
            i = i + 1
        End While
        V_CompterLignesOrdonnance = retour

    End Function
    ''' <summary>
    ''' Appends to the caller's array without resetting it, so the caller passes a fresh cip(0) =
    ''' "". Lines starting after today are skipped. For a line flagged endc, when seulementcip is
    ''' False, it adds the CIPs of class products with the same form and dosage. Otherwise it adds
    ''' the line's DCI code if present, else its CIP. Patient and prescription long-term treatments
    ''' are appended last, with no date filter and no de-duplication.
    ''' </summary>
    Private Sub V_ChargerCIP(ByRef cip() As String, Optional seulementcip As Boolean = False)
        Dim i As Integer

        i = 0
        While i <= UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
            ' DateDiff counts calendar days from now to dateDebut. A start tomorrow gives 1 and
            ' the line is skipped, while a start today or earlier gives 0 or less and the line is
            ' kept.
            If DateDiff(DateInterval.Day, DateTime.Now, BCB_Ordonnance.BCB_LigneOrdonnance(i).dateDebut) > 0 Then GoTo suivant
            ' With seulementcip True, an endc line falls to the Else branch and is treated like
            ' any other line.
            If BCB_Ordonnance.BCB_LigneOrdonnance(i).endc = True And seulementcip = False Then
                If BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP <> "" Then
                    Dim retour As Integer
                    Dim produit As Type_DCI = Nothing
                    Dim ClasseProduit() As Type_Classe
                    Dim ClasseProduitListe() As Type_Classe
                    Dim produit2 As Type_DCI = Nothing
                    retour = ProduitDCI_Bcb(BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP, produit)
                    Call S_BCB_Erreur(retour, True, False)
                    Call S_BCB_resultattotypeDCI(produit)
                    ReDim ClasseProduitListe(0)
                    ReDim ClasseProduit(0)
                    ' When this first class lookup, with last argument 0, returns a positive
                    ' value, the line contributes no code at all and the loop jumps to the next
                    ' line.
                    retour = RechercheClasse_Bcb(produit.CodeClasse, ClasseProduitListe, 0)
                    If retour > 0 Then
                        GoTo suivant
                    End If
                    retour = RechercheClasse_Bcb(produit.CodeClasse, ClasseProduit, 1)
                    Call S_BCB_Erreur(retour, True, False)
                    Call S_BCB_resultattotableautypeclasse(ClasseProduit)
                    If retour > 0 Then
                        ' Every product of the class is looked up again. Only those matching both
                        ' CodeForme and Dosage are kept, so a same-class product with another
                        ' dosage is left out.
                        For j As Integer = 0 To UBound(ClasseProduit)
                            retour = ProduitDCI_Bcb(ClasseProduit(j).cip, produit2)
                            Call S_BCB_Erreur(retour, True, False)
                            Call S_BCB_resultattotypeDCI(produit2)
                            If retour > 0 Then
                                If produit2.CodeForme = produit.CodeForme And produit2.Dosage = produit.Dosage Then
                                    If cip(UBound(cip)) <> "" Then
                                        ReDim Preserve cip(UBound(cip) + 1)
                                    End If
                                    cip(UBound(cip)) = ClasseProduit(j).cip
                                End If
                            End If
                        Next
                    End If
                End If

            Else
                ' The DCI code takes precedence; the CIP is used only when the DCI code is empty.
                If BCB_Ordonnance.BCB_LigneOrdonnance(i).lignedci.Code <> Nothing Then
                    If BCB_Ordonnance.BCB_LigneOrdonnance(i).lignedci.Code <> "" Then
                        If cip(UBound(cip)) <> "" Then
                            ReDim Preserve cip(UBound(cip) + 1)
                        End If
                        cip(UBound(cip)) = BCB_Ordonnance.BCB_LigneOrdonnance(i).lignedci.Code
                    Else
                        If BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP <> Nothing Then
                            If BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP <> "" Then
                                If cip(UBound(cip)) <> "" Then
                                    ReDim Preserve cip(UBound(cip) + 1)
                                End If
                                cip(UBound(cip)) = BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP
                            End If
                        End If
                    End If
                Else
                    If BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP <> Nothing Then
                        If BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP <> "" Then
                            If cip(UBound(cip)) <> "" Then
                                ReDim Preserve cip(UBound(cip) + 1)
                            End If
                            cip(UBound(cip)) = BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP
                        End If
                    End If
                End If
            End If

suivant:
            i = i + 1
        End While

        'traitement au long cours du patient

        i = 0
        ' Both long-term lists are appended whatever seulementcip is, so a CIP already added from
        ' a prescription line can appear twice.
        While i <= UBound(BCB_Patient.TraitementsEC)
            If BCB_Patient.TraitementsEC(i).cip <> Nothing Then
                If BCB_Patient.TraitementsEC(i).cip <> "" Then
                    If cip(UBound(cip)) <> "" Then
                        ReDim Preserve cip(UBound(cip) + 1)
                    End If
                    cip(UBound(cip)) = BCB_Patient.TraitementsEC(i).cip
                End If
            End If
            i = i + 1
        End While

        i = 0
        While i <= UBound(BCB_Ordonnance.TraitementsEC)
            If BCB_Ordonnance.TraitementsEC(i).cip <> Nothing Then
                If BCB_Ordonnance.TraitementsEC(i).cip <> "" Then
                    If cip(UBound(cip)) <> "" Then
                        ReDim Preserve cip(UBound(cip) + 1)
                    End If
                    cip(UBound(cip)) = BCB_Ordonnance.TraitementsEC(i).cip
                End If
            End If
            i = i + 1
        End While
    End Sub
    ''' <summary>
    ''' Sorts R_Tab_Pdt in place with a pairwise exchange sort, either by Libelle or by unit or pack
    ''' price. An upper bound of 0 (one product) or of 500 and more (at least 501 products) disables
    ''' the price checkbox and leaves the order unchanged.
    ''' </summary>
    Private Sub R_TrierListe()
        If UBound(R_Tab_Pdt) >= 500 Or UBound(R_Tab_Pdt) = 0 Then
            RcbTriParPrix.Enabled = False
            Exit Sub
        End If

        RcbTriParPrix.Enabled = True
        If RcbTriParPrix.CheckState = CheckState.Unchecked Then
            'tri par MG
            For i As Integer = LBound(R_Tab_Pdt) To UBound(R_Tab_Pdt) - 1
                For j As Integer = i + 1 To UBound(R_Tab_Pdt)
                    If R_Tab_Pdt(i).Libelle > R_Tab_Pdt(j).Libelle Then
                        Dim PTemp As Type_Produit = R_Tab_Pdt(j)
                        R_Tab_Pdt(j) = R_Tab_Pdt(i)
                        R_Tab_Pdt(i) = PTemp
                    End If
                Next j
            Next i

        Else
            'tri par prix
            Dim price As Single
            ' Prices are fetched once into a parallel array instead of on every comparison.
            ' AfficherPrix_U picks the flag passed to S_BCB_PrixProduit.
            Dim tab_PU(UBound(R_Tab_Pdt)) As Single
            'Chargente en mémoire la liste des prix 
            For j As Integer = LBound(R_Tab_Pdt) To UBound(R_Tab_Pdt)
                If BCB_Params.AfficherPrix_U = True Then
                    tab_PU(j) = S_BCB_PrixProduit(R_Tab_Pdt(j).cip, True)
                Else
                    tab_PU(j) = S_BCB_PrixProduit(R_Tab_Pdt(j).cip, False)
                End If
            Next j
            For i As Integer = LBound(R_Tab_Pdt) To UBound(R_Tab_Pdt) - 1
                For j As Integer = i + 1 To UBound(R_Tab_Pdt)
                    ' Product and price are swapped together so tab_PU(k) always remains the price
                    ' of R_Tab_Pdt(k).
                    If tab_PU(i) > tab_PU(j) Then
                        Dim PTemp As Type_Produit = R_Tab_Pdt(j)
                        price = tab_PU(j)
                        R_Tab_Pdt(j) = R_Tab_Pdt(i)
                        tab_PU(j) = tab_PU(i)
                        R_Tab_Pdt(i) = PTemp
                        tab_PU(i) = price
                    End If
                Next j
            Next i

        End If


    End Sub

    ''' <summary>
    ''' Ignored while rlisteenchargement is set, so filling the grid does not rebuild the posology
    ''' tree for each row. Scrolling is disabled while the buttons are repositioned, then enabled
    ''' again.
    ''' </summary>
    Private Sub Rliste_SelectionChanged(sender As Object, e As EventArgs) Handles Rliste.SelectionChanged
        If rlisteenchargement = True Then
            Exit Sub
        End If
        RarboPoso.Nodes.Clear()
        RarboPoso.Scrollable = False
        R_PositionnerBoutons(True)
        RarboPoso.Scrollable = True

    End Sub

    Private Sub rbtnsmr_Click(sender As Object, e As EventArgs) Handles rbtnsmr.Click
        If rbtnsmr.Enabled = False Then
            Exit Sub
        End If
        If Rliste.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        ' Relies on grid row k showing R_Tab_Pdt(k), so the array order must match the displayed
        ' order.
        G_AfficherSMR(R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip, False)
    End Sub

    ''' <summary>
    ''' Adds an "and" period, whose link code in R_saisieposoetpuis is 1. A second duration typed
    ''' without a first one is moved into the first field and decoded again.
    ''' </summary>
    Private Sub CommandET_Click(sender As Object, e As EventArgs) Handles CommandET.Click
        If Trim(Rtb(6).Text) = "" And Trim(Rtb(7).Text) <> "" Then
            Rtb(6).Text = Trim(Rtb(7).Text)
            Rtb(7).Text = ""
            R_SaisiePoso.Pendant1 = S_ZeroSingleSiVide(Rtb(6).Text)
            R_SaisiePoso.Pendant2 = S_ZeroSingleSiVide(Rtb(7).Text)
            R_AfficherPosoDecodee(False)
        End If

        ' First split: slots 1 and 2 both start as the current input, with link 0 for period 1 and
        ' link 1 for period 2. Slot 0 remains unused.
        If UBound(R_SaisiePosoperiodes) = 0 Then
            ReDim Preserve R_SaisiePosoperiodes(2)
            ReDim Preserve R_saisieposoetpuis(2)
            R_SaisiePosoperiodes(1) = R_SaisiePoso
            R_saisieposoetpuis(1) = 0
            Checkperiode1.Visible = True
            Checkperiode2.Visible = True
            check2Clicked = False
            R_SaisiePosoperiodes(2) = R_SaisiePoso
            R_saisieposoetpuis(2) = 1
            Checkperiode2.Checked = True
            RarboPoso.Refresh()
            Exit Sub
        End If
        ' Second split: the input is stored in the checked period and a third period is opened.
        ReDim Preserve R_SaisiePosoperiodes(3)
        ReDim Preserve R_saisieposoetpuis(3)
        If Checkperiode3.Checked Then
            R_SaisiePosoperiodes(3) = R_SaisiePoso
        Else
            If Checkperiode2.Checked Then
                R_SaisiePosoperiodes(2) = R_SaisiePoso
            Else
                R_SaisiePosoperiodes(1) = R_SaisiePoso
            End If

        End If
        R_SaisiePosoperiodes(3) = R_SaisiePoso
        Checkperiode3.Visible = True
        R_saisieposoetpuis(3) = 1
        Checkperiode3.Checked = True
        ' Both buttons are disabled, so the arrays never grow past index 3.
        CommandET.Enabled = False
        Commandpuis.Enabled = False
        RarboPoso.Refresh()

    End Sub

    ''' <summary>
    ''' Same flow as CommandET_Click but stores link code 2 ("then") for the new period.
    ''' </summary>
    Private Sub Commandpuis_Click(sender As Object, e As EventArgs) Handles Commandpuis.Click
        If Trim(Rtb(6).Text) = "" And Trim(Rtb(7).Text) <> "" Then
            Rtb(6).Text = Trim(Rtb(7).Text)
            Rtb(7).Text = ""
            R_SaisiePoso.Pendant1 = S_ZeroSingleSiVide(Rtb(6).Text)
            R_SaisiePoso.Pendant2 = S_ZeroSingleSiVide(Rtb(7).Text)
            R_AfficherPosoDecodee(False)
        End If

        If UBound(R_SaisiePosoperiodes) = 0 Then
            ReDim Preserve R_SaisiePosoperiodes(2)
            ReDim Preserve R_saisieposoetpuis(2)
            R_SaisiePosoperiodes(1) = R_SaisiePoso
            R_saisieposoetpuis(1) = 0
            Checkperiode1.Visible = True
            check2Clicked = False
            Checkperiode2.Visible = True
            R_saisieposoetpuis(2) = 2
            R_SaisiePosoperiodes(2) = R_SaisiePoso
            Checkperiode2.Checked = True
            RarboPoso.Refresh()
            Exit Sub

        End If
        ReDim Preserve R_SaisiePosoperiodes(3)
        ReDim Preserve R_saisieposoetpuis(3)
        If Checkperiode3.Checked Then
            R_SaisiePosoperiodes(3) = R_SaisiePoso
        Else
            If Checkperiode2.Checked Then
                R_SaisiePosoperiodes(2) = R_SaisiePoso
            Else
                R_SaisiePosoperiodes(1) = R_SaisiePoso
            End If
        End If
        R_SaisiePosoperiodes(3) = R_SaisiePoso
        R_saisieposoetpuis(3) = 2
        Checkperiode3.Visible = True
        Checkperiode3.Checked = True
        CommandET.Enabled = False
        Commandpuis.Enabled = False
        RarboPoso.Refresh()

    End Sub

    ''' <summary>
    ''' Matches the font size of RcbTriParPrix, rounded to a whole number, e.g. 8.25 becomes 8.
    ''' Checked shows bold white text, unchecked shows olive strikeout. The buttons are then
    ''' repositioned and focus returns to the search box.
    ''' </summary>
    Private Sub RCBDCI_CheckedChanged(sender As Object, e As EventArgs) Handles RCBDCI.CheckedChanged
        Dim fsize As Integer
        fsize = RcbTriParPrix.Font.Size
        If RCBDCI.Checked = True Then
            RCBDCI.Text = "DCI"
            RCBDCI.Font = New System.Drawing.Font("Segoe UI", fsize, FontStyle.Bold)
            RCBDCI.ForeColor = Color.White
        Else
            RCBDCI.Font = New System.Drawing.Font("Segoe UI", fsize, FontStyle.Strikeout)
            RCBDCI.Text = "DCI"
            RCBDCI.ForeColor = System.Drawing.Color.OliveDrab
        End If
        R_PositionnerBoutons(True)
        RtbRech.Focus()

    End Sub

End Class
