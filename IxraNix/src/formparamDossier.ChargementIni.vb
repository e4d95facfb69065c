' Fills the dossier settings form from stored configuration. loadini reads keys from the INI file
' named by Filenameini, plus a few from tcecini, and turns them into check states, combo indexes,
' text box contents and panel colours. Most values are read into a padded string buffer and cut to
' the returned length, while integer keys go through GetPrivateProfileInt. Variables such as
' g_SEGUR, g_ger_doublon and g_archisupp also decide checked or enabled states, whatever the file
' holds. Reads that pass appnameini take their section from wherever that shared variable was last
' set, so moving a read across one of its reassignments changes which section it reads.
Partial Class formparamDossier
    Inherits System.Windows.Forms.Form
#Region "Code généré par le Concepteur Windows Form "
    ''' <summary>
    ''' appnameini is switched between "dossier" and "option" at several points, and some calls name
    ''' their section directly. To find the section of a key, look at the call's literal or at the
    ''' latest assignment to appnameini above it.
    ''' </summary>
    Public Sub loadini()
        ' SSCheck14 mirrors g_dnaiss_plus and is not read from the file.
        If g_dnaiss_plus = True Then
            Me.SSCheck14.Checked = True
        Else
            Me.SSCheck14.Checked = False
        End If


        ' appnameini is shared state, so it is set here before the first read instead of relying
        ' on its earlier value.
        appnameini = "dossier"
        Me.FrameFree.Visible = True
        Dim res As Integer
        Dim cle As String, tmp As String
        ' The buffer holds 255 characters but only 250 are offered to the API. res is the count of
        ' characters copied, and Strings.Left(tmp, res) strips the unused padding.
        tmp = Space(255)
        For i As Object = 0 To 3
            ' i is an Object, so Trim(i) turns 0 to 3 into the key suffix, and i + 1 numbers the
            ' default label from 1. For i = 2 the key is "libfree2" and a missing key yields
            ' "ZoneLibre3". tmp itself is not shortened in this loop, so the buffer stays 255 wide
            ' for the next call.
            res = GetPrivateProfileString(appnameini, "libfree" & Trim(i), "ZoneLibre" & (i + 1), tmp, 250, Filenameini)
            Me.Text_free(i).Text = Strings.Left(tmp, res)
        Next

        For i As Object = 0 To 3
            res = GetPrivateProfileString(appnameini, "checkfree" & Trim(i), "0", tmp, 250, Filenameini)
            Select Case i
                Case 0
                    ' The comparison is numeric, so a stored "1" or "01" checks the box. Any other
                    ' number leaves the box unchanged, because nothing here clears it.
                    If Strings.Left(tmp, res) = 1 Then Me._CheckFree_0.Checked = True
                Case 1
                    If Strings.Left(tmp, res) = 1 Then Me._CheckFree_1.Checked = True
                Case 2
                    If Strings.Left(tmp, res) = 1 Then Me._CheckFree_2.Checked = True
                Case 3
                    If Strings.Left(tmp, res) = 1 Then Me._CheckFree_3.Checked = True
            End Select
        Next

        ' When g_SEGUR is False, both birthplace boxes are disabled and forced unchecked whatever
        ' the file says. Only when it is True are their stored values read, and only a stored 1
        ' checks them.
        If g_SEGUR = True Then
            Me.CheckLieuNaissNew.Enabled = True
            Me.CheckLieuNaissMaj.Enabled = True
            res = GetPrivateProfileInt(appnameini, "CheckLieuNaissNew", 0, Filenameini)
            If res = 1 Then
                Me.CheckLieuNaissNew.Checked = True
            Else
                Me.CheckLieuNaissNew.Checked = False
            End If
            res = GetPrivateProfileInt(appnameini, "CheckLieuNaissMaj", 0, Filenameini)
            If res = 1 Then
                Me.CheckLieuNaissMaj.Checked = True
            Else
                Me.CheckLieuNaissMaj.Checked = False
            End If
        Else
            Me.CheckLieuNaissNew.Enabled = False
            Me.CheckLieuNaissMaj.Enabled = False
            Me.CheckLieuNaissMaj.Checked = False
            Me.CheckLieuNaissNew.Checked = False
        End If

        tmp = Space(255)
        ' Like the free check boxes, "btsuite" is compared as a number, so SSCheck8 is checked
        ' only for a value equal to 1, and the default "0" unchecks it.
        res = GetPrivateProfileString(appnameini, "btsuite", "0", tmp, 250, Filenameini)
        If Strings.Left(tmp, res) = 1 Then
            Me.SSCheck8.Checked = True
        Else
            Me.SSCheck8.Checked = False
        End If
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "numdossier", "0", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        ' The stored number is used directly as Combo2's index, so "3" selects the fourth entry.
        ' Text that is not numeric falls back to the first entry.
        If IsNumeric(tmp) Then
            Me.Combo2.SelectedIndex = Val(tmp)
        Else
            Me.Combo2.SelectedIndex = 0
        End If
        ' tmp is padded again before every read that follows a line shortening it, because the API
        ' writes into the existing buffer and needs the room that the size argument promises.
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "onglet", "0", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        If IsNumeric(tmp) Then
            Me.Combo_onglet.SelectedIndex = Val(tmp)
        Else
            Me.Combo_onglet.SelectedIndex = 0
        End If
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "dbln_dnaiss", "no", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        ' Only the exact text "yes" checks SSCheck1. The default "no" or any other value unchecks
        ' it.
        If tmp = "yes" Then
            Me.SSCheck1.Checked = True
        Else
            Me.SSCheck1.Checked = False
        End If
        ' SSCheck1 keeps its stored value but is enabled only when g_ger_doublon is nonzero, and
        ' SSCheck9 shows that same flag.
        If g_ger_doublon <> 0 Then
            Me.SSCheck9.Checked = True
            Me.SSCheck1.Enabled = True
        Else
            Me.SSCheck9.Checked = False
            Me.SSCheck1.Enabled = False
        End If
        Me.SSCheck_cpville.Visible = True
        ' The default of 1 means a missing Ctl_CpVille key leaves the box checked.
        ' actualiser_physio and CheckAge below follow the same pattern.
        res = GetPrivateProfileInt(appnameini, "Ctl_CpVille", 1, Filenameini)
        If res = 1 Then
            Me.SSCheck_cpville.Checked = True
        Else
            Me.SSCheck_cpville.Checked = False
        End If
        res = GetPrivateProfileInt(appnameini, "actualiser_physio", 1, Filenameini)
        If res = 1 Then
            Me.SSCheck_actualiser.Checked = True
        Else
            Me.SSCheck_actualiser.Checked = False
        End If
        res = GetPrivateProfileInt(appnameini, "CheckAge", 1, Filenameini)
        If res = 1 Then
            Me.CheckAge.Checked = True
        Else
            Me.CheckAge.Checked = False
        End If
        tmp = Space(255)
        ' Colours are stored as OLE colour integers, which FromOle reads in blue-green-red order,
        ' so a stored 255 gives pure red. An empty value leaves the panel colour untouched.
        res = GetPrivateProfileString(appnameini, "colordeces", "", tmp, 255, Filenameini)
        tmp = Strings.Left(tmp, res)
        If tmp <> "" Then

            Me.SSPaneldeces.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(tmp))

        End If
        tmp = Space(255)
        ' These three option flags have no Else branch. Only "yes" checks them, and any other
        ' value leaves the box as it already was.
        res = GetPrivateProfileString("option", "convention", "", tmp, 255, Filenameini)
        If Strings.Left(tmp, res) = "yes" Then
            Me.SSCheck3.Checked = True
        End If
        tmp = Space(255)
        res = GetPrivateProfileString("option", "changecolconv", "", tmp, 255, Filenameini)
        If Strings.Left(tmp, res) = "yes" Then
            Me.SSCheck7.Checked = True
        End If
        Me.SSCheck10.Visible = True
        tmp = Space(255)
        res = GetPrivateProfileString("option", "affichenonconv", "", tmp, 255, Filenameini)
        If Strings.Left(tmp, res) = "yes" Then
            Me.SSCheck10.Checked = True
        End If
        tmp = Space(255)
        res = GetPrivateProfileString("option", "colorconv", "", tmp, 255, Filenameini)
        tmp = Strings.Left(tmp, res)
        If tmp <> "" Then
            Me.SSPanel4.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(tmp))
        End If

        ' SSCheck13 reflects g_archisupp, not the file.
        If g_archisupp <> 0 Then
            Me.SSCheck13.Checked = True
        Else
            Me.SSCheck13.Checked = False
        End If

        'initialisation des valeurs
        'telephones supplementaires

        For i As Object = 0 To 7
            tmp = Space(255)
            ' Str puts a leading space before a positive number, which Trim removes, giving keys
            ' libtelsup0 to libtelsup7 and inftelsup0 to inftelsup7. An empty value keeps the
            ' control's existing text.
            res = GetPrivateProfileString(appnameini, "libtelsup" & Trim(Str(i)), "", tmp,
                                          250, Filenameini)
            If Strings.Left(tmp, res) <> "" Then
                Me.Text_tel(i).Text = Strings.Left(tmp, res)
            End If

            tmp = Space(255)
            res = GetPrivateProfileString(appnameini, "inftelsup" & Trim(Str(i)), "", tmp,
                                          250, Filenameini)
            If Strings.Left(tmp, res) <> "" Then
                Me.Tooltip_tel(i).Text = Strings.Left(tmp, res)
            End If
        Next

        'autofocus
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "antefocus", "1", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        ' The default "1" checks the box. Only a stored value equal to zero, such as "0", unchecks
        ' it.
        If CDbl(tmp) = 0 Then
            Me.CheckAantefocus.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            Me.CheckAantefocus.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        ' From here until the switch back to "dossier", every read that passes appnameini uses the
        ' "option" section, including fileexport, sepaexport, listeexport and aftersave.
        appnameini = "option"
        For i As Object = 0 To 6
            tmp = Space(255)
            ' Concatenating the Object i gives the keys LibAnte0 to LibAnte6 with no space. An
            ' empty value falls back to the text box's Tag, which therefore holds the default
            ' label.
            cle$ = "LibAnte" & i
            res = GetPrivateProfileString(appnameini, cle$, "", tmp, 250, Filenameini)
            tmp = Strings.Left(tmp, res)
            If tmp <> "" Then
                Me.Text12(i).Text = tmp
            Else
                Me.Text12(i).Text = Me.Text12(i).Tag
            End If
        Next
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "option1", "", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        Me.Text13.Text = tmp

        'dernier dossier
        tmp = Space(255)
        ' This call names "dossier" directly, so the key is read from that section even though
        ' appnameini currently says "option".
        res = GetPrivateProfileString("dossier", "liblisteconf", "Praticiens associés aux soins       Spécialités", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        Me.Text5.Text = tmp

        'exportation fichier
        tmp = Space(255)
        ' When the key is absent, the default path is jusquainverse's result for varpathelp
        ' followed by listexport.txt.
        res = GetPrivateProfileString(appnameini, "fileexport", jusquainverse(varpathelp, "\") & "listexport.txt", tmp, 250, Filenameini)
        Me.text_export.Text = Strings.Left(tmp, res)
        Me.Label13.Visible = True
        Me.Bt_FileExport.Visible = True
        Me.text_export.Visible = True
        'separateur
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "sepaexport", "", tmp, 250, Filenameini)
        ' Only the first character of the stored separator is kept and res is not used, so a
        ' stored ";;" yields ";".
        Me.Text2.Text = Strings.Left(tmp, 1)
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "sepafexport", "~", tmp, 250, Filenameini)
        Me.Text3.Text = Strings.Left(tmp, res)

        'ordre des champs exporté
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "listeexport", "", tmp, 250, Filenameini)
        Me.Text4.Text = Strings.Left(tmp, res)
        ' An empty listeexport, whether missing or blank, is replaced by the full default field
        ' order, which ends with the eight extra phone fields telsup0 to telsup7.
        If Me.Text4.Text = "" Then
            Me.Text4.Text = "identifiant,titre,nom,prenom,adresse,cp,ville,tels,telD,telp,telsup0,telsup1,telsup2,telsup3,telsup4,telsup5,telsup6,telsup7"
        End If
        'modele liste
        res = GetPrivateProfileInt("dossier", "modeleliste", CInt("0"), Filenameini)
        ' Only a stored 1 selects the second list model. A 0, a missing key or any other value
        ' selects the first.
        If res = 1 Then
            Me.Option3.Item(1).Checked = True
        Else
            Me.Option3.Item(0).Checked = True
        End If

        tmp = Space(255)
        res = GetPrivateProfileString("option", "stylelist", "1", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        ' "stylelist" defaults to "1", so a missing key selects Combo9's second entry.
        If tmp = "1" Then
            Me.Combo9.SelectedIndex = 1
        Else
            Me.Combo9.SelectedIndex = 0
        End If

        'nom des champs imprimé
        tmp = Space(255)
        ' The default printed fields and the default tab positions read next have four entries
        ' each.
        res = GetPrivateProfileString("dossier", "listeprint", "nom,prenom,cp,ville", tmp, 250, Filenameini)
        Me.Text6.Text = Strings.Left(tmp, res)
        'tabilation des colonnes dans la liste
        tmp = Space(255)
        res = GetPrivateProfileString("dossier", "listeprinttab", "0,50,100,150", tmp, 250, Filenameini)
        Me.Text7.Text = Strings.Left(tmp, res)

        '----note____________________________________________
        'export ini de la fenêtre note
        tmp = Space(255)
        ' Unlike the other reads, res is ignored here. The padding is trimmed and then the last
        ' remaining character is cut off before the numeric test. Combo3 starts at index 5 and
        ' changes only when what is left is numeric.
        res = GetPrivateProfileString(appnameini, "aftersave", "5", tmp, 250, Filenameini)
        tmp = Trim(tmp)
        tmp = Strings.Left(tmp, Len(tmp) - 1)

        Me.Combo3.SelectedIndex = 5
        If IsNumeric(tmp) Then Me.Combo3.SelectedIndex = tmp

        ' Back to "dossier" for the new-record defaults and the recent-records settings.
        appnameini = "dossier"

        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "newsexman", "yes", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        ' Text values are tested before numeric codes. "not" and 0 both select Option0, "yes" and
        ' 1 select Option1, and "no" and 2 select Option2. Only the code 3 reaches Option3I. For
        ' example, "2" matches none of the three words and lands on Case 2.
        Select Case tmp
            Case "yes"
                Me.Option1.Checked = True
            Case "no"
                Me.Option2.Checked = True
            Case "not"
                Me.Option0.Checked = True
            Case 0
                Me.Option0.Checked = True
            Case 1
                Me.Option1.Checked = True
            Case 2
                Me.Option2.Checked = True
            Case 3
                Me.Option3I.Checked = True
        End Select

        ' loadcombotitre runs before the saved title, "Madame" by default, is written into
        ' ComboTitre.Text.
        Call loadcombotitre()
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "newtitre", "Madame", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        Me.ComboTitre.Text = tmp

        SSCheckder.Visible = True
        Labelder.Item(0).Visible = True
        Labelder.Item(1).Visible = True
        Comboder.Visible = True
        ' Adds the counts 5 through 30 as choices. The stored derdossierA value, default 5, is
        ' then assigned as text rather than chosen by index.
        For i As Object = 5 To 30
            Comboder.Items.Add(i)
        Next
        res = GetPrivateProfileInt("dossier", "derdossierA", 5, Filenameini)
        Comboder.Text = res
        res = GetPrivateProfileInt("dossier", "dersave", 0, Filenameini)
        If res = 1 Then
            Me.SSCheckder.Checked = True
        Else
            Me.SSCheckder.Checked = False
        End If
        Me.SSCheckAcc.Visible = True
        res = GetPrivateProfileInt("dossier", "deracc", 0, Filenameini)
        If res = 1 Then
            Me.SSCheckAcc.Checked = True
        Else
            Me.SSCheckAcc.Checked = False
        End If

        ' Switches to "option" for the list-column, list and movement keys that follow, up to the
        ' av keys.
        appnameini = "option"
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "listecol3", "dnaiss", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        ' Compares the stored column name against resource strings. The resource order does not
        ' follow the index order, for example 344 gives index 5. Anything unmatched, including the
        ' default "dnaiss" when no resource equals it, selects index 0.
        Select Case tmp
            Case FlashScreen.ChargerRessource(347)
                Me.Combo4.SelectedIndex = 0
            Case FlashScreen.ChargerRessource(343)
                Me.Combo4.SelectedIndex = 1
            Case FlashScreen.ChargerRessource(344)
                Me.Combo4.SelectedIndex = 5
            Case FlashScreen.ChargerRessource(348)
                Me.Combo4.SelectedIndex = 2
            Case FlashScreen.ChargerRessource(346)
                Me.Combo4.SelectedIndex = 3
            Case FlashScreen.ChargerRessource(345)
                Me.Combo4.SelectedIndex = 4
            Case Else
                Me.Combo4.SelectedIndex = 0
        End Select

        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "liste", "*", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        ' A missing key gives "*". A stored empty value leaves Text15 as it was.
        If tmp <> "" Then Me.Text15.Text = tmp
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "tmpmovelist", "400", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        ' tmpmovelist falls back to "400" both when the key is missing and when it is stored
        ' empty.
        If tmp <> "" Then
            Me.Text28.Text = tmp
        Else
            Me.Text28.Text = "400"
        End If

        Me.SSCheckColorItem.Visible = True

        ' Any nonzero listecolor checks this box, unlike the Rnom keys below, which need exactly
        ' 1. A stored 2 would check SSCheckColorItem but leave SSCheck_Rnomjf unchecked.
        Me.SSCheckColorItem.Checked = (GetPrivateProfileInt("dossier", "listecolor", 0, Filenameini) <> 0)
        Me.Label_Rnom.Visible = True
        res = GetPrivateProfileInt("option", "Rnomjf", 0, Filenameini)
        If res = 1 Then
            Me.SSCheck_Rnomjf.Checked = True
        Else
            Me.SSCheck_Rnomjf.Checked = False
        End If
        res = GetPrivateProfileInt("option", "Rnomassu", 0, Filenameini)
        If res = 1 Then
            Me.SSCheck_Rnomassu.Checked = True
        Else
            Me.SSCheck_Rnomassu.Checked = False
        End If
        ' Rnomprenom defaults to 1, so SSCheck_NP starts checked when the key is missing, unlike
        ' the two keys above.
        res = GetPrivateProfileInt("option", "Rnomprenom", 1, Filenameini)
        If res = 1 Then
            Me.SSCheck_NP.Checked = True
        Else
            Me.SSCheck_NP.Checked = False
        End If
        '_______________________________________________________
        res = GetPrivateProfileInt("dossier", "pasprepasqlaccents", 0, Filenameini)
        ' The logic is inverted here: a pasprepasqlaccents value of 0, or a missing key, checks
        ' SSCheck_Accent, and any other value unchecks it.
        If res = 0 Then
            Me.SSCheck_Accent.Checked = True
        Else
            Me.SSCheck_Accent.Checked = False
        End If


        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "nbrmovelist", "2", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        ' The stored count is 1-based and the index is 0-based, so the default "2" selects index 1
        ' and "3" selects index 2. AndAlso keeps an empty string from reaching the numeric
        ' comparison with 0. Both an empty value and "0" select index 0.
        If tmp <> "" AndAlso tmp <> 0 Then
            Me.Combo18.SelectedIndex = CDbl(tmp) - 1
        Else
            Me.Combo18.SelectedIndex = 0
        End If

        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "recherche2", "no", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        If tmp = "yes" Then
            Me.SSCheck6.Checked = True
        Else
            Me.SSCheck6.Checked = False
        End If

        tmp = Space(255)
        ' formatTEL defaults to "1", so CB_formaTEL starts checked when the key is missing. Only
        ' the exact text "1" keeps it checked.
        res = GetPrivateProfileString("option", "formatTEL", "1", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        If tmp = "1" Then
            Me.CB_formaTEL.Checked = True
        Else
            Me.CB_formaTEL.Checked = False
        End If


        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "suiviliste", "no", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        If tmp = "yes" Then
            Me.SSCheckSuivi.Checked = True
        Else
            Me.SSCheckSuivi.Checked = False
        End If

        Me.SSCheckAltColorList.Visible = True
        tmp = Space(255)
        ' Like the convention flags, only "yes" checks this box, and nothing here unchecks it.
        res = GetPrivateProfileString(appnameini, "altcolorlist", "no", tmp, 250, Filenameini)
        tmp = Strings.Left(tmp, res)
        If tmp = "yes" Then
            Me.SSCheckAltColorList.Checked = True
        End If

        tmp = Space(255)
        ' RGB returns an integer in the same OLE layout that FromOle expects, so the defaults
        ' round-trip. For example, RGB(255, 255, 192) becomes "12648447", which FromOle turns back
        ' into red 255, green 255, blue 192.
        res = GetPrivateProfileString(appnameini, "colorlist1", RGB(255, 255, 255), tmp, 255, Filenameini)
        tmp = Strings.Left(tmp, res)
        If tmp <> "" Then
            Me.SSPanelcolorlist_1.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(tmp))
        End If
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "colorlist2", RGB(255, 255, 192), tmp, 255, Filenameini)
        tmp = Strings.Left(tmp, res)
        If tmp <> "" Then
            Me.SSPanelcolorlist_2.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(tmp))
        End If

        ' The seven av keys are compared as text and default to "1". Any stored value other than
        ' "0", including a missing key or "00", checks the matching box.
        appnameini = "dossier"
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "av0", "1", tmp, 250, Filenameini)
        If Strings.Left(tmp, res) <> "0" Then
            Me._SSCheck2_0.Checked = True
        Else
            Me._SSCheck2_0.Checked = False
        End If

        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "av1", "1", tmp, 250, Filenameini)
        If Strings.Left(tmp, res) <> "0" Then
            Me._SSCheck2_1.Checked = True
        Else
            Me._SSCheck2_1.Checked = False
        End If
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "av2", "1", tmp, 250, Filenameini)
        If Strings.Left(tmp, res) <> "0" Then
            Me._SSCheck2_2.Checked = True
        Else
            Me._SSCheck2_2.Checked = False
        End If
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "av3", "1", tmp, 250, Filenameini)
        If Strings.Left(tmp, res) <> "0" Then
            Me._SSCheck2_3.Checked = True
        Else
            Me._SSCheck2_3.Checked = False
        End If
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "av4", "1", tmp, 250, Filenameini)
        If Strings.Left(tmp, res) <> "0" Then
            Me._SSCheck2_4.Checked = True
        Else
            Me._SSCheck2_4.Checked = False
        End If
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "av5", "1", tmp, 250, Filenameini)
        If Strings.Left(tmp, res) <> "0" Then
            Me._SSCheck2_5.Checked = True
        Else
            Me._SSCheck2_5.Checked = False
        End If
        tmp = Space(255)
        res = GetPrivateProfileString(appnameini, "av6", "1", tmp, 250, Filenameini)
        If Strings.Left(tmp, res) <> "0" Then
            Me._SSCheck2_6.Checked = True
        Else
            Me._SSCheck2_6.Checked = False
        End If

        Me.Checkrester.Visible = True
        ' Only a stored 1 checks Checkrester, so a missing key leaves it unchecked.
        res = GetPrivateProfileInt(appnameini, "standante", CInt("0"), Filenameini)
        If res = 1 Then
            Me.Checkrester.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.Checkrester.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' These three text boxes and the two check boxes below are filled from variables already
        ' in memory rather than from the file.
        Me.Text34.Text = varcoche
        Me.Text35.Text = varlcoche
        Me.Text1.Text = varmecoche

        ' Any nonzero flag value checks the box.
        Me.SSCheck4.Checked = (g_ordre_coche <> 0)
        Me.SSCheck5.Checked = (g_date_coche <> 0)

        btOK.Tag = False

        ' Matches the tab control's background to the form.
        Me.SSTab3.BackColor = Me.BackColor
        '---------------------------------------------
        'Mise à jour automatique VSM
        cbFreqVSM.SelectedIndex = getFreqMajIndex(GetPrivateProfileInt("options", "freqMajAutoVSM", 0, tcecini))
        cbPatientsVSM.SelectedIndex = GetPrivateProfileInt("options", "freqMajAutoVSMPatients", 0, tcecini)
        cbAffMajAutoVSM.SelectedIndex = GetPrivateProfileInt("options", "affMajAutoVSMPatients", 0, tcecini)
        'réglage liste
        Dim listeansi As String
        ' The category list gets a larger buffer: 511 characters, with 510 offered, cut to the x
        ' characters returned.
        Dim outtxt As String = Space(511)
        x = GetPrivateProfileString("options", "categoriesMajVSM", "", outtxt, 510, tcecini)
        listeansi = Strings.Left(outtxt, x)
        Dim aryText = listeansi.Split(","c)

        ' Clearing first stops nodes from an earlier load from piling up alongside the new ones.
        Liste.Nodes.Clear()

        ' Each comma-separated entry is trimmed, and empty ones, such as the one after a trailing
        ' comma, are skipped.
        For i As Object = 0 To aryText.Length - 1
            Dim j As String = Trim(aryText(i))
            If j.Length = 0 Then Continue For
            ' A code without a dot and longer than three characters gets a dot after the third, so
            ' "E1190" becomes "E11.90", while "A01" and "A01.2" stay as they are. The node key is
            ' the code, and its text is what getCIMLibelleFromCode returns for it.
            If Not j.Contains(".") And j.Length > 3 Then
                j = Mid(j, 1, 3) & "." & Mid(j, 4, Len(j) - 3)
            End If
            Liste.Nodes.Add(j, getCIMLibelleFromCode(j))
        Next

        outtxt = Space(511)
        ' Only a stored 1 checks cbProtocole. Any other value, or a missing key, unchecks it.
        cbProtocole.Checked = IIf(GetPrivateProfileInt("options", "ProtocoleMajVSM", 0, tcecini) = 1, True, False)
        '---------------------------------------------
        Exit Sub
        Resume Next
    End Sub

#End Region

End Class
