' Handles the prescription part of Form4ord. It works out the patient's age text from the birth
' date on Form2 and turns the prescription buttons, menus and toolbar on or off depending on
' whether either prescription box holds text. It writes the structured prescription lines, and
' optionally the patient's allergies, into a rich-text control. It also reconciles a medicine
' selection read from TVS_Form5's list with the one applied before. That reconciliation keeps two
' code/label arrays: labels of dropped codes are cut from the prescription text through
' retirerLibelle, new labels are appended to vordo, and the fresh array then becomes the previous
' one.
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    Friend WithEvents _textinf2_8 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents legende As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents legende1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents legende2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Previous selection applied to the prescription, one column per medicine: row 0 holds the
    ''' trimmed code and row 1 the label. compare_selection_vidal compares the new import against
    ''' it, then overwrites it with that import.
    ''' </summary>
    Private myarrayinter(,) As String
    ''' <summary>
    ''' Latest selection read from TVS_Form5's list, in the same layout as myarrayinter; only its
    ''' first vidximport columns are read, because an empty import leaves older columns in place.
    ''' </summary>
    Private myarrayimport(,) As String
    ''' <summary>
    ''' Number of used columns in myarrayinter; zero disables btinter.
    ''' </summary>
    Private vidxinter As Short
    ''' <summary>
    ''' Number of used columns in myarrayimport, reset to 0 at each import.
    ''' </summary>
    Private vidximport As Short

    ''' <summary>
    ''' When True, disabling the prescription buttons leaves Save and Cancel in whatever state they
    ''' already have.
    ''' </summary>
    Public l_savetextante As Boolean
    ''' <summary>
    ''' Last state passed to enabled_bouton_ordo.
    ''' </summary>
    Private l_saveordo As Boolean

