' Members of TVS_Module1 that its callers use: the drug sheet (fiche_cip) read from a pack of the
' Vidal database, through the old declarations (newvidalModule1_declaration) or the VidalAPI.
Partial Module TVS_Module1

    ''' <summary>Fills fiche_cip from a pack of the old Vidal declarations.</summary>
    Public Sub nv_load_structure_cip(ByVal pack As newvidalModule1_declaration.Pack)
        fiche_cip = New fiches_CIP()
        fiche_cip.Code_CIP = newvidalModule1_declaration.Pack_getCip(pack)
        fiche_cip.description = newvidalModule1_declaration.Pack_getName(pack)
        fiche_cip.nom_commercial = newvidalModule1_declaration.Pack_getShortName(pack)
        fiche_cip.nom_réduit = fiche_cip.nom_commercial
        fiche_cip.code_produit = CStr(newvidalModule1_declaration.Pack_getProductId(pack))
        fiche_cip.code_marche = CStr(CInt(newvidalModule1_declaration.Pack_getMarketStatus(pack)))
        fiche_cip.code_generique = CStr(CInt(newvidalModule1_declaration.Pack_getGenericType(pack)))
        fiche_cip.Liste = CStr(CInt(newvidalModule1_declaration.Pack_getList(pack)))
        fiche_cip.taux = nv_taux_remb(newvidalModule1_declaration.Pack_getRefundingRate(pack))
        fiche_cip.prix = Format(newvidalModule1_declaration.Pack_getPublicPrice(pack), "Fixed")
    End Sub

    ''' <summary>Fills fiche_cip from a pack of the VidalAPI.</summary>
    Public Sub nv_load_structure_cip_VidalAPI(ByVal pack As VidalAPI.Domain.Pack)
        fiche_cip = New fiches_CIP()
        If pack Is Nothing Then Exit Sub
        fiche_cip.description = pack.Name
        fiche_cip.nom_commercial = pack.Name
        fiche_cip.nom_réduit = pack.Name
        fiche_cip.code_produit = CStr(pack.ProductId)
        fiche_cip.code_pointeur = CStr(pack.Id)
    End Sub

    ''' <summary>
    ''' Fills fiche_cip from a record of the old Vidal library (VDL_cip): its fields, separated by
    ''' tabs, in the order of the fiches_CIP structure.
    ''' </summary>
    Public Sub load_structure_cip(ByVal enregistrement As String)
        Dim champs() As String = Split(Replace(enregistrement, vbNullChar, ""), vbTab)
        Dim f As ValueType = New fiches_CIP()
        Dim membres = GetType(fiches_CIP).GetFields()
        For i As Integer = 0 To Math.Min(UBound(champs), membres.Length - 1)
            membres(i).SetValue(f, Trim(champs(i)))
        Next
        fiche_cip = CType(f, fiches_CIP)
    End Sub

    ''' <summary>A product is listed when it has a code and its type (code_produit 1 to 7) is among the types checked in TVS_Form2.</summary>
    Public Function filtre2_OK() As Boolean
        If Trim(fiche_cip.Code_CIP) = "" Then Return False
        Dim cases() As CheckBox = {TVS_Form2._Check1_0, TVS_Form2._Check1_1, TVS_Form2._Check1_2, TVS_Form2._Check1_3, TVS_Form2._Check1_4, TVS_Form2._Check1_5, TVS_Form2._Check1_6}
        If Not cases.Any(Function(c) c.Checked) Then Return True
        Dim code As Integer = CInt(Val(fiche_cip.code_produit))
        If code < 1 Or code > 7 Then Return True
        Return cases(code - 1).Checked
    End Function

    ''' <summary>The icon of a product code: 7 to 14 for the codes 1 to 8, as add_liste_nv shows them.</summary>
    Public Function ico_produit(ByVal code As Integer) As Integer
        If code >= 1 And code <= 8 Then Return code + 6
        Return 0
    End Function

    ''' <summary>Marks in red the row of TVS_Form5 whose drug has a contraindication with the patient's history.</summary>
    Public Sub add_ico_Cindic(ByVal cip As String)
        For Each it As ListViewItem In TVS_Form5.ListView1.Items
            If it.Text = cip Then
                it.ForeColor = Color.Red
                it.ToolTipText = "Contre-indication avec les antécédents du patient"
            End If
        Next
    End Sub

    ''' <summary>The contraindications of the drugs selected in TVS_Form5 with the patient's history.</summary>
    Public Sub load_contreindic_selection_VidalAPI()
        nv_controle_contre_indication_VidalAPI()
    End Sub

    ''' <summary>The interaction check needs two drugs or more in the selection.</summary>
    Public Sub IAM_refresh_selection()
        TVS_Form5.Bt_IAM.Enabled = TVS_Form5.ListView1.Items.Count >= 2
        TVS_Form5.panel_pasIAM.Visible = False
    End Sub

    ''' <summary>The classes of the product (listed in ListView4) offered in Comboclass, after "Toutes".</summary>
    Public Sub nv_load_produit_meme_classe_VidalAPI()
        TVS_Form2.Comboclass.Items.Clear()
        TVS_Form2.Comboclass.Items.Add("Toutes")
        For Each it As ListViewItem In TVS_Form2.ListView4.Items
            TVS_Form2.Comboclass.Items.Add(it.Text)
        Next
        If TVS_Form2.Comboclass.Items.Count < 2 Then TVS_Form2.Comboclass.Items.Add("")
    End Sub

    ''' <summary>The text the old Vidal library holds behind a pointer (as fnszChaineOVP).</summary>
    Public Function fnszChaineOVP2(ByVal l_pointeur As Integer) As String
        Return fnszChaineOVP(l_pointeur)
    End Function

    ''' <summary>
    ''' Fills fiche_DCI from a record of the old Vidal library (a generic group): its first
    ''' nbChamps fields, separated by tabs, in the order of the fiches_DCI structure.
    ''' </summary>
    Public Sub load_structure_DCI(ByVal enregistrement As String, ByVal nbChamps As Integer)
        Dim champs() As String = Split(Replace(enregistrement, vbNullChar, ""), vbTab)
        Dim f As ValueType = New fiches_DCI()
        Dim membres = GetType(fiches_DCI).GetFields()
        For i As Integer = 0 To Math.Min(Math.Min(UBound(champs), membres.Length - 1), nbChamps - 1)
            Dim v As String = Trim(champs(i))
            If membres(i).FieldType Is GetType(String) Then
                membres(i).SetValue(f, v)
            Else
                membres(i).SetValue(f, Convert.ChangeType(Val(v), membres(i).FieldType))
            End If
        Next
        fiche_DCI = CType(f, fiches_DCI)
    End Sub

End Module
