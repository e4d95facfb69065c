' Loads and shows the entries of a dictionary search window, and keeps its layout between sessions
' in the INI file named by Ini, section RechDico. ChargerDonnees fills the one-based m_Donnees
' array, either from the database for one patient and category (Mode 1) or by copying arrays held
' elsewhere (Modes 2 to 4). AfficherDonnees turns that array into a tree under Pathologies and
' Substances roots, filtered by the selected category tab, and ends by calling ActiverBoutons.
' Each tree node name carries its array index after a two-character prefix, which ActiverBoutons
' parses back. SauvegarderInterface writes the two tab Tags per Mode and ChargerInterface reads
' them back, unless DefautOnglet or DefautOngletRecherche is non-zero.
Option Strict Off
Option Explicit On

Partial Friend Class S_RechercheDictionnaire
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the dictionary combo choice stored for the current category and search tab pair.
    ''' For example, category Tag 1 with search Tag 0 reads key ChoixDico_1_0, which defaults to 0
    ''' when the key is absent.
    ''' </summary>
    Private Sub ChargerValeurComboRecherche()

        Dim cle As String
        Dim iDernier As Integer

        ' ne doit etre traite que si recherche dans tous ou pathologie
        On Error Resume Next
        ' Only search tabs tagged 0 or 1 have a stored combo choice. Errors are ignored from here
        ' on, so a missing tab does not interrupt the form.
        If SSTabRech.TabPages.Item(SSTabRech.SelectedIndex).Tag <> 0 And SSTabRech.TabPages.Item(SSTabRech.SelectedIndex).Tag <> 1 Then
            Exit Sub
        End If
        cle = "ChoixDico_" & SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag & "_" & SSTabRech.TabPages.Item(SSTabRech.SelectedIndex).Tag
        ' Selecting item 0 first leaves the combo on a valid entry if the stored index cannot be
        ' applied, because the failing assignment is skipped under On Error Resume Next.
        cmbDico.SelectedIndex = 0
        iDernier = DeclareCS32.GetPrivateProfileInt("RechDico", cle, 0, Ini)
        cmbDico.SelectedIndex = iDernier
    End Sub

    ''' <summary>
    ''' Sets the search label and enables the search controls from the category tab's Tag: 0 is
    ''' pathologies and 1 is substances. For any other category, search stays usable only in Mode 5;
    ''' otherwise it is disabled and the result list's columns are cleared.
    ''' </summary>
    Private Sub AfficherLibelleRecherche()
        ' With no selected category tab the index is -1, and the TabPages lookup below would fail.
        If SSTabCateg.SelectedIndex < 0 Then Exit Sub
        ' m_NePasRechercher stays True until every control has been updated, and it is reset at
        ' the end of the method.
        m_NePasRechercher = True
        If SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = 0 Then
            lblRech.Text = "Recherche d'une pathologie"
            lblRech.Enabled = True
            SSTabRech.Enabled = True
            tbRech.Enabled = True
            cmbDico.Enabled = True
            ListeRecherche.Enabled = True
        ElseIf SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = 1 Then
            lblRech.Text = "Recherche d'une substance"
            lblRech.Enabled = True
            SSTabRech.Enabled = True
            tbRech.Enabled = True
            cmbDico.Enabled = True
            ListeRecherche.Enabled = True
        Else
            lblRech.Text = "Recherche"
            If Mode = 5 Then
                lblRech.Enabled = True
                SSTabRech.Enabled = True
                tbRech.Enabled = True
                cmbDico.Enabled = True
                ListeRecherche.Enabled = True
            Else
                lblRech.Enabled = False
                SSTabRech.Enabled = False
                tbRech.Enabled = False
                cmbDico.Enabled = False
                ListeRecherche.Enabled = False
                ' Supppression de tout
                ListeRecherche.Columns.Clear()

            End If
        End If
        m_NePasRechercher = False
    End Sub

    ''' <summary>
    ''' Saves the selected category and search tab Tags per Mode. For example, Mode 3 writes keys
    ''' defaut_3 and defautrech_3, which ChargerInterface reads back.
    ''' </summary>
    Private Sub SauvegarderInterface()

        Dim rep As Integer

        rep = DeclareCS32.WritePrivateProfileString("RechDico", "defaut_" & Mode, Trim(SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag), Ini)
        rep = DeclareCS32.WritePrivateProfileString("RechDico", "defautrech_" & Mode, Trim(SSTabRech.TabPages.Item(SSTabRech.SelectedIndex).Tag), Ini)

    End Sub
    ''' <summary>
    ''' Restores the tab Tags and the two checkbox states. Mode 2 always gets category 0. Otherwise
    ''' a non-zero DefautOnglet wins and is shifted from one-based, so 3 gives 2. When it is zero,
    ''' the saved value is used only if the page at that index is enabled and visible. The search
    ''' tab follows the same rule with DefautOngletRecherche.
    ''' </summary>
    Private Sub ChargerInterface()

        Dim cle As Integer
        ' Errors, such as a stored index beyond the number of pages, are ignored and execution
        ' carries on.
        On Error Resume Next
        If Mode = 2 Then
            SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = 0
        Else
            If DefautOnglet = 0 Then
                cle = DeclareCS32.GetPrivateProfileInt("RechDico", "defaut_" & Mode, 0, Ini)
                If SSTabCateg.TabPages.Item(cle).Enabled And SSTabCateg.TabPages.Item(cle).Visible Then
                    SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = cle
                End If
            Else
                SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = DefautOnglet - 1
            End If
        End If
        If DefautOngletRecherche = 0 Then
            cle = DeclareCS32.GetPrivateProfileInt("RechDico", "defautrech_" & Mode, 0, Ini)
            If SSTabRech.TabPages.Item(cle).Enabled And SSTabRech.TabPages.Item(cle).Visible Then
                SSTabRech.TabPages.Item(SSTabRech.SelectedIndex).Tag = cle
            End If
        Else
            SSTabRech.TabPages.Item(SSTabRech.SelectedIndex).Tag = DefautOngletRecherche - 1
        End If

        m_NePasRechercher = True
        ' CheckState takes the stored integer directly, so 0 is unchecked and 1 is checked. The
        ' string default "0" is converted implicitly under Option Strict Off.
        cbAvecSupOrdo.CheckState = CInt(DeclareCS32.GetPrivateProfileInt("RechDico", "AvecSupprOrdo", "0", Ini))
        cbAvecSupPat.CheckState = CInt(DeclareCS32.GetPrivateProfileInt("RechDico", "AvecSupprPatient", "0", Ini))
        m_NePasRechercher = False

    End Sub
    ''' <summary>
    ''' Rebuilds m_Donnees as a one-based array. Slot 0 is reset and never filled, and each entry
    ''' grows the array by one, so three records end with UBound 3. Modes other than 1 to 4 leave
    ''' only slot 0.
    ''' </summary>
    Private Sub ChargerDonnees()

        Dim sSQL As String
        Dim rs As DAO.Recordset
        Dim i As Integer

        sSQL = ""
        ReDim m_Donnees(0)
        'Donnees du dico
        If Mode = 1 Then
            ' Reads the patient's entries for the current category that are not flagged deleted.
            ' Each entry is joined to its dictionary row, and results are ordered by type, then
            ' numero.
            sSQL = "SELECT DISTINCTROW S_DonneePatient.id AS idDonnee, S_DonneePatient.iddictionnaire AS idDico, " & _
                "S_Dictionnaire.type, S_DonneePatient.numero, S_Dictionnaire.BdM, S_Dictionnaire.classification, " & _
                "S_Dictionnaire.code, S_Dictionnaire.libelle FROM S_DonneePatient LEFT JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id " & _
                "Where (((S_DonneePatient.IdPatient) = " & IdPatient & ") And ((S_DonneePatient.IdCategorie) = " & IdCategorie & ") And ((S_DonneePatient.Supprime) = False)) " & _
                "ORDER BY S_Dictionnaire.type, S_DonneePatient.numero;"
            rs = db.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
            Do While Not rs.EOF

                ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)
                With m_Donnees(UBound(m_Donnees))
                    .IdDonnee = rs.Fields("idDonnee").Value
                    .IdDico = rs.Fields("idDico").Value
                    .Type = rs.Fields("Type").Value
                    .Numero = rs.Fields("Numero").Value
                    .BDM = rs.Fields("BDM").Value
                    .Classification = rs.Fields("Classification").Value
                    .Code = rs.Fields("Code").Value
                    .Libelle = rs.Fields("Libelle").Value
                    .Ajoute = False
                    .Supprime = False
                End With
                rs.MoveNext()
            Loop
            rs.Close()

            'Donnees de l'ordonnance
        ElseIf Mode = 2 Then
            ' The order array may be Nothing, in which case m_Donnees keeps only slot 0. Copying
            ' starts at 1 because the source arrays are one-based like m_Donnees.
            If Not IsNothing(S_General.DonneesOrdo) Then
                For i = 1 To UBound(S_General.DonneesOrdo)
                    ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)
                    m_Donnees(UBound(m_Donnees)) = S_General.DonneesOrdo(i)
                Next
            End If

            'Donnees de la ligne d'ordonnance
        ElseIf Mode = 3 Then
            ' Modes 3 and 4 copy their source arrays the same way, skipping element 0.
            For i = 1 To UBound(S_General.DonneesLigneOrdo)
                ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)
                m_Donnees(UBound(m_Donnees)) = S_General.DonneesLigneOrdo(i)
            Next

            'Donnees de la ligne d'ordonnance en cours du médicament
        ElseIf Mode = 4 Then
            For i = 1 To UBound(donnees_a_charger)
                ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)
                m_Donnees(UBound(m_Donnees)) = donnees_a_charger(i)
            Next
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the tree from m_Donnees. Roots are added from the selected tab's text (Pathologies,
    ''' Substances or Tous). Children are filtered by the tab's Tag: 0 for pathologies, 1 for
    ''' substances, 2 for both.
    ''' </summary>
    Private Sub AfficherDonnees()

        Dim i As Integer
        Dim noeud As TreeNode
        Dim iimg As Integer

        Liste.Nodes.Clear()
        If SSTabCateg.SelectedTab Is Nothing Then Exit Sub

        If SSTabCateg.SelectedTab.Text = "Pathologies" Or SSTabCateg.SelectedTab.Text = "Tous" Then
            noeud = Liste.Nodes.Add("Pathologies")
            ' Root names end in 0, so ActiverBoutons recognises them as not being entries.
            noeud.Name = "P_0"
            ' Roots use image 3 for pathologies and 5 for substances. StateImageKey receives the
            ' number converted to a string.
            noeud.SelectedImageIndex = 3
            noeud.ImageIndex = 3
            noeud.StateImageKey = 3
            noeud.BackColor = S_backcolorZS
            noeud.ForeColor = S_forecolorZS
        End If
        If SSTabCateg.SelectedTab.Text = "Substances" Or SSTabCateg.SelectedTab.Text = "Tous" Then
            noeud = Liste.Nodes.Add("Substances")
            noeud.Name = "S_0"
            noeud.SelectedImageIndex = 5
            noeud.ImageIndex = 5
            noeud.StateImageKey = 5
            noeud.BackColor = S_backcolorZS
            noeud.ForeColor = S_forecolorZS

        End If


        For i = 1 To UBound(m_Donnees)
            'on affiche si c'est pas supprimé
            If Not m_Donnees(i).Supprime Then
                ' Classification decides the image first: BCB 0, VIDAL 1, CIM10 2. Otherwise BDM
                ' decides, with BCB 0 and VIDAL 1, and anything else gives -1. For example,
                ' Classification ATC with BDM VIDAL gives image 1.
                Select Case m_Donnees(i).Classification
                    Case "BCB"
                        iimg = 0
                    Case "VIDAL"
                        iimg = 1
                    Case "CIM10"
                        iimg = 2
                    Case Else
                        Select Case m_Donnees(i).BDM
                            Case "BCB"
                                iimg = 0
                            Case "VIDAL"
                                iimg = 1
                            Case Else
                                iimg = -1
                        End Select
                End Select
                Select Case m_Donnees(i).Type
                    ' Procedure, lab, drug and ATC class entries are grouped under the Pathologies
                    ' root.
                    Case "PATHOLOGIE", "CCAM", "LOINC", "MED", "CLASSE ATC"
                        If SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = 0 Or SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = 2 Then
                            noeud = Liste.Nodes.Find("P_0", True)(0).Nodes.Add(m_Donnees(i).Libelle)
                            ' The name stores the array index, so entry 7 becomes P_7, which
                            ' ActiverBoutons reads from the third character.
                            noeud.Name = "P_" & i
                            noeud.SelectedImageIndex = iimg
                            noeud.ImageIndex = iimg
                            noeud.StateImageKey = iimg
                            noeud.BackColor = S_backcolorZS
                            noeud.ForeColor = S_forecolorZS
                            ' The entry whose index matches m_ElementSelectionne is checked and
                            ' scrolled into view.
                            If i = m_ElementSelectionne Then
                                noeud.Checked = True
                                noeud.EnsureVisible()
                            End If
                        End If
                    Case "SUBSTANCE"
                        If SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = 1 Or SSTabCateg.TabPages.Item(SSTabCateg.SelectedIndex).Tag = 2 Then
                            ' If no Substances root exists, the first root node is used instead.
                            ' Nothing is added when the tree is empty.
                            Dim g As TreeNode() = Liste.Nodes.Find("S_0", True)
                            Dim gg As TreeNode = Nothing
                            If g.Count = 0 Then
                                If Liste.Nodes.Count > 0 Then gg = Liste.Nodes.Item(0)
                            Else
                                gg = g(0)
                            End If


                            If Not gg Is Nothing Then
                                noeud = gg.Nodes.Add(m_Donnees(i).Libelle)
                                noeud.Name = "S_" & i
                                noeud.SelectedImageIndex = iimg
                                noeud.ImageIndex = iimg
                                noeud.StateImageKey = iimg
                                noeud.BackColor = S_backcolorZS
                                noeud.ForeColor = S_forecolorZS
                                If i = m_ElementSelectionne Then
                                    noeud.Checked = True
                                    noeud.EnsureVisible()
                                End If
                            End If
                        End If

                End Select
            End If
        Next

        ' Clearing m_ElementSelectionne means the pre-selection applies to this display only. The
        ' buttons are then refreshed for the new tree.
        Liste.ExpandAll()
        m_ElementSelectionne = 0
        ActiverBoutons()
    End Sub
    Private Sub ActiverBoutons()
        Dim nodeSel As TreeNode
        Dim prev As Boolean
        Dim suiv As Boolean
        Dim numElement As Integer

        nodeSel = Liste.SelectedNode
        ' The number after the prefix is the m_Donnees index, and 0 marks a root, which is treated
        ' as no selection. prev is True for a first child and suiv for a last one, so a lone child
        ' can move neither way.
        If Not nodeSel Is Nothing Then
            'uniquement si c'est un element réel
            numElement = CInt(Mid$(nodeSel.Name, 3))
            If numElement = 0 Then
                nodeSel = Nothing
            Else
                'On peut monter
                If nodeSel.PrevNode Is Nothing Then prev = True
                'On peut descendre
                If nodeSel.NextNode Is Nothing Then suiv = True
            End If
        End If

        ' The move and delete buttons are enabled only while focus is on the split container
        ' holding the tree or on the button itself.
        ' No control has the focus yet while the window loads.
        Dim actif As String = If(Me.ActiveControl Is Nothing, "", Me.ActiveControl.Name)
        ' Delete needs a real entry. Up also needs a previous sibling, and down needs a next
        ' sibling. Each button works only while focus is on SplitContainer1 or on that button.
        btnSupprimer.Enabled = (Not (nodeSel Is Nothing) And (actif = "SplitContainer1" Or actif = "btnSupprimer"))
        btnMonter.Enabled = (Not (nodeSel Is Nothing) And Not (prev) And (actif = "SplitContainer1" Or actif = "btnMonter"))
        btnDescendre.Enabled = (Not (nodeSel Is Nothing) And Not (suiv) And (actif = "SplitContainer1" Or actif = "btnDescendre"))
        ' Adding is possible only when the search result list holds at least one item.
        If ListeRecherche.Items.Count > 0 Then
            btnAjouter.Enabled = True
        Else
            btnAjouter.Enabled = False
        End If

    End Sub

End Class
