' Loads the posology chosen for the selected product into the prescription form and fills the
' entry controls from it. It also has helpers for a manual unit list and for appending link
' arrays. R_AfficherPosologie either builds a placeholder posology carrying BAD_POSO when the
' entry has no code, or loads and decodes one through the bcb routines into R_CurrentPoso and
' R_CurrentPosoDec. An editable copy in R_SaisiePoso then drives the combos, text boxes and check
' boxes. For an undefined posology the user may choose manual entry, which sets PosoManu and may
' call R_Charger_unite_manu, while ini settings decide which boxes start checked.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports Microsoft.VisualBasic.ApplicationServices
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System

Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form

    Public i As Integer
    ''' <summary>
    ''' Sentinel comment text: a posology whose Commentaire equals it is treated as undefined, which
    ''' suppresses default unit selection, comment display and decoded display.
    ''' </summary>
    Const BAD_POSO = "Posologie non définie pour ce produit"

    ''' <summary>
    ''' Posology entries indexed by the Ind argument of R_AfficherPosologie; an entry with an empty
    ''' Code_Posologie stands for a product with no defined posology.
    ''' </summary>
    Private R_Tab_Poso() As bcb.Type_ListePosologieDetail
    ''' <summary>
    ''' Read together with modification mode to decide whether entry is enabled again after a
    ''' posology is shown.
    ''' </summary>
    Private R_LoadModifNOk As Boolean


    ''' <summary>
    ''' Ind selects an entry of R_Tab_Poso; a negative Ind skips loading and reuses what
    ''' R_CurrentPoso and R_SaisiePoso already hold. Under On Error Resume Next a failing step, such
    ''' as reading a selected row when none exists, is skipped and the routine goes on with the
    ''' state it has.
    ''' </summary>
    Private Sub R_AfficherPosologie(ByRef Ind As Short)
        On Error Resume Next

        Dim L_Res As Integer
        Dim L_Posologie As New bcb.Type_Posologie
        ' Manual mode is cleared on every call and set again only when the user accepts manual
        ' entry further down.
        PosoManu = False
        If Ind >= 0 Then

            ' No code: build a placeholder whose posology code is the product CIP followed by
            ' "01", with zero units and BAD_POSO as comment, and count it as a success (L_Res =
            ' 1).
            If R_Tab_Poso(Ind).Code_Posologie = "" Then
                L_Posologie.Code_CIP = R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip
                L_Posologie.Code_Par = "P"
                L_Posologie.Code_Posologie = R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip & "01"
                L_Posologie.Nombre_Unites = 0
                L_Posologie.Commentaire = BAD_POSO
                R_CurrentPoso = L_Posologie

                L_Res = 1
            Else
                ' The loaded posology is read into R_CurrentPoso only when the load returns a
                ' positive value; S_BCB_Erreur then receives the final code.
                L_Res = bcb.PosoLoad_Bcb(R_Tab_Poso(Ind).Code_Posologie, New bcb.Type_Posologie)
                If L_Res > 0 Then
                    L_Res = S_BCB_resultattotypeposologie(R_CurrentPoso)
                End If
                S_BCB_Erreur(L_Res, True, False)
            End If

            ' Clearing the renewal box and running its Leave handler resets whatever that handler
            ' derives from it before the fields are refilled.
            Rtb(8).Text = ""
            Rtb_Leave(Rtb(8), New System.EventArgs())
        Else
            L_Res = 1
        End If


        Dim L_FPoids As New frmBCBPoidsTaille
        Dim L_PosoDec As New bcb.Type_PosoDec
        If L_Res > 0 Then
            'S'il nest pas défini sur quelle base (poids, poids et taille) est établie la posologie
            If R_CurrentPoso.P_Kg <> 0 Then
                ' A non-zero P_Kg means the dose depends on patient measurements: Code_Par "P"
                ' needs the weight, "S" needs weight and height. In creation mode the measurement
                ' dialog is shown first; in either mode entry is enabled only if
                ' R_PoidsTailleOKpourPoso accepts the values.
                If R_CurrentPoso.Code_Par = "P" Then
                    If BCB_Patient.poidsKg = 0 Then
                        If R_ModeSaisie = eModeSaisie.Creation Then
                            L_FPoids.Label3.Text = "La posologie sélectionnée requiert le poids du patient"
                            L_FPoids.ShowDialog()
                            R_AfficherInfosPatient()
                        End If
                        R_ActiverSaisie(R_PoidsTailleOKpourPoso())
                    End If
                ElseIf R_CurrentPoso.Code_Par = "S" Then
                    If BCB_Patient.tailleCm = 0 Or BCB_Patient.poidsKg = 0 Then
                        If R_ModeSaisie = eModeSaisie.Creation Then
                            L_FPoids.Label3.Text = "La posologie sélectionnée requiert le poids et la taille du patient"
                            L_FPoids.ShowDialog()
                            R_AfficherInfosPatient()
                        End If
                        R_ActiverSaisie(R_PoidsTailleOKpourPoso())
                    End If
                End If
                ' The basis label, in parentheses, appears only for measurement-based posologies
                ' and is blanked otherwise.
                RlblPar.Text = "(" & R_DefinirLibellePosologieParX(R_CurrentPoso) & ")"
            Else
                RlblPar.Text = ""
            End If

            If Ind >= 0 Then
                Dim L_PosologieDeCodage As New bcb.Type_Posologie
                R_ErreurDecodageSignalee = False
                ' Placeholder posologies are not decoded; both decoded texts get a single space
                ' instead.
                If R_Tab_Poso(Ind).Code_Posologie = "" Then
                    L_PosoDec.PosologieUP1 = " "
                    L_PosoDec.PosologieUP2 = " "
                    R_CurrentPosoDec = L_PosoDec
                    L_Res = 1
                Else
                    ' An empty CIP means R_CurrentPoso was not filled earlier, so the posology is
                    ' loaded again. Decoding gets weight and height through CInt, which rounds
                    ' halves to even: 70.5 kg becomes 70 and 71.5 becomes 72.
                    If R_CurrentPoso.Code_CIP = "" Then
                        L_Res = bcb.PosoLoad_Bcb(R_Tab_Poso(Ind).Code_Posologie, New bcb.Type_Posologie)
                        L_Res = S_BCB_resultattotypeposologie(R_CurrentPoso)
                    End If
                    L_Res = S_BCB_typeposologietostring(R_CurrentPoso)
                    L_Res = bcb.PosoDec_Bcb(L_PosologieDeCodage, CInt(BCB_Patient.poidsKg), CInt(BCB_Patient.tailleCm), L_PosoDec)
                    S_BCB_Erreur(L_Res, Not R_ErreurDecodageSignalee, False)
                    If L_Res > 0 Then
                        L_Res = S_BCB_resultattotypeposodec(R_CurrentPosoDec)
                    End If
                End If
                ' Records that a decoding error has been met in this call.
                If L_Res < 0 Then
                    R_ErreurDecodageSignalee = True
                End If
                ' The entry copy starts from the current posology with its basis and weight fields
                ' zeroed; R_CurrentUP is set to -1 here and to 0 when Ind is negative.
                R_SaisiePoso = R_CurrentPoso
                R_SaisiePosoDec = R_CurrentPosoDec


                R_SaisiePoso.Code_Par = ""
                R_SaisiePoso.P_Kg = 0
                R_SaisiePoso.Maximum_Pds = 0
                R_CurrentUP = -1

                ' The unit combo lists the first unit of taking when it has a label and, if a
                ' second unit is allowed, that unit too, which is then preselected; otherwise the
                ' first is preselected unless the posology is undefined.
                Rcb(1).Items.Clear()
                If S_BCB_LireLibelle(eLibelle.UnitePrise, R_CurrentPoso.Code_Unite_De_Prise, 0) <> "" Then
                    Rcb(1).Items.Add(S_BCB_LireLibelle(eLibelle.UnitePrise, R_CurrentPoso.Code_Unite_De_Prise, 0))
                End If
                If R_CurrentPoso.Adequation_UP1_UP2 <> 0 And R_CurrentPoso.Code_Unite_De_Prise2 <> 0 Then
                    Rcb(1).Items.Add(S_BCB_LireLibelle(eLibelle.UnitePrise, R_CurrentPoso.Code_Unite_De_Prise2, 0))
                    Rcb(1).SelectedIndex = 1
                Else
                    If R_CurrentPoso.Commentaire <> BAD_POSO Then
                        Rcb(1).SelectedIndex = 0
                    End If
                End If
            Else
                ' Same list for a negative Ind, but the second unit comes from the entry copy and
                ' the first item is preselected for any defined posology.
                R_CurrentUP = 0
                Rcb(1).Items.Clear()
                If S_BCB_LireLibelle(eLibelle.UnitePrise, R_CurrentPoso.Code_Unite_De_Prise, 0) <> "" Then
                    Rcb(1).Items.Add(S_BCB_LireLibelle(eLibelle.UnitePrise, R_CurrentPoso.Code_Unite_De_Prise, 0))
                End If
                If R_SaisiePoso.Adequation_UP1_UP2 <> 0 And R_SaisiePoso.Code_Unite_De_Prise2 <> 0 Then
                    Rcb(1).Items.Add(S_BCB_LireLibelle(eLibelle.UnitePrise, R_SaisiePoso.Code_Unite_De_Prise2, 0))
                End If
                If R_CurrentPoso.Commentaire <> BAD_POSO Then
                    Rcb(1).SelectedIndex = 0
                End If
            End If
            If R_CurrentPoso.Commentaire <> BAD_POSO Then
                If R_CurrentPoso.Commentaire <> "" Then
                    ' Only text before the first "*" is shown, cut to 70 characters plus "..."; a
                    ' 100-character comment without "*" shows its first 70 characters followed by
                    ' "...".
                    If (InStr(1, R_CurrentPoso.Commentaire, "*") = 0) Then
                        RCCommentaire.Text = R_CurrentPoso.Commentaire
                    Else
                        RCCommentaire.Text = Mid(R_CurrentPoso.Commentaire, 1, InStr(1, R_CurrentPoso.Commentaire, "*") - 1)
                    End If
                    If Len(RCCommentaire.Text) > 70 Then
                        RCCommentaire.Text = Mid(RCCommentaire.Text, 1, 70) & "..."
                    End If

                    If RCCommentaire.Text <> "" Then
                        RCCommentaire.Visible = True
                        Dim L_Check As Integer
                        ' Ini key CocherCommentaire: 0 leaves the comment box unchecked, 1 checks
                        ' it, and any other value keeps its previous state.
                        L_Check = DeclareCS32.GetPrivateProfileInt("BCB", "CocherCommentaire", 0, Filenameini)
                        Select Case L_Check
                            Case 0
                                RCCommentaire.Checked = False
                            Case 1
                                RCCommentaire.Checked = True

                        End Select

                    Else
                        RCCommentaire.Visible = False
                    End If
                Else
                    RCCommentaire.Visible = False
                End If
            End If


            ' A zero moment or duration code means no value, so the combo is cleared instead of
            ' showing a label.
            If R_SaisiePoso.Code_Moment <> 0 Then
                Rcb(2).Text = S_BCB_LireLibelle(eLibelle.Moment, R_SaisiePoso.Code_Moment, 0)
            Else
                Rcb(2).SelectedIndex = -1
            End If

            Rtb(3).Text = S_VideSiZerovaleur(R_SaisiePoso.Combien1)
            Rtb(4).Text = S_VideSiZerovaleur(R_SaisiePoso.Combien2)
            Rtb(5).Text = S_VideSiZerovaleur(R_SaisiePoso.tous_les)

            ' A duration unit with no first quantity typed defaults that quantity to "1".
            If R_SaisiePoso.Code_Duree1 <> 0 Then
                If VB.Trim(Rtb(3).Text) = "" Then
                    Rtb(3).Text = "1"
                End If
                Rcb(4).Text = S_BCB_LireLibelle(eLibelle.duree, R_SaisiePoso.Code_Duree1, 0)
            Else
                Rcb(4).SelectedIndex = -1
            End If
            R_DefinirTousLes()


            'Pendant
            Rtb(6).Text = S_VideSiZerovaleur(R_SaisiePoso.Pendant1)
            Rtb(7).Text = S_VideSiZerovaleur(R_SaisiePoso.Pendant2)

            'Renouvellement

            Rtb(8).Text = S_VideSiZerovaleur(R_NbRenouv)

            'Pendant2
            If R_SaisiePoso.Code_Duree2 <> 0 Then
                Rcb(5).Text = S_BCB_LireLibelle(eLibelle.duree, R_SaisiePoso.Code_Duree2, 0)
            Else
                Rcb(5).SelectedIndex = -1
            End If

            Rc1.Text = S_BCB_LireLibelle(eLibelle.specification, R_CurrentPoso.Code_Prise1, 0)

            ' The with-next box appears when the first mode-of-taking label mentions injection,
            ' perfusion or IV, or the Terrain text mentions perfusion; the Nothing test keeps
            ' Contains from running on a null Terrain.
            If Rc1.Text.Contains("injection") Or Rc1.Text.Contains("perfusion") Or Rc1.Text.Contains("par voie IV") Then
                CheckBox_AvecSuivant.Visible = True
            ElseIf R_CurrentPoso.Terrain Is Nothing Then
                CheckBox_AvecSuivant.Visible = False
            ElseIf R_CurrentPoso.Terrain.Contains("perfusion") Then
                CheckBox_AvecSuivant.Visible = True
            Else
                CheckBox_AvecSuivant.Visible = False
            End If

            If R_CurrentPoso.Code_Prise1 <> 0 Then
                Rc1.Visible = True
                Dim L_Check As Integer
                ' Ini key CocherModePrise: with 0 the box starts unchecked and the entry copy
                ' drops Code_Prise1, so the mode is not carried into the entry; with 1 the box is
                ' checked in creation mode and, in other modes, only if the entry copy still holds
                ' a code.
                L_Check = DeclareCS32.GetPrivateProfileInt("BCB", "CocherModePrise", 0, Filenameini)
                Select Case L_Check
                    Case 0
                        'La BCB renvoie le code priseODI, mais ce ne peut PAS être coché par défaut
                        'Donc, on met le Code_Prise1 à 0
                        Rc1.CheckState = CheckState.Unchecked
                        R_SaisiePoso.Code_Prise1 = 0
                    Case 1
                        Rc1.CheckState = IIf(R_ModeSaisie = eModeSaisie.Creation, 1, IIf(R_SaisiePoso.Code_Prise1 <> 0, 1, 0))
                End Select
            Else
                Rc1.Visible = False
                Rc1.CheckState = CheckState.Unchecked
            End If

            ToolTip1.SetToolTip(Rc1, Rc1.Text)


            Rc2.Text = S_BCB_LireLibelle(eLibelle.specification, R_CurrentPoso.Code_Prise2, 0)
            ToolTip1.SetToolTip(Rc2, Rc2.Text)

            If R_CurrentPoso.Code_Prise2 <> 0 Then
                Rc2.Visible = True
                Dim L_Check As Integer
                ' Same CocherModePrise rule applied to the second mode of taking and Code_Prise2.
                L_Check = DeclareCS32.GetPrivateProfileInt("BCB", "CocherModePrise", 0, Filenameini)
                Select Case L_Check
                    Case 0
                        'La BCB renvoie le code priseODI, mais ce ne peut PAS être coché par défaut
                        'Donc, on met le Code_Prise2 à 0
                        Rc2.CheckState = CheckState.Unchecked
                        R_SaisiePoso.Code_Prise2 = 0
                    Case 1
                        Rc2.CheckState = IIf(R_ModeSaisie = eModeSaisie.Creation, 1, IIf(R_SaisiePoso.Code_Prise2 <> 0, 1, 0))

                End Select
            Else
                Rc2.Visible = False
                Rc2.CheckState = CheckState.Unchecked
            End If

            RbtnCommentaire.Enabled = True

            ' Decoded text is displayed only for a defined posology; an undefined one shows a
            ' single space.
            If R_CurrentPoso.Commentaire <> BAD_POSO Then
                R_AfficherPosoDecodee(False)
            Else
                RtbPosoDec.Text = " "

            End If
            ' Entry is enabled in modification mode when R_LoadModifNOk is set. For an undefined
            ' posology, a button already reading "Modi&fier" counts as yes without asking;
            ' otherwise the user chooses whether to type a posology that the bcb checks will not
            ' control.
            If (R_ModeSaisie = eModeSaisie.modification And R_LoadModifNOk) Or R_CurrentPoso.Commentaire = BAD_POSO Then
                Dim L_Boite As Long
                If R_CurrentPoso.Commentaire = BAD_POSO Then
                    If RbtnAjout.Text = "Modi&fier" Then
                        L_Boite = vbYes
                    Else
                        L_Boite = MsgBox(R_CurrentPoso.Commentaire & vbCrLf & vbCrLf & "Voulez-vous saisir une posologie ?" & vbCrLf & vbCrLf & "(Elle ne sera pas contrôlée pas la BCB)", vbYesNo + vbCritical, "Interface IxraNix/Banque Claude Bernard")
                    End If
                    If L_Boite = vbYes Then
                        PosoManu = True
                        ' Manual units are loaded when the combo is empty, or holds one item with
                        ' no displayed text.
                        If (Rcb(1).Items.Count = 1 And Rcb(1).Text = "") Or Rcb(1).Items.Count = 0 Then
                            R_Charger_unite_manu()
                        End If
                        If R_SaisiePoso.Adequation_UP1_UP2 <> 0 And R_SaisiePoso.Code_Unite_De_Prise2 <> 0 Then
                            Rcb(1).Items.Add(S_BCB_LireLibelle(eLibelle.UnitePrise, R_SaisiePoso.Code_Unite_De_Prise2, 0))
                        End If
                        R_ActiverSaisie(True)
                    Else
                        R_ActiverSaisie(False)
                    End If
                Else
                    R_ActiverSaisie(True)
                End If
            ElseIf R_CurrentPoso.Commentaire = BAD_POSO Then
                R_ActiverSaisie(False)
            Else
                ' Fixed buffer of 1001 entries for the biosimilar lookup; every returned entry
                ' with a non-empty label is listed, one per line, in a single message.
                Dim L_Produit(1000) As bcb.Type_Classe
                L_Res = bcb.ProduitsBiosimilaires_Bcb(R_CurrentPoso.Code_CIP, L_Produit)
                S_BCB_resultattotableautypeclasse(L_Produit)

                Dim L_remplacent = ""
                Dim L_blosim As Boolean = False
                For Each Pdt As bcb.Type_Classe In L_Produit
                    If Pdt.Libelle IsNot Nothing Then
                        If Pdt.Libelle.Length > 0 Then
                            L_remplacent &= Pdt.Libelle & vbCrLf
                            L_blosim = True
                        End If
                    End If
                Next
                If L_blosim Then
                    MsgBox("Ce produit appartient à la liste des Produits biosimilaires, vous pouvez le remplacer par les produits suivants: " & vbCrLf & L_remplacent)
                End If

                ' A defined posology with a non-zero Nombre_Unites asks whether to enter a manual
                ' posology, adding "boîte" if the unit list is empty. In the other branch the
                ' count is zero, so the call enables entry.
                If R_CurrentPoso.Nombre_Unites <> 0 Then
                    If MsgBox(R_CurrentPoso.Commentaire & vbCrLf & vbCrLf & "Voulez-vous saisir une posologie ?" & vbCrLf & vbCrLf & "(Elle ne sera pas contrôlée pas la BCB)", vbYesNo + vbCritical, "Interface IxraNix/Banque Claude Bernard") = vbYes Then
                        PosoManu = True
                        R_ActiverSaisie(True)
                        If Rcb(1).Items.Count = 0 Then
                            Rcb(1).Items.Add("boîte")
                        End If
                    Else
                        R_ActiverSaisie(False)
                    End If
                Else
                    R_ActiverSaisie(R_CurrentPoso.Nombre_Unites = 0)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the unit combo from three fixed units plus units inferred from uppercase markers in
    ''' the selected product label, then selects the last one added. Markers are case-sensitive and
    ''' must start after the first character (Ind &gt; 0). For "X CPR 10 ML" the list ends with "ml"
    ''' then "comprimé", so "comprimé" is selected. A label containing " SACHET " matches both
    ''' sachet tests and lists "sachet" twice. Exceptions are swallowed, leaving the combo as far as
    ''' it got.
    ''' </summary>
    Sub R_Charger_unite_manu()
        Try

            Dim L_Libelle As String = R_Tab_Pdt(Rliste.SelectedRows(0).Index).Libelle
            Rcb(1).Items.Clear()
            Rcb(1).Items.Add("unité")
            Rcb(1).Items.Add("dose")
            Rcb(1).Items.Add("boîte")
            Dim Ind As Integer
            Ind = L_Libelle.IndexOf("ML")
            If Ind > 0 Then Rcb(1).Items.Add("ml")
            Ind = L_Libelle.IndexOf(" CAPS ")
            If Ind > 0 Then Rcb(1).Items.Add("capsule")
            Ind = L_Libelle.IndexOf(" INJ ")
            If Ind > 0 Then Rcb(1).Items.Add("injection")

            Ind = L_Libelle.IndexOf(" CPR")
            If Ind > 0 Then Rcb(1).Items.Add("comprimé")
            Ind = L_Libelle.IndexOf(" COMPRIMÉ")
            If Ind > 0 Then Rcb(1).Items.Add("comprimé")
            Ind = L_Libelle.IndexOf(" GELULE ")
            If Ind > 0 Then Rcb(1).Items.Add("gélule")
            Ind = L_Libelle.IndexOf(" SACHET ")
            If Ind > 0 Then Rcb(1).Items.Add("sachet")
            Ind = L_Libelle.IndexOf(" SACH")
            If Ind > 0 Then Rcb(1).Items.Add("sachet")
            Ind = L_Libelle.IndexOf(" SUP ")
            If Ind > 0 Then Rcb(1).Items.Add("suppositoire")
            Ind = L_Libelle.IndexOf(" PAN ")
            If Ind > 0 Then Rcb(1).Items.Add("pansement")

            Ind = L_Libelle.IndexOf(" TUB ")
            If Ind > 0 Then Rcb(1).Items.Add("tube")
            Ind = L_Libelle.IndexOf(" TG ")
            If Ind > 0 Then Rcb(1).Items.Add("granule")
            Ind = L_Libelle.IndexOf(" AMP ")
            If Ind > 0 Then Rcb(1).Items.Add("ampoule")

            Rcb(1).SelectedIndex = Rcb(1).Items.Count - 1
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies tab2 into tab1 field by field, starting at tab1's last index and growing tab1 by
    ''' UBound(tab2). With tab1 UBound 2 and tab2 UBound 1, tab1 ends with UBound 3 and tab2(0),
    ''' tab2(1) land in tab1(2), tab1(3).
    ''' </summary>
    Sub copy_tab_Type_Lien(ByRef tab1() As bcb.Type_Lien, ByRef tab2() As bcb.Type_Lien)
        Dim Tindex As Integer = UBound(tab1)
        ReDim Preserve tab1(UBound(tab1) + UBound(tab2))
        For i = 0 To UBound(tab2)
            tab1(Tindex + i).CodeLien = tab2(i).CodeLien
            tab1(Tindex + i).Source = tab2(i).Source
            tab1(Tindex + i).Date_Renamed = tab2(i).Date_Renamed
            tab1(Tindex + i).Titre = tab2(i).Titre
            tab1(Tindex + i).Extension = tab2(i).Extension
            tab1(Tindex + i).T1 = tab2(i).T1
            tab1(Tindex + i).T2 = tab2(i).T2
            tab1(Tindex + i).T3 = tab2(i).T3
            tab1(Tindex + i).T4 = tab2(i).T4
            tab1(Tindex + i).T5 = tab2(i).T5
            tab1(Tindex + i).T6 = tab2(i).T6
            tab1(Tindex + i).T7 = tab2(i).T7
            tab1(Tindex + i).Titre = tab2(i).Titre
        Next
    End Sub

    ''' <summary>
    ''' Same copy into a Type_LienRA array, except that the date is copied only when non-empty, so
    ''' an empty source date leaves the target's value as it was.
    ''' </summary>
    Sub copy_tab_Type_Lienra(ByRef tab1() As bcb.Type_LienRA, ByRef tab2() As bcb.Type_Lien)
        Dim Tindex As Integer = UBound(tab1)
        ReDim Preserve tab1(UBound(tab1) + UBound(tab2))
        For i = 0 To UBound(tab2)
            tab1(Tindex + i).CodeLien = tab2(i).CodeLien
            tab1(Tindex + i).Source = tab2(i).Source
            If tab2(i).Date_Renamed <> "" Then tab1(Tindex + i).Date_Renamed = tab2(i).Date_Renamed
            tab1(Tindex + i).Titre = tab2(i).Titre
            tab1(Tindex + i).Extension = tab2(i).Extension
            tab1(Tindex + i).T1 = tab2(i).T1
            tab1(Tindex + i).T2 = tab2(i).T2
            tab1(Tindex + i).T3 = tab2(i).T3
            tab1(Tindex + i).T4 = tab2(i).T4
            tab1(Tindex + i).T5 = tab2(i).T5
            tab1(Tindex + i).T6 = tab2(i).T6
            tab1(Tindex + i).T7 = tab2(i).T7
            tab1(Tindex + i).Titre = tab2(i).Titre
        Next
    End Sub

End Class
