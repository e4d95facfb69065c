' Fills the main list view of TVS_Form2 with medicine rows. load_rst_VDL_med walks a tab-separated
' string of CIP codes and resolves each one through the TVS_gMvSmpl32Fn lookups and fnszChaineOVP.
' For the codes it keeps, it calls load_structure_cip and then add_liste. The three add_liste
' builders read their cells from the module-level fiche_cip record, add_liste_recherche reads
' fiche_DCI, and nv_taux_remb turns a RefundRate into a short label. Because the fiche records are
' shared state, each row shows whatever they hold when an add routine runs.
Imports System.ComponentModel
Imports NewVidalModule1_Declaration.NewVidalModule1_Declaration
Imports IxraNix.GLOBALS
Imports FISILib.Muhclasses
Imports VidalAPI
Imports FisCalcul2Doses.FisCalculDoses20

Partial Module TVS_Module1

    'Variable programme Documentation Vidal++
    Public fiche_DCI As fiches_DCI
    ''' <summary>
    ''' Record read by add_liste, add_liste_nv and add_liste_nv_VidalAPI for every visible cell, so
    ''' it must hold the wanted product before any of them is called.
    ''' </summary>
    Public fiche_cip As fiches_CIP
    '   chargement des substances actives avec le VDL

    ' 30/11/2011
    Public Sub load_rst_VDL_med(ByVal l_strg As String)
        Dim l_chaine As String
        Dim l_id_tp, i, j As Integer
        Dim l_cip, l_med, l_szchvdl, l_szchvdl2, l_szmed As String
        Dim l_subs As String

        ' The loop eats l_chaine from the front, one CIP code per pass, until nothing is left; the
        ' locals set here are not reset between codes except where reassigned below.
        l_chaine = l_strg
        l_subs = ""
        l_med = ""
        l_szchvdl = ""
        l_szmed = ""
        While l_chaine <> ""
            l_cip = ""
            ' Characters are copied into l_cip up to the first tab; if the last character is
            ' reached without a tab, the rest is the code and l_chaine is cleared to end the outer
            ' loop.
            For i = 1 To Len(Trim(l_chaine))
                If Mid(l_chaine, i, 1) <> vbTab Then
                    l_cip = l_cip & Mid(l_chaine, i, 1)
                    If i = Len(Trim(l_chaine)) Then l_chaine = ""
                Else
                    ' Drops the first i+1 characters: the code, the tab and the one character
                    ' after it. For "1234567" & tab & "X7654321", i is 8 and "7654321" remains.
                    l_chaine = Right(l_chaine, Len(Trim(l_chaine)) - (i + 1))
                    Exit For
                End If
            Next
            ' A remainder of one character or less is discarded, so a lone trailing character
            ' never becomes a code.
            If Len(Trim(l_chaine)) > 1 Then
            Else
                l_chaine = ""
            End If

            ' Left-pads a numeric code with zeros to seven digits before the lookup, e.g. 12345
            ' becomes 0012345.
            l_cip = Format(l_cip, "0000000")
            l_id_tp = TVS_gMvSmpl32Fn.VDL_desc(0, l_cip)
            ' An empty l_med skips this code entirely, as the test below shows.
            l_med = fnszChaineOVP(l_id_tp)

            l_szchvdl = ""
            ' VDL_cip runs even when l_med is empty, but its id is only turned into text inside
            ' the next test.
            l_id_tp = TVS_gMvSmpl32Fn.VDL_cip(l_med)

            If l_med <> "" Then
                l_szchvdl = fnszChaineOVP(l_id_tp)

                ' The And is bitwise over CheckState and two Booleans, so any nonzero state
                ' (Checked or Indeterminate) passes while the box is also visible and enabled.
                If TVS_Form2.Check_p_actif.CheckState And TVS_Form2.Check_p_actif.Visible And TVS_Form2.Check_p_actif.Enabled Then
                    ' Only the first seven characters of the resolved string go to the substance
                    ' lookup.
                    l_szchvdl2 = Left(l_szchvdl, 7)
                    l_id_tp = TVS_gMvSmpl32Fn.VDL_MedToSubs(l_szchvdl2)
                    l_szmed = fnszChaineOVP(l_id_tp)
                    ' chargement par substance active
                    For j = 1 To Len(Trim(l_szmed))
                        If Mid(l_szmed, j, 1) <> vbLf Then
                            l_subs = l_subs & Mid(l_szmed, j, 1)
                        Else
                            ' A row is added only when the first line feed is also the last
                            ' character of the trimmed list, that is, one substance. A list with
                            ' no line feed, or with more entries, adds nothing for this code.
                            If Len(Trim(l_szmed)) - j > 0 Then
                            Else
                                load_structure_cip(l_szchvdl)
                                add_liste()
                            End If
                            Exit For
                        End If
                    Next
                Else
                    ' With the substance filter off, every code whose l_med is not empty gets a
                    ' row.
                    load_structure_cip(l_szchvdl)
                    add_liste()
                End If
            End If

        End While

    End Sub

    'détermine la version du DLL VIDAL à utiliser
    Sub new_or_old_vidal(ByVal typevidal)
        Dim valR As String
        ' &H80000002 is HKEY_LOCAL_MACHINE. Types 3 and 4 read DBPath from different keys, and any
        ' other type returns at once, leaving g_oldDLL as it was.
        Select Case typevidal
            Case 3 'MEDIMD
                valR = GetKeyValue(&H80000002, "Software\OVP\VidalCD\", "DBPath")
            Case 4 'MEDIMD
                valR = GetKeyValue(&H80000002, "Software\VIDAL\TVS\", "DBPath")
            Case Else
                Exit Sub
        End Select

        ' The final 1 asks InStr for a text compare, so the marker is matched without regard to
        ' case; an empty path also lands in the old-DLL branch.
        If InStr(1, valR, "Havas Medimedia", 1) = 0 Then
            g_oldDLL = True
        Else
            g_oldDLL = False
        End If
    End Sub

    '    ' 1e799  => couleurs de la ligne
    '    =============================================================================
    Sub color_ListViewItem(ByVal l_LVI As ListViewItem, ByVal l_bcolor As Color, ByVal l_fcolor As Color, ByVal l_id As Integer)

        Dim bkcolor As Color
        Dim ftcolor As Color

        Dim l_cpt As Integer

        ' The row's own colours are captured first so every other cell can be reset to them.
        bkcolor = l_LVI.BackColor
        ftcolor = l_LVI.ForeColor
        ' Without this, per-cell colours would be ignored and the whole row drawn in the item's
        ' style.
        l_LVI.UseItemStyleForSubItems = False
        Try
            ' Column 0 is never touched. Only subitem l_id, if it lies between 1 and Count-1,
            ' turns white on dark red; with five subitems and l_id 3, cells 1, 2 and 4 get the row
            ' colours. Any exception is swallowed, leaving the row partly coloured.
            For l_cpt = 1 To l_LVI.SubItems.Count - 1
                Select Case l_cpt
                    Case l_id
                        l_LVI.SubItems(l_cpt).ForeColor = Color.White
                        l_LVI.SubItems(l_cpt).BackColor = Color.DarkRed
                    Case Else
                        l_LVI.SubItems(l_cpt).ForeColor = ftcolor
                        l_LVI.SubItems(l_cpt).BackColor = bkcolor

                End Select
            Next l_cpt
        Catch ex As Exception

        End Try

    End Sub

    ' 1e799  ajout en liste les spécialités
    ' 30-01-2013
    Sub add_liste_nv(ByVal PA As newvidalModule1_declaration.Pack)
        Dim item      As ListViewItem
        Dim fcolor    As Color
        Dim pid       As Long
        Dim l_id      As Long
        Dim l_refund As RefundRate
        Dim l_product As newvidalModule1_declaration.product

        ' ces deux tests sont réalisés avant l'envoi vers l'ajout en liste
        If filtre2_OK() And Trim(fiche_cip.Code_CIP) <> Chr(0) And Trim(fiche_cip.Code_CIP) <> "" Then


            ' The product is found from the pack's product id, but every visible cell below comes
            ' from fiche_cip.
            pid = Pack_getProductId(PA)
            l_product = ProductService_searchById(newvidalModule1_declaration.VIDALAPI, pid)

            ' Both key and image index are code_produit plus 6. Str puts a leading space before a
            ' positive number, so code 3 gives key " 9" and image 9.
            item = TVS_Form2.ListView1.Items.Add(Str(Val(fiche_cip.code_produit) + 6), fiche_cip.Code_CIP, CInt(Val(fiche_cip.code_produit) + 6))
            item.UseItemStyleForSubItems = False
            fcolor = item.ForeColor
            If fiche_cip.code_hospitalier = "HOP" Then
                fcolor = Color.Navy
            End If
            ' This test runs after the hospital one, so red for these market codes overrides navy.
            Select Case fiche_cip.code_marche
                Case 1, 2, 4, "5"
                    fcolor = Color.Red
            End Select
            l_id = Product_getId(l_product)
            ' Column 0 shows the same number as the key, without Str's leading space.
            item.Text = Val(fiche_cip.code_produit) + 6
            item.SubItems.Add(fiche_cip.Code_CIP, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.description, fcolor, item.BackColor, item.Font)
            If fiche_cip.code_hospitalier = "HOP" Then
                item.UseItemStyleForSubItems = False

                ' The H badge is white on red when the row is red, otherwise white on blue.
                If fcolor = Color.Red Then
                    item.SubItems.Add("H", Color.White, Color.Red, item.Font)
                Else
                    item.SubItems.Add("H", Color.White, Color.Blue, item.Font)
                End If
            Else
                item.SubItems.Add("")
            End If
            Select Case fiche_cip.code_marche
                Case 1, 2, 4, "5"
                    item.UseItemStyleForSubItems = False
                    item.SubItems.Add("S", Color.White, Color.Red, item.Font)
                Case Else
                    item.SubItems.Add("")
            End Select

            ' The Générique badge follows the same rule, turning green instead of blue when the
            ' row is not red.
            If fiche_cip.code_generique = "OUI" Then
                If fcolor = Color.Red Then
                    item.SubItems.Add("Générique", Color.White, Color.Red, item.Font)
                Else
                    item.SubItems.Add("Générique", Color.White, Color.Green, item.Font)
                End If
            ElseIf fiche_cip.code_generique = "REF" Then
                item.SubItems.Add("Référent", fcolor, item.BackColor, item.Font)
            Else
                item.SubItems.Add("")
            End If

            item.SubItems.Add(fiche_cip.prix, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.cout_unite, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.taux, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.code_RMO, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.code_IAM, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.nom_lab, fcolor, item.BackColor, item.Font)

            ' Adding 1 to the text converts it to a number, so "3" shows as 4. This is the twelfth
            ' subitem, matching add_liste's cell layout.
            item.SubItems.Add(fiche_cip.code_produit + 1, fcolor, item.BackColor, item.Font)

        End If

    End Sub


    ' 1e799  ajout en liste les spécialités
    '###############################################################################
    Sub add_liste_nv_VidalAPI(ByVal PA As Domain.Pack)
        Dim item      As ListViewItem
        Dim fcolor    As Color
        Dim pid         As Long
        Dim l_id      As Long
        Dim l_refund As RefundRate
        Dim l_product As newvidalModule1_declaration.product

        ' ces deux tests sont réalisés avant l'envoi vers l'ajout en liste
        If filtre2_OK() And Trim(fiche_cip.Code_CIP) <> Chr(0) And Trim(fiche_cip.Code_CIP) <> "" Then

            pid = PA.ProductId

            ' Key, image and row colour follow the same rules as add_liste_nv.
            item = TVS_Form2.ListView1.Items.Add(Str(Val(fiche_cip.code_produit) + 6), fiche_cip.Code_CIP, CInt(Val(fiche_cip.code_produit) + 6))
            item.UseItemStyleForSubItems = False
            fcolor = item.ForeColor
            If fiche_cip.code_hospitalier = "HOP" Then
                fcolor = Color.Navy
            End If
            Select Case fiche_cip.code_marche
                Case 1, 4, 2, "5"
                    fcolor = Color.Red
            End Select
            l_id = Product_getId(l_product)
            item.Text = Val(fiche_cip.code_produit) + 6
            item.SubItems.Add(fiche_cip.Code_CIP, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.description, fcolor, item.BackColor, item.Font)
            If fiche_cip.code_hospitalier = "HOP" Then
                item.UseItemStyleForSubItems = False
                ' The H badge background here is the row colour itself: navy, or red when a red
                ' market code also applies.
                item.SubItems.Add("H", Color.White, fcolor, item.Font)

            Else
                item.SubItems.Add("")
            End If
            ' Market codes split into badges: 1 and 4 give S, and 2 and "5" give S.ph, both on
            ' red. "3" gives blue New text and, not being in the red list above, leaves the row
            ' colour unchanged.
            Select Case fiche_cip.code_marche
                Case 1, 4
                    item.UseItemStyleForSubItems = False
                    item.SubItems.Add("S", Color.White, Color.Red, item.Font)
                Case 2, "5"
                    item.UseItemStyleForSubItems = False
                    item.SubItems.Add("S.ph", Color.White, Color.Red, item.Font)
                Case "3"
                    item.UseItemStyleForSubItems = False
                    item.SubItems.Add("New", Color.Blue, item.BackColor, item.Font)
                Case Else
                    item.SubItems.Add("")
            End Select
            If fiche_cip.code_generique = "OUI" Then
                If fcolor = Color.Red Then
                    item.SubItems.Add("Générique", Color.White, Color.Red, item.Font)
                Else
                    item.SubItems.Add("Générique", Color.White, Color.Green, item.Font)
                End If
            ElseIf fiche_cip.code_generique = "REF" Then
                item.SubItems.Add("Référent", fcolor, item.BackColor, item.Font)
            Else
                item.SubItems.Add("")
            End If

            item.SubItems.Add(fiche_cip.prix, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.cout_unite, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.taux, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.code_RMO, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.code_IAM, fcolor, item.BackColor, item.Font)
            item.SubItems.Add(fiche_cip.nom_lab, fcolor, item.BackColor, item.Font)

            item.SubItems.Add(fiche_cip.code_produit + 1, fcolor, item.BackColor, item.Font)


        End If
    End Sub
    Function nv_taux_remb(ByVal x As RefundRate) As String
        ' Any value not listed below returns this empty string.
        nv_taux_remb = ""
        Select Case x
            Case RefundRate.REFUNDRATE_LPPR
                nv_taux_remb = "LPPR"
            Case RefundRate.REFUNDRATE_NR
                nv_taux_remb = "NR"
            Case RefundRate.REFUNDRATE__15
                nv_taux_remb = "15"
            Case RefundRate.REFUNDRATE__35
                nv_taux_remb = "35"
            Case RefundRate.REFUNDRATE__65
                nv_taux_remb = "65"
            Case RefundRate.REFUNDRATE__100
                nv_taux_remb = "100"
            Case RefundRate.REFUNDRATE_UNSPECIFIED
                nv_taux_remb = "NS"
            Case RefundRate.REFUNDRATE_NOT_HOMOGENEOUS
                nv_taux_remb = "NH"
        End Select

    End Function

    ' 1e799  ajout en liste les spécialités
    '###############################################################################
    Sub add_liste()
        Dim l_item As Object

        If filtre2_OK() Then
            ' The item is made with the twelve cells that the lines below fill, each of its own colour;
            ' a cell has no icon of its own in a .NET list, so the icon's number is kept in its Tag.
            l_item = TVS_Form2.ListView1.Items.Add(New ListViewItem(New String(12) {}) With {.UseItemStyleForSubItems = False})
            ' For a nonzero code not above 8, the icon is index 6 and column 0 shows the code plus
            ' 6, e.g. code 2 shows 8. For other codes, column 0 stays empty and no icon is set.
            If Val(fiche_cip.code_produit) <> 0 And Val(fiche_cip.code_produit) <= 8 Then
                l_item.ImageIndex = 6
                l_item.Text = Val(fiche_cip.code_produit) + 6
            End If
            l_item.SubItems(1).Text = fiche_cip.Code_CIP
            l_item.SubItems(2).Text = fiche_cip.description
            l_item.SubItems(2).ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000007)
            ' The description cell's icon number comes from ico_produit for the product code.
            l_item.SubItems(2).Tag = ico_produit(CInt(Val(fiche_cip.code_produit)))
            If fiche_cip.code_hospitalier = "HOP" Then
                l_item.SubItems(3).Text = ""
                l_item.SubItems(3).Tag = 35
            End If
            ' HOP and IHA/IH cannot both hold, so cell 3 gets at most one of tags 35 and 37 and
            ' keeps no text.
            If fiche_cip.code_hospitalier = "IHA" Or fiche_cip.code_hospitalier = "IH" Then
                l_item.SubItems(3).Text = ""
                l_item.SubItems(3).Tag = 37
            End If

            l_item.SubItems(4).Text = ""
            ' These market codes tag cell 4 with 36 and turn the description dark red. OLE colour
            ' 192 is red 192 with no green or blue, replacing the system colour set above.
            Select Case fiche_cip.code_marche
                Case 1, 2, 4, "5"
                    l_item.SubItems(4).Text = ""
                    l_item.SubItems(4).Tag = 36
                    l_item.SubItems(2).ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            End Select

            If fiche_cip.code_generique = "OUI" Then
                l_item.SubItems(5).Text = "Générique"
                l_item.SubItems(5).Tag = 33
            Else
                If fiche_cip.code_generique = "REF" Then
                    l_item.SubItems(5).Text = "Référent"
                    l_item.SubItems(5).Tag = 34

                Else
                    l_item.SubItems(5).Text = ""
                End If
            End If

            l_item.SubItems(6).Text = fiche_cip.prix
            l_item.SubItems(7).Text = fiche_cip.cout_unite
            l_item.SubItems(8).Text = fiche_cip.taux
            l_item.SubItems(9).Text = fiche_cip.code_RMO
            l_item.SubItems(10).Text = fiche_cip.code_IAM
            l_item.SubItems(11).Text = fiche_cip.nom_lab
            ' Cell 12 holds code_produit as it stands, whereas add_liste_nv writes the code plus
            ' 1.
            l_item.SubItems(12).Text = fiche_cip.code_produit
        End If
    End Sub


    ' 1e799  ajout en liste les spécialités
    '###############################################################################
    Sub add_liste_recherche()
        Dim l_item1 As Object

        Dim l_intitulecip As String
        Dim l_codeproduit As String
        Dim l_dcigen As String

        Dim l_codegroupe As String
        Dim l_idx As String

        l_intitulecip = ""

        l_codeproduit = ""
        l_dcigen = ""
        l_codegroupe = ""
        l_idx = ""

        ' The image starts from the group type: 39 for DCI, 33 for GEN, and empty for anything
        ' else.
        If (fiche_DCI.dcigen = "DCI") Then
            l_idx = 39
        Else
            If (fiche_DCI.dcigen = "GEN") Then
                l_idx = 33
            End If
        End If

        l_intitulecip = fiche_DCI.intitulegroupe
        l_codeproduit = fiche_DCI.idgroupe
        l_dcigen = fiche_DCI.dcigen
        l_codegroupe = fiche_DCI.codegroupe
        ' On tab index 4, the option button overrides both the image and the second column: 16
        ' with Excipient, otherwise 15 with Principe actif.
        If (TVS_Form2.TabStrip1.SelectedIndex = 4) Then
            If (TVS_Form2._Option1_1.Checked) Then
                l_idx = 16

                l_codeproduit = "Excipient"
            Else
                l_idx = 15

                l_codeproduit = "Principe actif"
            End If
        End If
        ' l_idx is a String, so the Add overload taking an image key is chosen and the number is
        ' passed as key text, not as an index.
        l_item1 = TVS_Form2.ListView1.Items.Add(l_intitulecip, l_idx)

        ' Three subitems follow the title: the product text, the group type and the group code.
        l_item1.SubItems.add(l_codeproduit)
        l_item1.SubItems.add(l_dcigen)
        l_item1.SubItems.add(l_codegroupe)
    End Sub


    End Module
