' Builds HTML comment pages from a template, fills TreeViews with BCB and ATC drug classes, and
' decides whether a product is covered under one of the patient's ALD conditions. The class
' loaders work in one of two modes. With an empty search box they load the tree recursively from a
' parent key down to a depth limit. Otherwise they add a flat list of matching classes. ALD
' coverage maps the patient's CIM10 pathologies to ALD codes through listeCIM, combines them with
' the ALD slots of the tld table, and looks for the CIP in each ALD product list.
' R_PositionnerProduit ties this together when a row of Rliste is selected.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports bcb

Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the template through file number 69 and replaces the five placeholders in sequence, so
    ''' text inserted by an earlier Replace is also scanned for later placeholders. The result is
    ''' written to the temporary file through file number 70, and I/O errors propagate to the
    ''' caller.
    ''' </summary>
    Private Function R_GenererCommentaire(ByRef Produit As String, ByRef Commentaire As String, ByRef recomedecin As String, ByRef recopatient As String) As Boolean
        ' No path sets False, so callers always receive True when no exception occurs.
        R_GenererCommentaire = True
        Dim strln As String
        strln = S_BCB_LireFichierBinaire(BCB_Params.HTML_commentaire, 69) 'récupere le modèle de commentaire

        strln = Replace(strln, "%CSS", BCB_Params.CSS_monographie)
        strln = Replace(strln, "%PRODUIT", Produit)
        strln = Replace(strln, "%COMMENT", Commentaire)
        strln = Replace(strln, "%RECOMED", recomedecin)
        strln = Replace(strln, "%RECOPAT", recopatient)

        ' OpenMode.Output creates or truncates the temporary file, so each call replaces the
        ' previous comment; file number 70 must not already be open elsewhere.
        FileOpen(70, BCB_Params.HTMLTMP_commentaire, OpenMode.Output) 'ouvre le fichier temporaire qui acceuillera le commentaire
        PrintLine(70, strln)
        FileClose(70)

    End Function

    ''' <summary>
    ''' With an empty search, loads the children of cle_parent and recurses one level deeper for
    ''' each one until Niveau passes niveau_max. For example, Niveau 1 with niveau_max 2 loads two
    ''' levels, and each node at the third level only receives a placeholder child.
    ''' </summary>
    Private Sub R_ChargerClasseBCB(ByRef tv As TreeView, ByRef cle_parent As String, ByRef Niveau As Short, ByRef niveau_max As Short)
        'Niveau représente la profondeur actuelle de remplissage
        'niveau_max est une constante qui donne le niveau maxi jusqu'où on va faire la récursivité
        Dim i, ibcb As Integer
        Dim tClasse(0) As Type_Classe
        Dim libelle As String = ""

        ' Past the depth limit, a child keyed cle_parent & "_" with empty text is added so the
        ' node shows an expand sign without reading the base.
        If Niveau > niveau_max Then
            'On ajoute une entrée bidon pour qu'il soit possible de déplier le noeud sans provoquer une nouvelle lecture de la base
            If cle_parent = vbNullString Then Exit Sub
            ' Relies on the parent node having been added by the caller just before the recursive
            ' call.
            tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(cle_parent & "_", "")
        Else
            ' Only the top-level call clears the tree, so recursive calls keep the sibling
            ' branches already built.
            If cle_parent = "" Then
                tv.Nodes.Clear()
            End If


            Dim tt As String = ""
            If Trim(RtbRech.Text) = "" Then
                ' ibcb at or below zero means no result or an error, which S_BCB_Erreur reports
                ' before the early exit.
                ibcb = RechercheClasse_Bcb(cle_parent, Nothing, 0)
                S_BCB_Erreur(ibcb, True, False)
                If ibcb <= 0 Then Exit Sub

                S_BCB_resultattotableautypeclasse(tClasse)
                For i = 0 To UBound(tClasse)
                    If cle_parent = "" Then
                        ' The node key is the class code, so Find and G_PositionnerArbo can locate
                        ' the node by code; the text reads "Libelle (Classe)".
                        tv.Nodes.Add(tClasse(i).Classe, tClasse(i).Libelle & " (" & tClasse(i).Classe & ")")
                    Else
                        tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(tClasse(i).Classe, tClasse(i).Libelle & " (" & tClasse(i).Classe & ")")
                    End If

                    ' When R_CurrentNode starts with this class code, the branch is loaded down to
                    ' BCB_Params.NiveauMaxTreeview so the current node can be reached; other
                    ' branches keep niveau_max. For example, R_CurrentNode "A03" deepens class "A"
                    ' but not "B". The Short ByRef parameters receive temporary copies of these
                    ' expressions.
                    R_ChargerClasseBCB(tv, tClasse(i).Classe, Niveau + 1, IIf(R_CurrentNode <> "" And tClasse(i).Classe = Microsoft.VisualBasic.Left(R_CurrentNode, 1), BCB_Params.NiveauMaxTreeview, niveau_max))
                Next
            Else
                'allegée, charge uniquement l'arbo menant à la recherche
                ibcb = LibelleClasse_Bcb(UCase(Trim(RtbRech.Text)), tt)
                ' A return of 1 from the label lookup is treated as an exact code match, so the
                ' upper-cased search text becomes the single class.
                If ibcb = 1 Then '1 classe trouvée : on prend le texte de la recherche comme code classe
                    ReDim tClasse(0)
                    tClasse(0).Classe = UCase(Trim(RtbRech.Text))
                    tClasse(0).Libelle = tt
                Else
                    ' Otherwise falls back to a lexical search on class labels.
                    ibcb = RechercheClasseLexico_Bcb(Trim(RtbRech.Text), tClasse, "")
                    S_BCB_Erreur(ibcb, True, False)
                    If ibcb > 0 Then
                        S_BCB_resultattotableautypeclasse(tClasse)
                    End If
                End If
                ' At the root the tree has already been cleared, so a search with no match leaves
                ' it empty.
                If ibcb <= 0 Then Exit Sub
                ' Search mode adds every match at the root with no recursion and no placeholders.
                For i = 0 To UBound(tClasse)
                    ' Looks up the label of the top-level class, which is the first character of
                    ' the code, then reads it into a buffer sized by GetLenString_Bcb.
                    ibcb = LibelleClasse_Bcb(Microsoft.VisualBasic.Left(tClasse(i).Classe, 1), libelle)
                    libelle = Space(GetLenString_Bcb)
                    ibcb = GetString_Bcb(libelle)
                    ' Drops the trailing Chr(0) that the buffer read can leave at the end.
                    If Mid(libelle, Len(libelle), 1) = Chr(0) Then libelle = Mid(libelle, 1, Len(libelle) - 1)
                    tv.Nodes.Add(tClasse(i).Classe, tClasse(i).Libelle & " (" & tClasse(i).Classe & " - " & libelle & ")")
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' ATC counterpart of R_ChargerClasseBCB with the same two modes. Past the depth limit it adds
    ''' the placeholder without checking for an empty key. When the parent node is not found, it
    ''' attaches children at the root instead.
    ''' </summary>
    Private Sub R_ChargerClasseATC(ByRef tv As TreeView, ByRef cle_parent As String, ByRef Niveau As Short, ByRef niveau_max As Short)
        'Niveau représente la profondeur actuelle de remplissage
        'niveau_max est une constante qui donne le niveau maxi jusqu'où on va faire la récursivité
        Dim i, ibcb As Integer

        If Niveau > niveau_max Then
            'On ajoute une entrée bidon pour qu'il soit possible de déplier le noeud sans provoquer une nouvelle lecture de la base
            tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(cle_parent & "_", "")
        Else
            Dim tClasse(0) As Type_Classe
            Dim libelle As String
            If cle_parent = "" Then
                tv.Nodes.Clear()
            End If

            Dim tt As String = ""
            If Trim(RtbRech.Text) = "" Then
                ibcb = RechercheClasseATC_Bcb(cle_parent, Nothing, 0)
                S_BCB_Erreur(ibcb, True, False)

                If ibcb <= 0 Then Exit Sub

                S_BCB_resultattotableautypeclasse(tClasse)
                For i = 0 To UBound(tClasse)
                    If cle_parent = "" Then
                        tv.Nodes.Add(tClasse(i).Classe, tClasse(i).Libelle & " (" & tClasse(i).Classe & ")")
                    Else
                        ' Find returns an empty array when no node has the key, which UBound
                        ' reports as -1.
                        Dim test() As TreeNode
                        test = tv.Nodes.Find(cle_parent, True)
                        If UBound(test) = -1 Then
                            tv.Nodes.Add(tClasse(i).Classe, tClasse(i).Libelle & " (" & tClasse(i).Classe & ")")
                        Else
                            tv.Nodes.Find(cle_parent, True)(0).Nodes.Add(tClasse(i).Classe, tClasse(i).Libelle & " (" & tClasse(i).Classe & ")")
                        End If
                    End If

                    ' Uses the same depth rule as the BCB tree: the branch whose code starts
                    ' R_CurrentNode is loaded down to BCB_Params.NiveauMaxTreeview.
                    R_ChargerClasseATC(tv, tClasse(i).Classe, Niveau + 1, IIf(R_CurrentNode <> "" And tClasse(i).Classe = Microsoft.VisualBasic.Left(R_CurrentNode, 1), BCB_Params.NiveauMaxTreeview, niveau_max))
                Next
            Else
                'allégée, charge uniquement l'arbo menant à la recherche

                ibcb = LibelleClasseATC_Bcb(UCase(Trim(RtbRech.Text)), tt)
                ' An exact code match reads the label into tt and uses the upper-cased search text
                ' as the only class.
                If ibcb = 1 Then
                    i = S_BCB_resultattostring(tt)
                    ReDim tClasse(0)
                    tClasse(0).Classe = UCase(Trim(RtbRech.Text))
                    tClasse(0).Libelle = tt
                Else
                    ' The lexical search results are copied into tClasse by
                    ' S_BCB_resultattotableautypeclasse when ibcb is positive.
                    ibcb = RechercheClasseATCLexico_Bcb(Trim(RtbRech.Text), Nothing, "")
                    S_BCB_Erreur(ibcb, True, False)
                    If ibcb > 0 Then
                        S_BCB_resultattotableautypeclasse(tClasse)
                    End If
                End If
                If ibcb <= 0 Then Exit Sub
                For i = 0 To UBound(tClasse)
                    ' Fills a 255-space buffer before passing it to LibelleClasseATC_Bcb.
                    libelle = New String(CChar(" "), 255)
                    ' tt is reused to hold the first character of the code, which is the top-level
                    ' ATC class whose label is appended to each node.
                    tt = Microsoft.VisualBasic.Left(tClasse(i).Classe, 1)
                    ibcb = LibelleClasseATC_Bcb(tt, libelle)
                    S_BCB_resultattostring(libelle)
                    tv.Nodes.Add(tClasse(i).Classe, tClasse(i).Libelle & " (" & tClasse(i).Classe & " - " & libelle & ")")
                Next

            End If
        End If
    End Sub
    Private Sub R_AfficherChampsSelection()
        ' The name-search scope controls are shown only for name searches. RcbAvecHosp is hidden
        ' for CIP and equivalent searches.
        RlblDans.Visible = R_TypeRecherche = eTypeRecherche.nom
        RcmbEtendue.Visible = R_TypeRecherche = eTypeRecherche.nom
        RcbAvecSuppr.Visible = R_TypeRecherche = eTypeRecherche.nom
        RcbAvecHosp.Visible = (R_TypeRecherche <> eTypeRecherche.CodeCIP And R_TypeRecherche <> eTypeRecherche.Equivalent)
    End Sub

    Private Sub G_PositionnerArbo(ByRef tv As TreeView, ByRef key As String)
        ' Errors are ignored. Nodes at every level are searched, and if none matches nothing is
        ' selected.
        On Error Resume Next
        Dim nd As TreeNode
        ' Find with True searches all levels; the loop selects the first node whose Name equals
        ' key, and EnsureVisible expands its ancestors before selection.
        For Each nd In tv.Nodes.Find(key, True)
            If nd.Name = key Then
                nd.EnsureVisible()
                tv.SelectedNode = nd
                tv.Focus()
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reloads the ALD/CIM10 table on every call, then looks the code up exactly. If that fails, it
    ''' retries once without the last character, so "E109" falls back to "E10". An empty code stays
    ''' empty because Math.Max keeps the length at zero.
    ''' </summary>
    Public Function getAldCodeFromPathologie(codeCim10Patho As String) As String

        Try
            Mod_Ordo.chargeald_cim()
        Catch ex As Exception
            ' A load failure shows a critical message naming the CSV path and returns "", which
            ' callers treat as no ALD.
            g_MSG_titre = FlashScreen.ChargerRessource(110, Err.Number, "", "", "", "")
            g_MSG1 = FlashScreen.ChargerRessource(112, Application.StartupPath & " / tables / ALD_CIM10.csv", "", "", "", "") & vbLf & vbCr & vbLf & vbCr & "Contrôle sur les antecédents CIM10 impossible !"
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            Return ""
        End Try

        If Not listeCIM.ContainsKey(codeCim10Patho) Then
            codeCim10Patho = Microsoft.VisualBasic.Left(codeCim10Patho, Math.Max(codeCim10Patho.Length - 1, 0))
            If listeCIM.ContainsKey(codeCim10Patho) Then
                Return listeCIM(codeCim10Patho)
            End If
        Else
            Return listeCIM(codeCim10Patho)
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Returns True as soon as the CIP appears in the product list of an ALD. These ALDs come first
    ''' from the patient's undeleted category-1 pathologies, then from the three tld slots active at
    ''' the current time. Pathology-derived ALDs are checked whatever the tld dates.
    ''' </summary>
    Private Function estPrisEnChargeParALD(cip As String) As Boolean
        Dim result As Integer

        Dim rs As DAO.Recordset
        Dim rsLibelle As DAO.Recordset

        ' identgene selects the current patient's data rows.
        rs = mydb.OpenRecordset("Select * from S_DonneePatient where supprime <> -1 and idcategorie = 1 and idPatient=" & identgene, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        Dim codeALD As String
        Dim tab_diag() As Type_CodeLibelle

        While rs.EOF = False

            ' One dictionary query runs per pathology row to get its CIM10 code.
            rsLibelle = mydb.OpenRecordset("Select * from S_Dictionnaire where id = " & rs.Fields.Item("iddictionnaire").Value, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            If rsLibelle.EOF = False Then

                codeALD = getAldCodeFromPathologie(rsLibelle.Fields.Item("code").Value)

                If codeALD.Length > 0 Then
                    ' The array is sized to 1001 entries before the BCB call and converted
                    ' afterwards.
                    ReDim tab_diag(1000)
                    result = ALD_Produits_Bcb("ALD." & codeALD, tab_diag)
                    S_BCB_resultattotableautypeCodeLibelle(tab_diag)
                    For Each unproduit In tab_diag
                        If unproduit.Code = cip Then
                            ' Both open recordsets are closed before the early return.
                            rsLibelle.Close()
                            rs.Close()

                            Return True
                        End If
                    Next
                End If
            End If

            rsLibelle.Close()
            rs.MoveNext()
        End While

        Dim _rstMonoTld As DAO.Recordset
        _rstMonoTld = mydb.OpenRecordset("Select * from tld where identifiant = " & identgene, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If _rstMonoTld.EOF = False Then
            ' The tld row holds three ALD slots, suffixed 1 to 3.
            For i As Integer = 1 To 3

                ' A slot is used only when its code, start and end are all non-null.
                If Not IsDBNull(_rstMonoTld.Fields.Item("codeALD" & i).Value) And Not IsDBNull(_rstMonoTld.Fields.Item("debALD" & i).Value) And Not IsDBNull(_rstMonoTld.Fields.Item("finALD" & i).Value) Then

                    ' Date.Parse uses the current culture to read the stored values.
                    Dim debDate As Date = Date.Parse(_rstMonoTld.Fields.Item("debALD" & i).Value)
                    Dim finDate As Date = Date.Parse(_rstMonoTld.Fields.Item("finALD" & i).Value)

                    ' Strict comparison against Now, so a slot whose start or end equals the
                    ' current instant is not active.
                    If debDate < Now And finDate > Now Then

                        Dim codePathologieAld As String = _rstMonoTld.Fields.Item("codeALD" & i).Value
                        Dim tabProduit() As Type_CodeLibelle
                        ReDim tabProduit(1000)
                        result = ALD_Produits_Bcb("ALD." & codePathologieAld, tabProduit)
                        S_BCB_resultattotableautypeCodeLibelle(tabProduit)

                        For Each unproduit In tabProduit
                            If unproduit.Code = cip Then
                                _rstMonoTld.Close()
                                rs.Close()
                                Return True
                            End If
                        Next
                    End If
                End If

            Next
        End If

        _rstMonoTld.Close()
        rs.Close()
        rs = Nothing

        Return False

    End Function

    ''' <summary>
    ''' Collects distinct ALD codes from the patient's pathologies, then merges the tld slots. A
    ''' slot active on the prescription date adds its code, and an expired slot removes that code
    ''' even when it came from a pathology. Each remaining code triggers one BCB product lookup; for
    ''' example, a pathology mapped to "15" with an expired tld slot "15" is not counted.
    ''' </summary>
    Private Function estPrisEnChargeParALD2(cip As String) As Boolean
        Dim result As Integer

        Dim rs As DAO.Recordset
        Dim rsCode As DAO.Recordset

        'création d'une liste de code qui voit si parmis l'ensemble des pathos des patients si un code est contenu
        Dim listCode As List(Of String) = New List(Of String)

        'récupération de l'ensemble des patho du patient dans le dico
        rs = mydb.OpenRecordset("Select iddictionnaire from S_DonneePatient where supprime <> -1 and idcategorie = 1 and idPatient=" & identgene, DAO.RecordsetTypeEnum.dbOpenForwardOnly, dbOptions)
        Dim codeALD As String
        Dim tab_diag() As bcb.Type_CodeLibelle

        While rs.EOF = False
            rsCode = mydb.OpenRecordset("Select code from S_Dictionnaire where id = " & rs.Fields.Item("iddictionnaire").Value, DAO.RecordsetTypeEnum.dbOpenForwardOnly, dbOptions)
            'On a le code de la patho on récupére le code ALD 
            If rsCode.EOF = False Then
                codeALD = getAldCodeFromPathologie(rsCode.Fields.Item("code").Value)

                ' Skips empty codes, meaning unmapped pathologies, and duplicates, so each ALD is
                ' queried once.
                If listCode.Contains(codeALD) = False And codeALD.Length > 0 Then
                    listCode.Add(codeALD)
                End If

            End If
            ' Closes the per-row recordset on each iteration.
            rsCode.Close()

            rs.MoveNext()
        End While


        'On récupére les ALD du patient et on vérifie que l'ALD est pas expirée
        Dim _rstMonoTld As DAO.Recordset
        _rstMonoTld = mydb.OpenRecordset("Select * from tld where identifiant = " & identgene, DAO.RecordsetTypeEnum.dbOpenForwardOnly, dbOptions)

        If _rstMonoTld.EOF = False Then
            For i As Integer = 1 To 3

                If Not IsDBNull(_rstMonoTld.Fields.Item("codeALD" & i).Value) And Not IsDBNull(_rstMonoTld.Fields.Item("debALD" & i).Value) And Not IsDBNull(_rstMonoTld.Fields.Item("finALD" & i).Value) Then

                    Dim debDate As Date = Date.Parse(_rstMonoTld.Fields.Item("debALD" & i).Value)
                    Dim finDate As Date = Date.Parse(_rstMonoTld.Fields.Item("finALD" & i).Value)
                    Dim codePathologieAld As String = _rstMonoTld.Fields.Item("codeALD" & i).Value

                    ' Compares date parts only and includes both ends, so a prescription dated on
                    ' finALD still counts as active.
                    If debDate.Date <= S_General.OrdoStruct_Renamed.DateOrdo.Date And finDate.Date >= S_General.OrdoStruct_Renamed.DateOrdo.Date Then
                        If listCode.Contains(codePathologieAld) = False Then
                            listCode.Add(codePathologieAld)
                        End If
                    Else
                        'ici l'ALD n'est plus valable et est donc retirée de la liste
                        If listCode.Contains(codePathologieAld) Then
                            ' Removal needs an exact string match between the tld code and the
                            ' mapped pathology code.
                            listCode.Remove(codePathologieAld)
                        End If
                    End If

                End If

            Next
        End If


        Dim result2 As Integer
        ' Stops at the first ALD whose product list contains the CIP.
        For Each codeAld2 As String In listCode

            Dim tabProduit() As Type_CodeLibelle
            ReDim tabProduit(1000)
            result2 = ALD_Produits_Bcb("ALD." & codeAld2, tabProduit)
            S_BCB_resultattotableautypeCodeLibelle(tabProduit)

            For Each unproduit In tabProduit
                If unproduit.Code = cip Then
                    ' Closes both recordsets before returning early.
                    _rstMonoTld.Close()
                    rs.Close()
                    Return True
                End If
            Next
        Next

        _rstMonoTld.Close()
        rs.Close()
        rs = Nothing

        Return False

    End Function

    ''' <summary>
    ''' Refreshes the product panel for the selected Rliste row. It sets the label and its ALD note,
    ''' shows or hides the risk pictogram row, and loads posologies. With no selection it clears the
    ''' posology tree.
    ''' </summary>
    Private Sub R_PositionnerProduit()

        RlblProduit.Visible = False
        ' And evaluates both counts; both must be positive for a selection to exist.
        Dim ok As Boolean = (Rliste.Rows.Count > 0 And Rliste.SelectedRows.Count > 0)

        If (ok) Then

            Dim result As Integer

            'vérifie que le produit sélectionné est du même type que celui utilisée dans le grid posologique
            If BCB_Ordonnance.BCB_LigneOrdonnance.Count > Rliste.SelectedRows(0).Index Then
                If BCB_Ordonnance.BCB_LigneOrdonnance(Rliste.SelectedRows(0).Index).TypeCode = "LPP" Then
                    ' Forces the search type so the Select Case below takes the LPP or ACC branch.
                    RcmbTypeRech.SelectedIndex = 12
                End If

                If BCB_Ordonnance.BCB_LigneOrdonnance(Rliste.SelectedRows(0).Index).TypeCode = "ACC" Then
                    RcmbTypeRech.SelectedIndex = 11
                End If
            End If


            Select Case RcmbTypeRech.SelectedIndex

                Case 5 'recherche par composition
                    RlblProduit.ForeColor = RbtnFermer.BackColor
                    RlblProduit.Text = S_BCB_LireLibelle(eLibelle.Produit, R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip, 0)
                    RlblProduit.Tag = R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip
                Case 11 'recherche ACTE_DISPOSITIF MEDICAL
                    RlblProduit.ForeColor = RbtnFermer.BackColor
                    RlblProduit.Text = S_BCB_LireLibelle(eLibelle.Produit, R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip, 0)
                    RlblProduit.Tag = R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip
                Case 12 'LPP
                    RlblProduit.ForeColor = RbtnFermer.BackColor
                    ' LPP rows show the label stored in the list rather than a BCB lookup.
                    RlblProduit.Text = R_Tab_Pdt(Rliste.SelectedRows(0).Index).Libelle
                    RlblProduit.Tag = R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip

                Case Else
                    If RCBDCI.Checked Then
                        RlblProduit.ForeColor = Color.OliveDrab
                        ' In DCI mode the label is cut at the first "(" and shown in olive.
                        RlblProduit.Text = jusqua(S_BCB_LireLibelle(eLibelle.DCI, R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip, 0), "(")
                    Else
                        RlblProduit.ForeColor = RbtnFermer.BackColor
                        RlblProduit.Text = S_BCB_LireLibelle(eLibelle.Produit, R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip, 0)
                    End If
            End Select

            'verifie si le médicament est pris en charge par l'ALD
            If (estPrisEnChargeParALD2(R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip)) Then
                ' The suffix is also carried into the tooltip set below.
                RlblProduit.Text = RlblProduit.Text & " - Pris en Charge par l'ALD"
            End If


            '03 mars 2010 ajout picto risque
            R_LastCIP = R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip
            ' Any failure while reading the pictogram leaves the risk row hidden.
            Try

                ' GetPictogramme_Bcb is given a one-character buffer, and the reply is then read
                ' through GetString_Bcb.
                Dim reponse As String = Space(1)
                result = bcb.GetPictogramme_Bcb(R_LastCIP, reponse)

                reponse = " "
                Dim res1 = GetString_Bcb(reponse)

                ' The row is hidden by default and only replies "1", "2" and "3" show it.
                TLPposo2.RowStyles(1).Height = 0

                Select Case reponse

                    Case "1"
                        ' The image index is the reply minus one, so "2" shows image 1.
                        TLPposo2.RowStyles(1).Height = 59

                        Me.ButtonRisque.ImageIndex = 0

                    Case "2"
                        TLPposo2.RowStyles(1).Height = 59

                        Me.ButtonRisque.ImageIndex = 1

                    Case "3"
                        TLPposo2.RowStyles(1).Height = 59

                        Me.ButtonRisque.ImageIndex = 2

                End Select

            Catch ex As Exception
                TLPposo2.RowStyles(1).Height = 0
            End Try
            'fin ajout picto risque

            IWebBrowser.Navigate(New Uri(BCB_Params.HTML_vide))

            ToolTip1.SetToolTip(Me.RlblProduit, Me.RlblProduit.Text)
            RlblProduit.Visible = True
            ' Loads the dosages for the selected CIP into RarboPoso.
            R_ChargerPosologies(R_Tab_Pdt(Rliste.SelectedRows(0).Index).cip, RarboPoso)

        Else
            ' The label was already hidden above, so no selection leaves an empty panel.
            R_EffacerPosologies(RarboPoso)


        End If

    End Sub

End Class
