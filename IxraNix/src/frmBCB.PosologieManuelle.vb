' Edits a prescription dosage on frmBCB and turns it into readable text. Leaving an Rtb field
' cleans up the number, stores it in R_SaisiePoso, then calls R_AfficherPosoDecodee. That method
' either builds a free-text sentence from the controls through R_AfficherPosoManu, or runs each
' period's posology through S_BCB_typeposologietostring, PosoDec_Bcb and
' S_BCB_resultattotypeposodec and joins the results with "et" or "puis". R_DefinirTousLes picks
' the connecting words shown in RlblTL, and R_ChangerUnitePrise swaps quantities between the two
' units of intake before decoding again. The module fields hold the entry being edited, its
' decoded form, the period table and a flag recording that a decoding error was already signalled.
Imports System
Imports System.Resources
Imports System.Reflection
Imports vb = Microsoft.VisualBasic
Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form
#Region "Code posologie"

    'Variables du module
    ' PIC-37175
    Dim check2Clicked As Boolean

    ''' <summary>
    ''' Decoded form of the original posology; R_ChangerUnitePrise takes the UP2 quantities and
    ''' maximum from it when the chosen unit differs from R_CurrentPoso's.
    ''' </summary>
    Dim R_CurrentPosoDec As Type_PosoDec

    ''' <summary>
    ''' One posology per period, read at indexes 1 to 3; an upper bound above 0 switches
    ''' R_AfficherPosoDecodee to multi-period display.
    ''' </summary>
    Private R_SaisiePosoperiodes() As Type_Posologie
    ''' <summary>
    ''' Link code read for periods 2 and 3: 1 joins that period with "et", 2 joins it with "puis";
    ''' other values add no connector.
    ''' </summary>
    Private R_saisieposoetpuis() As Integer
    ''' <summary>
    ''' Decoded result for the entry being edited, refilled by S_BCB_resultattotypeposodec only
    ''' after PosoDec_Bcb returns a positive value.
    ''' </summary>
    Dim R_SaisiePosoDec As Type_PosoDec
    ''' <summary>
    ''' Renewal count as typed, set to empty when the user enters "0" or "00".
    ''' </summary>
    Dim R_NbRenouv As String
    ''' <summary>
    ''' Index of Rcb(1) seen on the previous R_ChangerUnitePrise call; it is compared with the
    ''' current index to detect a change of unit.
    ''' </summary>
    Dim R_CurrentUP As Short
    'True si une erreur de décodage de posologie a été signalée
    Dim R_ErreurDecodageSignalee As Boolean
    ''' <summary>
    ''' When True, R_AfficherPosoDecodee shows the sentence from R_AfficherPosoManu and skips BCB
    ''' decoding entirely.
    ''' </summary>
    Private PosoManu As Boolean
    '-------------------------------------------------------------------------------
    ' Procedure : R_DefinirTousLes
    ' Purpose : déterminer le terme à mettre dans l'étiquette de périodicité
    ' De l'objet rlblTL
    '-------------------------------------------------------------------------------
    '
    Private Sub R_DefinirTousLes()
        Dim I As Short
        ' The shift by one makes "no periodicity selected" (index -1) come out as 0. Selected
        ' indexes 0, 1, 2, 4 and 5 become 1, 2, 3, 5 and 6, which get the feminine wording below.
        I = Rcb(4).SelectedIndex + 1
        'Si la périodicité n'est pas notifiée ,on sort
        If I = 0 Then Exit Sub
        'Sinon on regarde si les deux conditions pendant sont remplis ou non et si elle sont multiples ou simple
        Dim J As Short = 0
        ' J packs which fields are filled into separate hex digits: 256 for Rtb(3), 16 for Rtb(4)
        ' and 1 for Rtb(5). For example, Rtb(3)="2" and Rtb(5)="3" give 257.
        If Trim(Rtb(3).Text) <> "" Then J = J + 256
        If Trim(Rtb(4).Text) <> "" Then J = J + 16


        ' A "tous les" value only counts when it is non-zero, so "0" or non-numeric text is
        ' treated as empty. Both sides of And are always evaluated.
        If Trim(Rtb(5).Text) <> "" And Val(Rtb(5).Text) <> 0 Then J = J + 1

        ' Cases 16 and 256 or 272 give "par" or "fois par", because there is no interval. Any case
        ' with bit 1 set uses "toutes les" or "tous les", with "fois" added when Rtb(3) is filled;
        ' 257 with I=2 gives "fois toutes les".
        Select Case J
            Case 0
                RlblTL.Text = ""
                ' When none of the three fields is filled, the periodicity itself is cleared as
                ' well as its label.
                Rcb(4).SelectedIndex = -1
            Case 1
                RlblTL.Text = vb.IIf(I = 1 Or I = 2 Or I = 3 Or I = 5 Or I = 6, "toutes les", "tous les")
            Case 16
                RlblTL.Text = "par"
            Case 17
                RlblTL.Text = vb.IIf(I = 1 Or I = 2 Or I = 3 Or I = 5 Or I = 6, "toutes les", "tous les")
            Case 256
                RlblTL.Text = "fois par"
            Case 257
                RlblTL.Text = vb.IIf(I = 1 Or I = 2 Or I = 3 Or I = 5 Or I = 6, "fois toutes les", "fois tous les")
            Case 272
                RlblTL.Text = "fois par"
            Case 273
                RlblTL.Text = vb.IIf(I = 1 Or I = 2 Or I = 3 Or I = 5 Or I = 6, "fois toutes les", "fois tous les")
        End Select
    End Sub
    '-------------------------------------------------------------------------------
    ' Procedure : R_ChangerUnitePrise
    ' Purpose : affiche la posologie selon UP2
    '-------------------------------------------------------------------------------
    '
    Private Sub R_ChangerUnitePrise()
        Dim Rs As Integer
        Dim UP As Boolean

        '*******************************************
        'Jira Fisi-88
        'Calcul de la posologie suivant UP1 ou UP2
        UP = R_SaisiePosoDec.Code_UP2
        ' Code_UP2 converts to True when it is non-zero, so this branch runs only for products
        ' that have a second unit of intake.
        If UP Then
            ' Quantities are swapped only when the unit combo really changed since the last call,
            ' so retyped quantities are not overwritten on a repeated call.
            If R_CurrentUP <> Rcb(1).SelectedIndex Then
                With R_SaisiePoso
                    .Code_Unite_De_Prise = R_SaisiePosoDec.Code_UP2
                    .Code_Unite_De_Prise2 = R_SaisiePosoDec.Code_UP1
                    .Quantite1 = R_SaisiePosoDec.Qte1UP2
                    .Quantite2 = R_SaisiePosoDec.Qte2UP2
                    .Maximum = R_SaisiePosoDec.MaxUP2
                    ' If the new unit is the one the original posology was written in, the
                    ' original quantities and maximum are restored instead of the converted ones
                    ' set just above.
                    If .Code_Unite_De_Prise = R_CurrentPoso.Code_Unite_De_Prise Then
                        .Maximum = R_CurrentPoso.Maximum
                        .Quantite1 = R_CurrentPoso.Quantite1
                        .Quantite2 = R_CurrentPoso.Quantite2
                    Else
                        .Maximum = R_CurrentPosoDec.MaxUP2
                        .Quantite1 = R_CurrentPosoDec.Qte1UP2
                        .Quantite2 = R_CurrentPosoDec.Qte2UP2
                    End If
                End With
            End If
        Else
            'Calcul lorsque le produit ne possède pas UP2
            With R_SaisiePoso
                ' Without UP2 the entry always reverts to UP1 and its decoded quantities.
                .Code_Unite_De_Prise = R_SaisiePosoDec.Code_UP1
                .Code_Unite_De_Prise2 = R_SaisiePosoDec.Code_UP2
                .Quantite1 = R_SaisiePosoDec.Qte1UP1
                .Quantite2 = R_SaisiePosoDec.Qte2UP1
                .Maximum = R_SaisiePosoDec.MaxUP1
            End With
        End If


        '********************************************************

        R_CurrentUP = Rcb(1).SelectedIndex

        'jira FISI-34
        'On revérifie si il a tapé une nouvelle poso pour qu'on annule la poso calculé
        'pare qu'il existe un cas ou la poso calculé n'a pas changé de l'origine
        'Par exemple: pour un produit à UP qte et UP2 qte2, si un patient appel le médecin
        'qui lui prescrit 1/2 boite le matin et 1/2 boite le soir, et que par la suite il
        'nous rappele pour nous informer qu'en fait on lui a prescrit 2cps le matin et 2
        'cps le soir (une erreur du médecin) si le logiciel ne propose pas de corriger le mode de
        'saare aprés la correction du médecin; il sera induit en erreur car le message
        'affiché lui dit que le médecin note 1/2 boite le matin et 1/2 boite le soir ce
        'qui est effectivement le cas. il faut le radicaliser ou lui proposer de re-saisir
        'ce qui permettra à l'utilistaur d'avoir le résultat attendu.
        If R_SaisiePoso.Quantite1 = 0 And R_SaisiePoso.Quantite2 = 0 And R_SaisiePoso.Nombre_Unites = 0 Then
            ' Nothing was entered yet, so no decoding is attempted and R_ErreurDecodageSignalee
            ' stays unchanged.
            Exit Sub
        End If
        Rs = S_BCB_typeposologietostring(R_SaisiePoso)
        Dim poso As New Type_Posologie
        Dim sd As New Type_PosoDec
        ' The posology is first serialised from R_SaisiePoso, then decoded with the patient's
        ' weight and height. Only a positive result is read back into R_SaisiePosoDec, so this
        ' order is needed.
        Rs = PosoDec_Bcb(poso, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.tailleCm, sd)

        If Rs > 0 Then Rs = S_BCB_resultattotypeposodec(R_SaisiePosoDec)


        ' The second argument is False once an error has already been flagged, and the flag is set
        ' on any negative result.
        S_BCB_Erreur(Rs, Not R_ErreurDecodageSignalee, False)
        If Rs < 0 Then R_ErreurDecodageSignalee = True

        If Rs >= 0 Then
            ' A zero result (decoded but not converted) still refreshes the fields from the
            ' previous R_SaisiePosoDec content.
            Rtb(1).Text = S_VideSiZerovaleur(R_SaisiePosoDec.Qte1UP1)
            Rtb(2).Text = S_VideSiZerovaleur(R_SaisiePosoDec.Qte2UP1)
            'Gérer la limitation par unité de prise minimum
            RcMax.Text = "Maximum " & CStr(R_CurrentPoso.Maximum) & " " &
                         S_BCB_LireLibelle(eLibelle.UnitePrise, R_SaisiePoso.Code_Unite_De_Prise, 0) & vb.IIf(R_CurrentPoso.Maximum >= 2, "s", "") & " par " &
                         S_BCB_LireLibelle(eLibelle.duree, R_CurrentPoso.Code_Duree3, 0)
            ToolTip1.SetToolTip(RcMax, RcMax.Text)

            If R_CurrentPoso.Maximum <> 0 Then
                RcMax.Visible = True
                ' The INI setting CocherMaxPrise chooses the default. With 0 the box is unchecked
                ' and the entered maximum is dropped. With 1 it is checked in creation mode, or
                ' otherwise when a maximum is already set. Any other value leaves the check state
                ' as it is.
                Select Case DeclareCS32.GetPrivateProfileInt("BCB", "CocherMaxPrise", 0, Filenameini)
                    Case 0
                        RcMax.CheckState = CheckState.Unchecked
                        R_SaisiePoso.Maximum = 0
                    Case 1
                        RcMax.CheckState = vb.IIf(R_ModeSaisie = eModeSaisie.Creation, 1, vb.IIf(R_SaisiePoso.Maximum <> 0, 1, 0))
                End Select
            Else
                RcMax.Visible = False
                RcMax.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the dosage sentence purely from the controls, with no decoding. The order is quantity
    ''' and unit, then intake moment, then count, connecting words and periodicity, then duration.
    ''' </summary>
    Function R_AfficherPosoManu(Optional enregistreravecetpuis As Boolean = False) As String
        '*****************************TYPEPRODUIT1 À 7***************************************************
        'Déclaration des variables utilisées dans la saisie manuelle
        '**************************************************************************
        Dim UP As String
        Dim Q As String
        Dim Naff As String
        Dim M1 As String
        Dim NQ As Integer


        UP = "Boîtes"
        Q = ""
        M1 = ""
        'Test pour éviter l'exception ICO-BSA-01-581
        If _Rcb_1.Items.Count >= 1 Then
            If _Rcb_1.SelectedItem IsNot Nothing Then
                ' The unit defaults to "Boîtes" when the unit combo is empty or has no selection.
                UP = _Rcb_1.SelectedItem
            End If
        End If

        ' "1 Boîte" is kept when both quantity fields are empty or sum to 0.
        M1 = "1 Boîte"
        If _Rtb_1.Text <> "" And _Rtb_2.Text <> "" Then
            ' A range such as "1 à 2 comprimé" is pluralised below because NQ is the sum 3.
            M1 = _Rtb_1.Text & " à " & _Rtb_2.Text & " " & UP
            NQ = Val(_Rtb_1.Text) + Val(_Rtb_2.Text)
        Else
            NQ = Val(_Rtb_1.Text) + Val(_Rtb_2.Text)
            If NQ > 0 Then M1 = NQ & " " & UP
        End If

        Q = Q & M1
        ' Millilitres never take a plural "s". For example, Rtb_1="2", Rtb_2="" and UP="comprimé"
        ' give "2 comprimés".
        If NQ > 1 And UP <> "ml" Then Q = Q & "s"
        'Test pour éviter l'exception ICO-BSA-01-581
        If _Rcb_2.Items.Count >= 1 Then
            If _Rcb_2.SelectedItem IsNot Nothing Then
                If Q <> "" Then Q = Q & " "
                Q = Q & _Rcb_2.SelectedItem.ToString
            End If
        End If
        'Test pour éviter l'exception ICO-BSA-01-581
        If _Rcb_4.Items.Count >= 1 Then
            ' Refreshes RlblTL before its text is read below, so the wording matches the current
            ' field contents.
            R_DefinirTousLes()
            If _Rcb_4.SelectedItem IsNot Nothing Then
                If _Rtb_3.Text <> "" And _Rtb_4.Text <> "" Then
                    Naff = _Rtb_3.Text & " à " & _Rtb_4.Text
                Else
                    NQ = Val(_Rtb_3.Text) + Val(_Rtb_4.Text)
                    ' A single count of 1 is left out, so "1 fois par jour" reads as the label and
                    ' period only.
                    If NQ > 1 Then Naff = CStr(NQ)
                End If
                If Naff <> "" Then
                    If Q <> "" Then Q = Q & " "
                    Q = Q & Naff
                    Naff = ""
                End If
                If RlblTL.Text <> "" Then
                    If Q <> "" Then Q = Q & " "
                    Q = Q & RlblTL.Text
                End If
                If Q <> "" Then Q = Q & " "
                Q = Q & _Rcb_4.SelectedItem.ToString
            End If
        End If
        'Test pour éviter l'exception ICO-BSA-01-581
        If _Rcb_5.Items.Count >= 1 Then
            If _Rcb_5.SelectedItem IsNot Nothing Then
                If Label5.Text <> "" Then
                    If Q <> "" Then Q = Q & " "
                    Q = Q & Label5.Text
                End If
                If _Rtb_6.Text <> "" And _Rtb_7.Text <> "" Then
                    Naff = _Rtb_6.Text & " à " & _Rtb_7.Text
                    ' For a duration range, the upper bound alone decides the plural of the
                    ' duration unit appended below.
                    NQ = Val(_Rtb_7.Text)
                Else
                    NQ = Val(_Rtb_6.Text) + Val(_Rtb_7.Text)
                    If NQ > 1 Then Naff = CStr(NQ)
                End If
                If Naff <> "" Then
                    If Q <> "" Then Q = Q & " "
                    Q = Q & Naff
                    Naff = ""
                End If
                If Q <> "" Then Q = Q & " "
                Q = Q & _Rcb_5.SelectedItem.ToString
                ' For example, Rtb_6="5" with duration item "jour" ends the sentence with "5
                ' jours".
                If NQ > 1 Then Q = Q & "s"
            End If
        End If
        Return Q
    End Function


    Private Sub R_AfficherPosoDecodee(Optional enregistreravecetpuis As Boolean = False)
        Dim RsNumdefinitionPosologie As Integer
        Dim PosoInit As String
        Dim NonSubst As String
        Dim NbTotal As Single
        Dim NbModulo As Single
        Dim NbMax As String = ""
        Dim NbUPT As String = ""
        Dim TotalPoso As String
        Dim poso As Type_Posologie
        Dim sd As Type_PosoDec

        ' Without a selected product there is nothing to decode, and the display is left as it is.
        If RlblProduit.Text = "" Then Exit Sub
        PosoInit = Trim(R_SaisiePoso.Code_CIP)
        ' Without a CIP code BCB cannot decode, so only the manual sentence can be shown.
        If PosoInit = "" Then
            If PosoManu Then
                RtbPosoDec.Text = R_AfficherPosoManu()
            End If
            Exit Sub
        End If
        If PosoManu Then
            RtbPosoDec.Text = R_AfficherPosoManu()

            Exit Sub
        End If
        'Code pour BCB
        ' Cherche la résultante de posologie
        NonSubst = ""
        NbTotal = 0
        R_SaisiePosoDec.PosologieUP1 = ""
        ' The first three letters of the non-substitution reason pick the heading line, which
        ' later lines of text are appended under. Any other prefix gives no heading.
        If ComboBox_nonsubst.Text <> "" Then
            Select Case vb.Left(ComboBox_nonsubst.Text, 3)
                Case "MTE"
                    NonSubst = "Non Substituable (MTE)"
                Case "EFG"
                    NonSubst = "Non Substituable (EFG)"
                Case "CIF"
                    NonSubst = "Non Substituable (CIF)"
            End Select
        Else
            'signifiedonc qu on est sur un produit EFG et qu il n y a pas de
            'motif de non substitution
            If CheckBox_nonsubst.Checked = True Then
                CheckBox_nonsubst.Checked = False
            End If
        End If
        ' Multi-period mode: the entry being edited is first copied into the slot of each checked
        ' period box, then the periods are decoded one after another.
        If UBound(R_SaisiePosoperiodes) > 0 Then ' Il y a plusieurs périodes

            If Checkperiode1.Checked = True Then
                R_SaisiePosoperiodes(1) = R_SaisiePoso
            End If
            If Checkperiode2.Checked = True Then
                R_SaisiePosoperiodes(2) = R_SaisiePoso
            End If
            If Checkperiode3.Checked = True Then
                R_SaisiePosoperiodes(3) = R_SaisiePoso
            End If
            If R_SaisiePosoperiodes(1).Code_CIP <> "" Then
                RsNumdefinitionPosologie = S_BCB_typeposologietostring(R_SaisiePosoperiodes(1))
                poso = New Type_Posologie
                sd = New Type_PosoDec
                RsNumdefinitionPosologie = PosoDec_Bcb(poso, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.tailleCm, sd)
                ' As in R_ChangerUnitePrise, serialise, decode with the patient's weight and
                ' height, and read back only on a positive result.
                If RsNumdefinitionPosologie > 0 Then RsNumdefinitionPosologie = S_BCB_resultattotypeposodec(R_SaisiePosoDec)

                S_BCB_Erreur(RsNumdefinitionPosologie, Not R_ErreurDecodageSignalee, False)
                If RsNumdefinitionPosologie < 0 Then R_ErreurDecodageSignalee = True
                If RsNumdefinitionPosologie > 0 Then

                    ' NbTotal adds up the units from each successfully decoded period and is used
                    ' for the packaging calculation at the end.
                    NbTotal = NbTotal + R_SaisiePosoDec.NbUP1

                    If NonSubst <> "" Then NonSubst = NonSubst & vbCrLf

                    NonSubst = NonSubst & R_SaisiePosoDec.PosologieUP1
                    ' Cleared so the same period text is not appended twice if a later decode does
                    ' not refill it.
                    R_SaisiePosoDec.PosologieUP1 = ""
                    ' Period 2 is skipped when it is linked by "puis" and check2Clicked is False.
                    If UBound(R_SaisiePosoperiodes) > 1 And Not (check2Clicked = False And R_saisieposoetpuis(2) = 2) Then
                        If R_saisieposoetpuis(2) = 1 Then
                            NonSubst = NonSubst & vbCrLf & "et" & vbCrLf
                        ElseIf R_saisieposoetpuis(2) = 2 Then
                            NonSubst = NonSubst & vbCrLf & "puis" & vbCrLf
                        End If
                        RsNumdefinitionPosologie = S_BCB_typeposologietostring(R_SaisiePosoperiodes(2))
                        poso = New Type_Posologie

                        sd = New Type_PosoDec
                        RsNumdefinitionPosologie = PosoDec_Bcb(poso, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.tailleCm, sd)
                        If RsNumdefinitionPosologie > 0 Then RsNumdefinitionPosologie = S_BCB_resultattotypeposodec(R_SaisiePosoDec)


                        S_BCB_Erreur(RsNumdefinitionPosologie, Not R_ErreurDecodageSignalee, False)
                        If RsNumdefinitionPosologie < 0 Then R_ErreurDecodageSignalee = True
                        If RsNumdefinitionPosologie > 0 Then
                            NbTotal = NbTotal + R_SaisiePosoDec.NbUP1
                            NonSubst = NonSubst & R_SaisiePosoDec.PosologieUP1
                        End If
                    Else
                        If check2Clicked = False And R_saisieposoetpuis(2) = 2 Then
                        Else
                            MsgBox(" c est louche")
                        End If
                    End If
                    ' Period 3 is reached only when period 1 has a CIP and decoded with a positive
                    ' result, because this block is nested inside that test.
                    If UBound(R_SaisiePosoperiodes) > 2 Then
                        If R_saisieposoetpuis(3) = 1 Then
                            NonSubst = NonSubst & vbCrLf & "et" & vbCrLf
                        ElseIf R_saisieposoetpuis(3) = 2 Then
                            NonSubst = NonSubst & vbCrLf & "puis" & vbCrLf
                        End If
                        RsNumdefinitionPosologie = S_BCB_typeposologietostring(R_SaisiePosoperiodes(3))
                        poso = New Type_Posologie : sd = New Type_PosoDec
                        RsNumdefinitionPosologie = PosoDec_Bcb(poso, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.tailleCm, sd)
                        If RsNumdefinitionPosologie > 0 Then RsNumdefinitionPosologie = S_BCB_resultattotypeposodec(R_SaisiePosoDec)

                        S_BCB_Erreur(RsNumdefinitionPosologie, Not R_ErreurDecodageSignalee, False)
                        If RsNumdefinitionPosologie < 0 Then R_ErreurDecodageSignalee = True
                        If RsNumdefinitionPosologie > 0 Then
                            NbTotal = NbTotal + R_SaisiePosoDec.NbUP1
                            NonSubst = NonSubst & R_SaisiePosoDec.PosologieUP1
                        End If
                    End If
                End If
            End If
            ' The combined text of all periods replaces the single-period text stored in the
            ' decoded result.
            R_SaisiePosoDec.PosologieUP1 = NonSubst
        Else


            RsNumdefinitionPosologie = S_BCB_typeposologietostring(R_SaisiePoso)

            poso = New Type_Posologie
            sd = New Type_PosoDec
            RsNumdefinitionPosologie = PosoDec_Bcb(poso, S_BCB.BCB_Patient.poidsKg, S_BCB.BCB_Patient.tailleCm, sd)
            ' In this single-period path, S_BCB_Erreur is called only when PosoDec_Bcb succeeded.
            ' A negative decode still sets the flag below.
            If RsNumdefinitionPosologie > 0 Then
                RsNumdefinitionPosologie = S_BCB_resultattotypeposodec(R_SaisiePosoDec)


                S_BCB_Erreur(RsNumdefinitionPosologie, Not R_ErreurDecodageSignalee, False)
            End If
            If RsNumdefinitionPosologie < 0 Then R_ErreurDecodageSignalee = True
            If RsNumdefinitionPosologie > 0 Then
                If NonSubst <> "" Then NonSubst = NonSubst & vbCrLf
                NonSubst = NonSubst & R_SaisiePosoDec.PosologieUP1
            End If
        End If


        If RCCommentaire.Checked = True Then
            ' A comment containing "*" contributes only its part before the first "*", and only if
            ' that part is not already in the text (case-insensitive). For "À jeun*x", "À jeun" is
            ' appended. If "*" is the first character, the prefix is empty, InStr returns 1, and
            ' nothing is appended.
            If InStr(1, R_CurrentPoso.Commentaire, "*") = 0 Then
                NonSubst = NonSubst & vbCrLf & R_CurrentPoso.Commentaire
            Else
                If InStr(1, NonSubst, Mid(R_CurrentPoso.Commentaire, 1, InStr(1, R_CurrentPoso.Commentaire, "*") - 1), CompareMethod.Text) = 0 Then
                    NonSubst = NonSubst & vbCrLf & Mid(R_CurrentPoso.Commentaire, 1, InStr(1, R_CurrentPoso.Commentaire, "*") - 1)
                End If
            End If
        End If


        If Len(NonSubst) > 0 Then
            RtbPosoDec.Text = NonSubst
            If UBound(R_SaisiePosoperiodes) > 0 Then
                ' The packaging line is computed from the summed units of all periods in
                ' multi-period mode, or from NbUP1 otherwise, and is placed after a blank line.
                TotalPoso = G_LireChaineConditionnement(R_SaisiePoso.Code_CIP, R_SaisiePosoDec.Code_UP1, NbTotal, R_SaisiePoso.tous_les, NbModulo, NbMax, NbUPT)

            Else
                TotalPoso = G_LireChaineConditionnement(R_SaisiePoso.Code_CIP, R_SaisiePosoDec.Code_UP1, R_SaisiePosoDec.NbUP1, R_SaisiePoso.tous_les, NbModulo, NbMax, NbUPT)
            End If
            RtbPosoDec.Text = RtbPosoDec.Text & IIf(TotalPoso = "", "", vbCrLf & vbCrLf & TotalPoso)
        Else
            RtbPosoDec.Text = ""
        End If
        If enregistreravecetpuis Then
            ' In the single-period path NbTotal is still 0 here, so this sets NbUP1 to 0.
            R_SaisiePosoDec.NbUP1 = NbTotal
        End If
        If R_CurrentPoso.Commentaire <> "" Then
            If InStr(1, R_CurrentPoso.Commentaire, "*") > 0 Then
                NonSubst = NonSubst & vbCrLf & Mid(R_CurrentPoso.Commentaire, 1, InStr(1, R_CurrentPoso.Commentaire, "*") - 1)
            End If
        End If
        ' In modify mode, any change to the dosage re-enables both confirmation buttons.
        If RbtnAjout.Text = "Modi&fier" Then RbtnAjout.Enabled = True : RbtnAjoutQuit.Enabled = RbtnAjout.Enabled
    End Sub

    Private Sub Rtb_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rtb.Leave
        Dim Index As Short = Rtb.GetIndex(eventSender)
        ' Input is normalised for a comma decimal separator: "." becomes ",", and signs are
        ' removed so values are never negative.
        Rtb(Index).Text = Replace(Rtb(Index).Text, ".", ",")
        Rtb(Index).Text = Replace(Rtb(Index).Text, "-", "")
        Rtb(Index).Text = Replace(Rtb(Index).Text, "+", "")
        If IsNumeric(Rtb(Index).Text) Then
            ' Round-tripping through CDbl rewrites the number in canonical form, for example
            ' "01,50" becomes "1,5". Non-numeric text is cleared.
            Rtb(Index).Text = CStr(CDbl(Rtb(Index).Text))
        Else
            Rtb(Index).Text = ""
        End If
        Select Case Index
            ' Both quantities are stored again whichever quantity field was left, so the pair
            ' stays consistent.
            Case 1 To 2
                R_SaisiePoso.Quantite1 = S_ZeroSingleSiVide(Rtb(1).Text)
                R_SaisiePoso.Quantite2 = S_ZeroSingleSiVide(Rtb(2).Text)
            Case 3

                R_SaisiePoso.Combien1 = S_ZeroSingleSiVide(Rtb(Index).Text)
                ' Fields 3 to 5 feed the RlblTL wording, so it is recomputed after each of them
                ' changes.
                R_DefinirTousLes()

            Case 4
                R_SaisiePoso.Combien2 = S_ZeroSingleSiVide(Rtb(Index).Text)
                R_DefinirTousLes()


            Case 5
                R_SaisiePoso.tous_les = S_ZeroSingleSiVide(Rtb(Index).Text)
                R_DefinirTousLes()

            Case 6
                R_SaisiePoso.Pendant1 = S_ZeroSingleSiVide(Rtb(Index).Text)

            Case 7
                R_SaisiePoso.Pendant2 = S_ZeroSingleSiVide(Rtb(Index).Text)

            Case 8
                R_NbRenouv = Trim(Rtb(Index).Text)
                If R_NbRenouv = "0" Or R_NbRenouv = "00" Then R_NbRenouv = ""
        End Select
        ' Every field exit redraws the decoded dosage, including for indexes outside 1 to 8, which
        ' change no field.
        Call R_AfficherPosoDecodee()
        ' Checking a later period also checks the previous one, so period 2 implies period 1 and
        ' period 3 implies period 2.
        If Checkperiode2.Visible Then
            If Checkperiode2.Checked = True Then
                Checkperiode1.Checked = True
                Checkperiode2.Checked = True
            Else
                If Checkperiode3.Checked = True Then
                    Checkperiode2.Checked = True
                    Checkperiode3.Checked = True
                End If
            End If
        End If
    End Sub
#End Region
End Class