#Region "ordonnance"

    ''' <summary>
    ''' Returns "" unless Form2.dnaiss holds more than 7 characters that parse as a date. The INI
    ''' "ordonnance" keys pick the ecartdate format code. With moismax 0 the code is 0. Otherwise
    ''' the value returned for code 3 decides: at or above moismax gives code 1, at or below moiscum
    ''' gives code 4, and anything between gives code 2. Example: moismax 24, moiscum 12 and a value
    ''' of 18 give code 2.
    ''' </summary>
    Public Function recup_age(Optional ByRef vpara As Short = 0) As String
        recup_age = ""
        If Len(Form2.dnaiss.Text) > 7 And IsDate(Form2.dnaiss.Text) Then
            ' DateDiff counts days from today to the birth date, so it is negative only for a
            ' birth date in the past; today or a future date leaves the result empty.
            If DateDiff(DateInterval.Day, CDate(Format(Now, "dd/MM/yyyy")), DateValue(Form2.dnaiss.Text)) < 0 Then
                Dim l_moismax As Integer = GetPrivateProfileInt("ordonnance", "moismax", "0", Filenameini)
                If l_moismax > 0 Then
                    If Val(ecartdate(Convert.ToDateTime(Form2.dnaiss.Text).ToString("dd/MM/yyyy"), "", 1, 3)) >= l_moismax Then
                        recup_age = ecartdate(Convert.ToDateTime(Form2.dnaiss.Text).ToString("dd/MM/yyyy"), "", 1, 1)
                    Else
                        ' The same variable is reused for the moiscum threshold, which is read
                        ' only when the code-3 value is below moismax.
                        l_moismax = GetPrivateProfileInt("ordonnance", "moiscum", "0", Filenameini)
                        If Val(ecartdate(Convert.ToDateTime(Form2.dnaiss.Text).ToString("dd/MM/yyyy"), "", 1, 3)) <= l_moismax Then
                            recup_age = ecartdate(Convert.ToDateTime(Form2.dnaiss.Text).ToString("dd/MM/yyyy"), "", 1, 4)
                        Else
                            recup_age = ecartdate(Convert.ToDateTime(Form2.dnaiss.Text).ToString("dd/MM/yyyy"), "", 1, 2)
                        End If
                    End If
                Else
                    recup_age = ecartdate(Convert.ToDateTime(Form2.dnaiss.Text).ToString("dd/MM/yyyy"), "", 1, 0)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' The buttons are disabled only when both prescription boxes are empty or whitespace; text in
    ''' either one enables them.
    ''' </summary>
    Public Sub gere_bouton_ordo()
        Dim l_bool As Boolean
        If Trim(ordonnance.Text) = "" And Trim(ordo2.Text) = "" Then
            l_bool = False
            Call enabled_bouton_ordo(l_bool)
        Else
            l_bool = True
            Call enabled_bouton_ordo(l_bool)
        End If
    End Sub
    ''' <summary>
    ''' Applies one enabled state to the prescription buttons, the visible list combos, Os's detail
    ''' button, two MDIForm1 menu items and the toolbar's print and save buttons. Disabling resets
    ''' Me.Tag to 0, clears the interaction array through erasearryinter and empties
    ''' g_OrdoTypeEncours. Enabling sets Tag to 1 on both this form and Form2; Form2's Tag is not
    ''' reset on disable.
    ''' </summary>
    Public Sub enabled_bouton_ordo(ByRef l_bool As Boolean)
        If l_bool = True Then
            Form2.Tag = 1
            Me.Tag = 1
            BTenregistrer.Enabled = True
            Btannuler.Enabled = True
        Else
            Me.Tag = 0
            Call erasearryinter()
            ' With l_savetextante set, Save and Cancel are left untouched on disable.
            If l_savetextante = True Then
            Else
                BTenregistrer.Enabled = False
                Btannuler.Enabled = False
            End If
            g_OrdoTypeEncours = ""
        End If
        Btdirectprint.Enabled = l_bool
        BTimprimer.Enabled = l_bool
        ' Hidden combos are not changed, so they keep their earlier enabled state when shown
        ' later.
        If Combo_listeordo1.Visible = True Then
            Combo_listeordo1.Enabled = l_bool
        End If
        BTimprimer_Epres_a_C.Enabled = l_bool
        BTimprimer_Epres_s_C.Enabled = l_bool
        Os.Button_detail.Enabled = l_bool
        If Combo_listeordo2.Visible = True Then
            Combo_listeordo2.Enabled = l_bool
        End If
        If Combo_listeordo3.Visible = True Then
            Combo_listeordo3.Enabled = l_bool
        End If

        ' The pharmacy label on Os and pharmacieHabilitee are cleared only on disable; enabling
        ' leaves them as they are.
        If l_bool = False Then
            Os.Label_pharmacieHabilitee.Text = ""
            pharmacieHabilitee = ""
        End If

        'menu
        MDIForm1._menufichier_13.Enabled = l_bool
        MDIForm1._menufichier_2.Enabled = l_bool
        TSB_Button_enabled(MDIForm1.ToolStrip1, "imprimer,enregistrer", l_bool)
        l_saveordo = l_bool
    End Sub

    ''' <summary>
    ''' Writes into l_control_RTF, in array order, each non-deleted line of OrdoStruct_Renamed whose
    ''' ald flag equals l_ald. Each line gives its label, then dosage, comment and presentation,
    ''' then renewal text. A call with False and a call with True therefore render two disjoint sets
    ''' of lines. The allergy block is appended at the end of every call when the INI allows it.
    ''' </summary>
    Public Sub get_RTF_ordostuct(ByRef l_control_RTF As Control, Optional ByRef l_ald As Boolean = False)
        Dim h As Boolean
        Dim l_libelle As String = ""
        Dim l_posologie As String = ""
        Dim l_presentation As String = ""
        Dim l_nbup As String = ""
        Dim l_prix As String = ""
        Dim l_rouv As String = ""
        Dim l_doublon As String = ""
        Dim l_commentaire As String = ""

        Dim i As Integer = 0
        ' Lines start at index 1; an array holding only index 0 renders no lines.
        Dim n As Integer = UBound(OrdoStruct_Renamed.Lignes)
        For i = 1 To n
            With OrdoStruct_Renamed.Lignes(i)
                ' g_PR is raised for any line flagged PR, even deleted ones or those of the other
                ' ald group, and it is never cleared here.
                If (.PR = True) Then
                    g_PR = True
                End If
                If .ald = l_ald Then
                    If .Supprime = False Then
                        ' LPP lines use their LPP label when one is set, otherwise the plain
                        ' label.
                        If .TypeCode = "LPP" And .libelleLPP <> "" Then
                            l_libelle = .libelleLPP
                        Else
                            l_libelle = .Libelle
                        End If
                        ' In modeHAS the label gets one mention per flag, in the fixed order
                        ' below, so a single line can carry several mentions.
                        If modeHAS Then

                            If .MotifNonSubstitution <> "" Then
                                Select Case .MotifNonSubstitution
                                    Case "MTE"
                                        l_libelle += "  'Non Substituable (MTE)'"
                                    Case "EFG"
                                        l_libelle += "  'Non Substituable (EFG)'"
                                    Case "CIF"
                                        l_libelle += "  'Non Substituable (CIF)'"
                                End Select
                            End If
                            If .RTU Then
                                l_libelle += " (Prescription sous Recommandation Temporaire d'Utilisation)"
                            End If
                            If .TrtAntiBio Then
                                l_libelle += " (Traitement Antibiotique Soumis à Protocole)"
                            End If
                            If .NonRemb = True Then
                                l_libelle += "  'Non Remboursable'"

                            End If
                            If .HN = True Then
                                l_libelle += "  'Hors Nomenclature'"

                            End If
                            If .HAMM Then
                                l_libelle += " (Prescription hors AMM) "
                            End If
                            If .AAC Then
                                l_libelle += " (Prescription au titre d'un accès compassionnel en dehors du cadre d'une AMM) "
                            End If
                            If .BIO Then
                                l_libelle += " (Prescription conditionnée par des résultats de biologie) "
                            End If
                            If .PRO Then
                                l_libelle += " (Usage Professionnel) "
                            End If
                            If .AAP Then
                                l_libelle += " (La prise en charge de cette spécialité intervient dans le cadre d'une prise en charge ""précoce"" par l'Assurance maladie. A ce titre, cette prise en charge ne peut être que transitoire) "
                            End If
                            If .ABS Then
                                l_libelle += " (Prescription à but thérapeutique en l'absence de spécialités équivalentes disponibles) "
                            End If
                        End If

                        ' The marker label becomes a single space, so it still goes through the
                        ' label path instead of producing a bare line break.
                        If l_libelle = "[HIDDEN]" Then l_libelle = " "
                        ' With an authorized pharmacy set, the dosage passes through
                        ' ModificationLibelle; otherwise it is used as is.
                        If pharmacieHabilitee.Length Then
                            If pharmacieHabilitee.Length > 0 Then
                                l_posologie = ModificationLibelle(.Posologie, "false")
                            Else
                                l_posologie = .Posologie
                            End If
                        Else
                            l_posologie = .Posologie
                        End If
                        l_commentaire = .Commentaire
                        l_presentation = .Presentation
                        l_nbup = .NombreUP
                        l_prix = .prix
                        l_rouv = .NbRenouv
                        l_doublon = .RTForigine
                        ' Any rendered ald line ticks Checkbz; it is never unticked here.
                        If .ald And Checkbz.Checked = False Then
                            Checkbz.Checked = True
                        End If
                        If l_libelle <> "" Then
                            ' Product and preparation labels have their line feeds turned into RTF
                            ' paragraph breaks. The last argument of get_RTF_medic is False only
                            ' for products and the listed care codes, and True for preparations
                            ' and every other type.
                            Select Case .TypeCode
                                Case "PRODUITS_SANTE"
                                    l_libelle = replacecaractère(l_libelle, vbLf, "{\par }")
                                    Call get_RTF_medic(l_control_RTF, l_libelle, False)
                                Case "BIO", "KINE", "INFIRMIER", "PEDICURE", "ORTHOPHONISTE", "ORTHOPTISTE"
                                    Call get_RTF_medic(l_control_RTF, l_libelle, False)
                                Case "PREPARATIONS"
                                    l_libelle = replacecaractère(l_libelle, vbLf, "{\par }")
                                    Call get_RTF_medic(l_control_RTF, l_libelle, True)
                                Case Else
                                    Call get_RTF_medic(l_control_RTF, l_libelle, True)
                            End Select
                        Else
                            ' An empty label yields only a line break, and the dosage, comment and
                            ' presentation still follow.
                            Call add_saut_richtextbox(l_control_RTF)
                        End If

                        If l_posologie <> "" Then
                            Call get_RTF_poso(l_control_RTF, l_posologie)
                        End If
                        If l_commentaire <> "" Then
                            ' A comment that is exactly "et", or that starts with "en une
                            ' injection unique", is matched without regard to case. It puts the
                            ' presentation first and sends the comment through get_RTF_Injection.
                            ' Any other comment is printed as dosage text before the presentation.
                            ' Example: presentation "boîte de 30" and NombreUP "2" print "(boîte
                            ' de 30 - 2)".
                            If (l_commentaire.ToLower = "et") Or (VB.Left(l_commentaire.ToLower, 23) = "en une injection unique") Then
                                If l_presentation <> "" Then
                                    Call get_RTF_poso(l_control_RTF, "(" & l_presentation & " - " & l_nbup & ")")
                                End If
                                If l_commentaire <> "" Then
                                    Call get_RTF_Injection(l_control_RTF, l_commentaire)
                                End If
                            Else
                                If l_commentaire <> "" Then
                                    Call get_RTF_poso(l_control_RTF, l_commentaire)
                                End If
                                If l_presentation <> "" Then
                                    Call get_RTF_poso(l_control_RTF, "(" & l_presentation & " - " & l_nbup & ")")
                                End If
                            End If
                        Else
                            If l_presentation <> "" Then
                                Call get_RTF_poso(l_control_RTF, "(" & l_presentation & " - " & l_nbup & ")")
                            End If
                        End If
                        If l_rouv <> "" Then
                            ' The renewal count is turned into text by S_BCB before it is printed.
                            Call get_RTF_poso(l_control_RTF, S_BCB.S_BCB_LibelleArenouveler(l_rouv))
                        End If
                    End If
                End If

            End With
        Next

        ' The INI key defaults to 1, so allergies are printed unless the key holds another value.
        If GetPrivateProfileInt("BCB", "allergiessurordo", 1, Filenameini) = 1 Then
            'ajout de l'allergie en fin d'ordonnance
            Dim l_ret As Long
            Dim l_allergie As String = Space(255)
            n = UBound(BCB_Patient.allergies)
            ' Allergies are read from index 0, unlike prescription lines.
            For i = 0 To n
                If BCB_Patient.allergies(i).Code <> "" Then
                    If BCB_Patient.allergies(i).Libelle <> "" Then
                        ' The blank line and heading are written once, before the first allergy
                        ' having both a code and a label; with no such allergy nothing is added.
                        If h = False Then
                            Call get_RTF_poso(l_control_RTF, "")
                            ' GetPrivateProfileString returns the number of characters copied into
                            ' the padded buffer, and Mid keeps only those characters of the
                            ' heading.
                            l_ret = GetPrivateProfileString("BCB", "allergiessurordolibelle", "Allergie du patient à :", l_allergie, 255, Filenameini)
                            Call get_RTF_poso(l_control_RTF, Mid(l_allergie, 1, l_ret))
                            h = True
                        End If
                        Call get_RTF_poso(l_control_RTF, "  " & BCB_Patient.allergies(i).Libelle)
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Returns True when at least one non-deleted line has its ald flag set. Every line is scanned
    ''' without an early exit, and an array holding only index 0 gives False.
    ''' </summary>
    Public Function get_ALD_ordostuct() As Boolean
        Dim l_libelle As String = ""
        Dim l_posologie As String = ""
        Dim l_presentation As String = ""
        Dim l_nbup As String = ""
        Dim l_prix As String = ""
        Dim l_rouv As String = ""
        get_ALD_ordostuct = False
        Dim i As Integer = 0
        For i = 1 To UBound(OrdoStruct_Renamed.Lignes)
            With OrdoStruct_Renamed.Lignes(i)
                If .Supprime = False Then
                    If .ald = True Then
                        get_ALD_ordostuct = True
                    End If
                End If
            End With
        Next
    End Function
    Public Sub Imagetab_outline(Optional ByRef l_index As String = "")
    End Sub
    ''' <summary>
    ''' Reconciles the prescription with the selection just made in TVS_Form5, in three passes.
    ''' Labels of codes no longer selected are cut from the prescription, labels of newly selected
    ''' codes are appended to vordo, and the new selection then replaces the previous one. TVS_Form5
    ''' is disposed after reading, so its list must be filled before this call.
    ''' </summary>
    Public Sub compare_selection_vidal()
        Dim l_idx As Short
        Dim l_exist, l_med_export, l_cip, l_libelle, l_type, l_chaine_remplace, l_ordo_temp As String
        l_exist = ""
        l_med_export = ""
        l_cip = ""
        l_libelle = ""
        l_type = ""
        l_chaine_remplace = ""
        Dim i As Integer
        Dim l_str_sep As String = ""
        vidximport = 0 'vidx au lieu de 1
        ' Rows typed "T.L.D" are skipped; column 0 gives the code, trimmed, and column 1 the
        ' label. Medicines are stored as columns because ReDim Preserve can resize only the last
        ' dimension.
        For i = 0 To TVS_Form5.ListView1.Items.Count - 1
            l_type = TVS_Form5.ListView1.Items(i).SubItems(2).Text
            If l_type <> "T.L.D" Then
                l_cip = TVS_Form5.ListView1.Items(i).Text
                l_libelle = TVS_Form5.ListView1.Items(i).SubItems(1).Text
                ReDim Preserve myarrayimport(1, vidximport)
                myarrayimport(0, vidximport) = VB.Trim(l_cip)
                myarrayimport(1, vidximport) = l_libelle
                vidximport += 1
            End If
        Next i
        TVS_Form5.Dispose()
        Dim longueur As Short
        longueur = vidxinter - 1
        ' With numbered medicines the separator is the character g_asc_num followed by Vsepaposo;
        ' the same separator is used to find old labels and to prefix new ones.
        If g_num_medic = True Then
            l_str_sep = Chr(g_asc_num) & Vsepaposo
        Else
            l_str_sep = Vsepaposo
        End If
        For i = 0 To longueur
            l_exist = "non"
            Dim longueur1 As Short
            longueur1 = vidximport - 1
            For l_idx = 0 To longueur1
                If myarrayinter(0, i) = myarrayimport(0, l_idx) Then
                    l_exist = "oui"
                    Exit For
                End If
            Next
            If l_exist = "non" Then
                l_chaine_remplace = myarrayinter(1, i)
                ' A previous entry stored without a label gets its label from
                ' nv_renvoi_libcip_VidalAPI using its code.
                If l_chaine_remplace = "" Then 'cas ie chaine vide
                    l_chaine_remplace = nv_renvoi_libcip_VidalAPI(myarrayinter(0, i))
                End If
                myarrayinter(0, i) = "" 'on efface le tableau car c'est lui qui gere le bouton de couleur
                ' The code cell is cleared even when no label is found or neither box contains it.
                If l_chaine_remplace <> "" Then
                    l_ordo_temp = ordonnance.Text
                    ' Only the first occurrence is cut, and the match is case-sensitive. When the
                    ' separator directly precedes the label in the text, the separator in front of
                    ' the label is removed along with it.
                    If InStr(l_ordo_temp, l_chaine_remplace, CompareMethod.Binary) Then
                        ordonnance.Text = retirerLibelle(l_ordo_temp, l_chaine_remplace, l_str_sep)
                    Else
                        ' ordo2's RTF is searched only when the plain text lacks the label, so a
                        ' label is cut from at most one of the two boxes.
                        l_ordo_temp = ordo2.Rtf 'pour les rtf
                        If InStr(l_ordo_temp, l_chaine_remplace, CompareMethod.Binary) Then
                            ordo2.Rtf = retirerLibelle(l_ordo_temp, l_chaine_remplace, l_str_sep)
                        End If
                    End If
                End If
            End If
        Next
        ' Codes present in the import but absent from the previous selection are appended to
        ' vordo. Example: with vordo empty, separator "- " and label "X", vordo becomes "- X".
        ' Otherwise two line breaks come first and the caret moves to the end of the text.
        For i = 0 To vidximport - 1
            l_exist = "non"
            For l_idx = 0 To vidxinter - 1
                If myarrayinter(0, l_idx) = myarrayimport(0, i) Then
                    l_exist = "oui"
                    Exit For
                End If
            Next
            If l_exist = "non" Then
                If vordo.Text = "" Then
                    vordo.Text = vordo.Text + l_str_sep + myarrayimport(1, i)
                Else
                    vordo.Text = vordo.Text + vbNewLine + vbNewLine + l_str_sep + myarrayimport(1, i)
                    vordo.SelectionStart = VB.Len(vordo.Text)
                End If
            End If
        Next
        ' The import becomes the new previous selection, with both code and label trimmed.
        vidxinter = 0
        For i = 0 To vidximport - 1
            ReDim Preserve myarrayinter(1, vidxinter)
            myarrayinter(0, vidxinter) = VB.Trim(myarrayimport(0, i))
            myarrayinter(1, vidxinter) = VB.Trim(myarrayimport(1, i))
            vidxinter = vidxinter + 1
        Next
        ' An empty selection disables btinter; its colours are set to white on blue in every case.
        If vidxinter < 1 Then
            btinter.Enabled = False
        End If
        btinter.BackColor = System.Drawing.Color.Blue
        btinter.ForeColor = System.Drawing.Color.White

    End Sub
    ''' <summary>
    ''' Cuts the first l_sep + l_libelle from l_texte, or the first l_libelle when the separator
    ''' directly precedes it nowhere. l_texte must contain l_libelle. The match is case-sensitive.
    ''' </summary>
    Private Function retirerLibelle(ByVal l_texte As String, ByVal l_libelle As String, ByVal l_sep As String) As String
        Dim l_icmax, l_icmin As Short
        ' Positions become zero-based after the -1. Example: text "a; X b", separator "; " and
        ' label "X" match at 2, so l_icmax is 1 and l_icmin is 1+3=4. Left then keeps "a" and
        ' Right keeps the last 2 characters " b", returning "a b".
        l_icmax = InStr(l_texte, l_sep + l_libelle, CompareMethod.Binary) - 1
        If l_icmax < 0 Then
            ' When the separator and label are never adjacent, only the label's own length is cut
            ' at its first occurrence.
            l_icmax = InStr(l_texte, l_libelle, CompareMethod.Binary) - 1
            l_icmin = l_icmax + Len(l_libelle)
        Else
            l_icmin = l_icmax + Len(l_sep + l_libelle)
        End If
        Return VB.Left(l_texte, l_icmax) + VB.Right(l_texte, Len(l_texte) - l_icmin)
    End Function
#End Region

End Class
