' Checks the drugs listed in TVS_Form5.ListView1 against the current patient with VidalAPI, and
' loads product packs and monographs. nv_ouvrir_vidal_selection_VidalAPI fills the list from CIP
' codes. nv_controle_contre_indication_VidalAPI then reads the patient profile and history text
' from the DAO patient table row for identgene, flags matching rows with add_ico_Cindic and
' collects the names in g_cindic. The module-level nvci fields carry the profile from
' nv_load_struct_codes_contreindic to the EPP search, so stale values are reused when that loader
' is skipped. The two monograph routines show the first usable document of a list in a WebBrowser:
' one for VidalAPI, one for newvidalModule1_declaration.
Imports VidalAPI
Imports Teleservices.fonctionsCommunes

Partial Module TVS_Module1
    ''' <summary>
    ''' Patient profile set by nv_load_struct_codes_contreindic and passed as-is to
    ''' SearchByProductsIdsAndEpp; they keep their last values between calls.
    ''' </summary>
    Private nvcibf As VidalAPI.Domain.Breastfeeding
    Private nvciSexe As VidalAPI.Domain.Gender
    Private nvcidnaiss As Date
    Private nvcipoids As Long
    Private nvcisemaineam As Long
    Private nvcicreat As Long
    ''' <summary>
    ''' Reset to a single element by nv_load_struct_codes_contreindic.
    ''' </summary>
    Public array_codes_contreindic() As liste_codes_contreindic
    ''' <summary>
    ''' For every product, fetches its packs and registers each one through
    ''' nv_load_structure_cip_VidalAPI then add_liste_nv_VidalAPI; an empty product list does
    ''' nothing.
    ''' </summary>
    Public Sub nv_charge_productlist_VidalAPI(ByVal pl As VidalAPI.Domain.ProductList)
        Dim i As Long
        Dim j As Long
        Dim cip As Long
        Dim pk2 As VidalAPI.Domain.PackList
        Dim pk As VidalAPI.Domain.Pack
        Dim i_pk As Long
        i = pl.Count
        If i = 0 Then


        Else
            For j = 0 To i - 1
                ' cip holds the product Id here, not a CIP code, because the pack search is by
                ' product.
                cip = pl(j).Id
                pk2 = vapi.GetService(Of VidalAPI.Services.PackService)().SearchByProductId(cip)
                i_pk = pk2.Count
                If i_pk = 0 Then


                Else
                    Dim i_cpt As Long

                    For i_cpt = 0 To i_pk - 1
                        pk = pk2(i_cpt)
                        ' ajoute le libelle du pack
                        nv_load_structure_cip_VidalAPI(pk)
                        add_liste_nv_VidalAPI(pk)

                        ' Each pack is disposed right after use, and its list after the inner
                        ' loop.
                        pk.Dispose()
                    Next
                End If

                pk2.Dispose()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs two passes over the listed drugs: a name match of each product's contra-indications
    ''' against the patient's history text, then one EPP search over all products together with the
    ''' patient profile.
    ''' </summary>
    Public Sub nv_controle_contre_indication_VidalAPI()
        Dim i As Integer
        Dim i_i As Long
        Dim vantecedent As String = ""
        Dim is_cindic As Boolean

        Dim pk2 As VidalAPI.Domain.Pack
        Dim med As VidalAPI.Domain.Product
        Dim array_med() As Integer

        ReDim array_med(0)
        Dim vcicindic As VidalAPI.Domain.ProductContraIndicationEppList
        Dim vcicindic_c As VidalAPI.Domain.ContraIndicationEPPCoupleList
        Dim i_cicindic_c As Long
        Dim oCicindic As VidalAPI.Domain.ContraIndication
        Dim libelle As String
        Dim nomContreIndication As String
        Dim oCiepp As VidalAPI.Domain.Epp
        Dim itype As VidalAPI.Domain.ContraIndicationType

        g_cindic = ""

        ' With the ini flag off, the profile fields keep whatever an earlier load left in them.
        If GetPrivateProfileInt("vidal", "profilcid", 1, Filenameini) = 1 Then nv_load_struct_codes_contreindic()

        If GetPrivateProfileInt("vidal", "antecid", 1, Filenameini) = 1 Then
            vantecedent = nv_load_string_antecedent()
        End If

        If TVS_Form5.ListView1.Items.Count = 0 Then

        Else
            ' Items are counted from 1, so the row index is i - 1.
            For i = 1 To TVS_Form5.ListView1.Items.Count
                pk2 = vapi.GetService(Of VidalAPI.Services.PackService)().SearchByCip((TVS_Form5.ListView1.Items.Item(i - 1).Text))
                ' The array grows one slot ahead of the data. With two rows it ends as
                ' array_med(0..2), holding ids at 0 and 1, so slot k matches ListView row k and
                ' the last slot stays empty, which is why the loop below stops at UBound - 1.
                ReDim Preserve array_med(UBound(array_med) + 1)
                array_med(UBound(array_med) - 1) = pk2.ProductId

                Dim prodcicindic_c As VidalAPI.Domain.ContraIndicationProductCoupleList
                Dim i_prod As Long
                Dim cicindic As Domain.ContraIndication

                prodcicindic_c = vapi.GetService(Of VidalAPI.Services.ContraIndicationService)().SearchByProductId(pk2.ProductId)
                For i_prod = 0 To prodcicindic_c.Count - 1
                    cicindic = prodcicindic_c(i_prod).ContraIndication
                    nomContreIndication = cicindic.Name

                    ' Substring match of the upper-cased contra-indication name inside the
                    ' upper-cased concatenated history, e.g. "ASTHME" is found in
                    ' "...ASTHMEULCERE...".
                    If InStr(vantecedent, UCase(nomContreIndication)) <> 0 Then
                        add_ico_Cindic(TVS_Form5.ListView1.Items.Item(i - 1).Text)
                        ' Names are appended with no separator.
                        g_cindic = g_cindic & nomContreIndication
                        is_cindic = True
                    End If
                Next

                prodcicindic_c.Dispose()
                pk2.Dispose()
            Next

            ' One call covers every listed product, using birth date, weight, breastfeeding,
            ' amenorrhoea weeks, creatinine clearance and sex.
            vcicindic = vapi.GetService(Of VidalAPI.Services.ContraIndicationService)().SearchByProductsIdsAndEpp(array_med, nvcidnaiss, nvcipoids, nvcibf, nvcisemaineam, nvcicreat, nvciSexe)

            If Not vcicindic Is Nothing Then

                vcicindic_c = vcicindic.ContraIndicationEPPCoupleList
                i_cicindic_c = vcicindic_c.Count

                If i_cicindic_c = 0 Then
                End If

                For i_i = 0 To i_cicindic_c - 1
                    oCicindic = vcicindic_c(i_i).ContraIndication
                    libelle = oCicindic.Name
                    oCiepp = vcicindic_c(i_i).Epp
                    itype = vcicindic_c(i_i).Type
                    med = vcicindic_c(i_i).Product

                    For i = 0 To UBound(array_med) - 1

                        ' Maps the returned product back to its row through the shared index; a
                        ' product listed in several rows flags each of them.
                        If array_med(i) = med.Id Then
                            add_ico_Cindic(TVS_Form5.ListView1.Items.Item(i).Text)
                            g_cindic = g_cindic & libelle
                            is_cindic = True
                        End If

                    Next

                    med.Dispose()
                    oCicindic.Dispose()
                Next

                vcicindic.Dispose()
                vcicindic_c.Dispose()
            Else
            End If
        End If

        ' Switches to the second tab only when a contra-indication was found and panel_pasIAM is
        ' showing.
        If TVS_Form5.panel_pasIAM.Visible And is_cindic Then TVS_Form5.TabStrip1.SelectedIndex = 1
    End Sub

    Public Sub nv_load_struct_codes_contreindic()

        ' permet de charger le tableau de recherche de contre-indication.
        Dim j As Boolean
        Dim i As Boolean
        ' Clears the lookup array and its index before the profile is read.
        ReDim array_codes_contreindic(0)
        g_id_array_codes = -1

        Dim rs As DAO.Recordset
        rs = mydb.OpenRecordset("select * from patient where identifiant = " & identgene, 4, dbOptions)

        If rs.BOF And rs.EOF Then
            rs.Close()
            Exit Sub
        Else
            ' Any value other than "H" is treated as female; j then carries the female flag into
            ' CLAIRANCE.
            If rs.Fields("Sexe").Value = "H" Then
                nvciSexe = Domain.Gender.Male
                j = False
            Else
                nvciSexe = Domain.Gender.Female
                j = True
            End If

            If IsDBNull(rs.Fields("dnaiss").Value) Then
                ' A missing birth date becomes the current time, which gives an age of zero.
                nvcidnaiss = Now
            Else
                nvcidnaiss = rs.Fields("dnaiss").Value
            End If

            ' The decimal point is swapped for a comma before the value is converted into the Long
            ' field.
            If videsinull(rs.Fields("poids")) <> "" Then nvcipoids = Replace(rs.Fields("poids").Value, ".", ",") Else nvcipoids = 0

            ' 999 stands when there is no creatinine value; otherwise the clearance comes from
            ' creatinine, weight, the female flag and birth date.
            nvcicreat = 999
            If videsinull(rs.Fields("Creatinine")) <> "" Then nvcicreat = CLAIRANCE(rs.Fields("Creatinine").Value, rs.Fields("poids").Value, j, rs.Fields("dnaiss").Value)
            i = False
            If videsinull(rs.Fields("Divers")) <> "" Then
                If InStr(1, UCase(rs.Fields("Divers").Value), "GROSSESSE") <> 0 Then
                    i = True
                End If
            End If

            ' The specific markers must be tested before plain "ALLAITEMENT", which they contain;
            ' in the other order "ALLAITEMENT<1MOIS" would map to Yes.
            nvcibf = Domain.Breastfeeding.Unknow
            If videsinull(rs.Fields("Divers")) <> "" Then
                If InStr(1, UCase(rs.Fields("Divers").Value), "ALLAITEMENT<1MOIS") <> 0 Then
                    nvcibf = Domain.Breastfeeding.BeforeOneMonth
                ElseIf InStr(1, UCase(rs.Fields("Divers").Value), "ALLAITEMENT>1MOIS") <> 0 Then
                    nvcibf = Domain.Breastfeeding.AfterOneMonth
                ElseIf InStr(1, UCase(rs.Fields("Divers").Value), "ALLAITEMENT") <> 0 Then
                    nvcibf = Domain.Breastfeeding.Yes
                End If
            End If
        End If

        rs.Close()
    End Sub

    ''' <summary>
    ''' Returns the upper-cased concatenation of the patient's history fields, or an empty string
    ''' when no patient row exists.
    ''' </summary>
    Public Function nv_load_string_antecedent() As String

        Dim vbtrans As String
        Dim vbantecedent As String
        Dim Rs As DAO.Recordset

        vbantecedent = ""
        vbtrans = ""
        Rs = mydb.OpenRecordset("select * from patient where identifiant = " & identgene, 4, dbOptions)

        If Rs.BOF And Rs.EOF Then
            Rs.Close()
        Else


            If Not IsDBNull(Rs.Fields("antecedent").Value) Then
                ' Fields are trimmed and joined without separators, so "Asthme " and "Ulcere" give
                ' "ASTHMEULCERE".
                vbtrans = vbtrans & Trim(Rs.Fields("antecedent").Value)
            End If
            If Not IsDBNull(Rs.Fields("antechi").Value) Then
                vbtrans = vbtrans & Trim(Rs.Fields("antechi").Value)
            End If
            If Not IsDBNull(Rs.Fields("antefa").Value) Then
                vbtrans = vbtrans & Trim(Rs.Fields("antefa").Value)
            End If
            If Not IsDBNull(Rs.Fields("anteob").Value) Then
                vbtrans = vbtrans & Trim(Rs.Fields("anteob").Value)
            End If
            If Not IsDBNull(Rs.Fields("antetrans").Value) Then
                vbtrans = vbtrans & Trim(Rs.Fields("antetrans").Value)
            End If
            If Not IsDBNull(Rs.Fields("allergie").Value) Then '### ajout des allergies !
                vbtrans = vbtrans & Trim(Rs.Fields("allergie").Value)
            End If
            If Not IsDBNull(Rs.Fields("ante5").Value) Then '### ajout des antecedent 5
                vbtrans = vbtrans & Trim(Rs.Fields("ante5").Value)
            End If

            Rs.Close()
            vbantecedent = UCase(Trim(vbtrans))

        End If

        Return vbantecedent
    End Function

    ''' <summary>
    ''' Rebuilds the selection list from CIP codes and arms the interaction button; any exception is
    ''' swallowed, leaving the rows added so far.
    ''' </summary>
    Public Sub nv_ouvrir_vidal_selection_VidalAPI(ByVal l_cips() As String)
        TVS_Form5.Show()

        Try


            TVS_Form5.ListView1.Items.Clear()
            Call IAM_refresh_selection()
            Dim i As Long
            Dim ct As Object
            Dim pk As VidalAPI.Domain.Pack

            ' Reading starts at index 1, so element 0 of l_cips is never used.
            For i = 1 To UBound(l_cips)
                pk = vapi.GetService(Of VidalAPI.Services.PackService)().SearchByCip(l_cips(i))
                If Not pk Is Nothing Then
                    nv_load_structure_cip_VidalAPI(pk)

                    ' Rows use image index 1 and the CIP from fiche_cip, which
                    ' nv_load_structure_cip_VidalAPI has just filled; the subitems are label, an
                    ' empty column and price.
                    ct = TVS_Form5.ListView1.Items.Add(fiche_cip.Code_CIP, 1)
                    'affdci
                    If GetPrivateProfileInt("vidal", "affdci", 1, Filenameini) = 1 Then

                        vlibelle = pk.Name
                    Else
                        vlibelle = fiche_cip.description
                    End If
                    ct.SubItems.Add(vlibelle)
                    ct.subitems.Add("")
                    ct.SubItems.Add(fiche_cip.prix)
                    pk.Dispose()
                End If
            Next

            TVS_Form5.Bt_IAM.Enabled = True
            TVS_Form5.Bt_IAM.Tag = "IAM_auto"
            TVS_Form5.Bt_IAM.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the first monograph, PDF or complement document: remote addresses are opened directly,
    ''' and local files are copied to temp.htm under the application path and opened with typmono
    ''' appended.
    ''' </summary>
    Public Sub nv_chg_mono_VidalAPI(ByVal doclist As VidalAPI.Domain.DocumentList, ByRef wb As WebBrowser, ByVal typmono As String)
        'typmono type de monographie en sortie

        Dim i As Long
        Dim chemin As String = ""
        Dim j As Long

        ' affichage du produit
        wb.Navigate("")

        If doclist.Count > 0 Then
            For i = 0 To doclist.Count - 1
                ' Documents of other types are skipped, as is a local file that is not found, so
                ' the loop moves on to the next document.
                If doclist(i).Type = Global.VidalAPI.Domain.DocumentType.Monographie Or doclist(i).Type = Global.VidalAPI.Domain.DocumentType.Pdf Or doclist(i).Type = Global.VidalAPI.Domain.DocumentType.Complement Then


                    chemin = doclist(i).UrlAsString

                    ' Turns a file URL into a local path. Only %20 is decoded. For example,
                    ' "file:/C:/A%20B/m.htm" becomes "C:\A B\m.htm". Only an http address gets
                    ' "#pub" & typmono appended; the local copy gets typmono alone (e.g. "#contr").
                    chemin = Replace(chemin, "file:/", "")
                    chemin = Replace(chemin, "/", "\")
                    chemin = Replace(chemin, "%20", " ")

                    If Left(chemin, 5) = "http:" Then
                        wb.Navigate(chemin & "#pub" & typmono)
                        wb.Show()
                        Exit For
                    Else


                        If Dir(chemin, FileAttribute.Normal) <> "" Then
                            wb.Navigate("")

                            wb.Visible = True

                            ' Each DoEvents loop pumps messages so the browser handles the
                            ' previous navigation or copy before the next step.
                            For j = 1 To 1000
                                Application.DoEvents()
                            Next
                            wb.Navigate("")

                            For j = 1 To 1000
                                Application.DoEvents()
                            Next

                            ' Copying over temp.htm replaces the page shown by any earlier call.
                            FileCopy(chemin, AppPath(False) & "\temp.htm")
                            For j = 1 To 1000
                                Application.DoEvents()
                            Next

                            wb.Url = New Uri("file:/" & AppPath(False) & "\temp.htm" & typmono)
                            For j = 1 To 1000
                                Application.DoEvents()
                            Next


                            Dim ttest As String = wb.Url.ToString

                            wb.Visible = True
                            wb.Parent.Visible = True

                            Exit For
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same display logic for newvidalModule1_declaration documents. It skips documents whose
    ''' internal value is not positive and accepts the MONO, MONO_SUPP and SAUMON types. Unlike the
    ''' VidalAPI version, it neither clears the browser first nor calls Show on the remote path.
    ''' </summary>
    Public Sub nv_chg_mono(ByVal doclist As newvidalModule1_declaration.DocumentList, ByRef wb As WebBrowser, ByVal typmono As String)
        'typmono type de monographie en sortie

        Dim idocument As newvidalModule1_declaration.Document
        Dim i As Long
        Dim chemin As String = ""
        Dim j As Long

        ' affichage du produit

        If newvidalModule1_declaration.DocumentList_getCount(doclist) > 0 Then
            For i = 0 To newvidalModule1_declaration.DocumentList_getCount(doclist) - 1
                idocument = newvidalModule1_declaration.DocumentList_getItem(doclist, i)
                If idocument.internal > 0 Then
                    If newvidalModule1_declaration.Document_getType(idocument) = newvidalModule1_declaration.DocumentType.DOCUMENTTYPE_MONO Or newvidalModule1_declaration.Document_getType(idocument) = newvidalModule1_declaration.DocumentType.DOCUMENTTYPE_MONO_SUPP Or newvidalModule1_declaration.Document_getType(idocument) = newvidalModule1_declaration.DocumentType.DOCUMENTTYPE_SAUMON Then


                        chemin = newvidalModule1_declaration.Document_getUrlAsString(idocument)

                        chemin = Replace(chemin, "file:/", "")
                        chemin = Replace(chemin, "/", "\")
                        chemin = Replace(chemin, "%20", " ")

                        If Left(chemin, 5) = "http:" Then
                            wb.Navigate(chemin & "#pub" & typmono)
                            Exit For
                        Else


                            If Dir(chemin, FileAttribute.Normal) <> "" Then
                                wb.Navigate("")

                                wb.Visible = True

                                For j = 1 To 1000
                                    Application.DoEvents()
                                Next
                                wb.Navigate("")

                                For j = 1 To 1000
                                    Application.DoEvents()
                                Next

                                FileCopy(chemin, AppPath(False) & "\temp.htm")
                                For j = 1 To 1000
                                    Application.DoEvents()
                                Next

                                wb.Url = New Uri("file:/" & AppPath(False) & "\temp.htm" & typmono)
                                For j = 1 To 1000
                                    Application.DoEvents()
                                Next


                                Dim ttest As String = wb.Url.ToString

                                wb.Visible = True
                                wb.Parent.Visible = True

                                Exit For
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub

End Module
