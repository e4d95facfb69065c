' Support routines for the patient-file screen Form2. They fill the prescriber combo from the
' confrere table, clear the patient form, and switch menus and toolbar buttons when the
' epidemiology screen closes. They also add search-criteria rows to Grid2 and restore list column
' widths from the ini file. LoadCombomedtrait opens the shared recordset mycombomedtrait and calls
' getLibelleComboConfrere on each row, so the label always comes from that recordset's current
' row. The combo items and myarraymedtrait are filled in step, so a combo index gives the matching
' identconfrere. etoufin reads the global vargrid2modif to choose between appending and editing a
' row, and resets it to 0 each time.
#Region "Imports"

Imports System.Runtime.InteropServices

#End Region

Partial Module Divers

    'fonctions utilisées pour le combo de formation
    '---------------------------------------------
    Public Function getLibelleComboConfrere(ByVal rs As DAO.Recordset)
        ' Builds the combo label from the current row of mycombomedtrait as "nom prenom", padded
        ' with spaces to 25 characters, then " ->  " and the specialty. A null nom gives an empty
        ' label even when the other fields are filled.
        Dim i As Short
        Dim Temp_LibelleCombo As String

        If Not (IsDBNull(mycombomedtrait.Fields("nom").Value)) Then
            Temp_LibelleCombo = Trim(CType(mycombomedtrait.Fields("nom").Value, String))

            If Not (IsDBNull(mycombomedtrait.Fields("prenom").Value)) Then
                ' The prenom is added only when nom is present, because the whole label sits
                ' inside the nom test.
                Temp_LibelleCombo = Trim(mycombomedtrait.Fields("nom").Value) & " " & Trim(mycombomedtrait.Fields("prenom").Value)
            End If
            If Not (IsDBNull(mycombomedtrait.Fields("specialite").Value)) Then
                ' Padding lines up the specialty column. An 11-character name gets 14 spaces. A
                ' name of 25 characters or more gets none, so its arrow shifts right.
                i = CShort(Len(Temp_LibelleCombo))
                If i < 25 Then
                    Temp_LibelleCombo = Temp_LibelleCombo & New String(" "c, 25 - i)
                End If
                Temp_LibelleCombo = Temp_LibelleCombo & " ->  " & Trim(mycombomedtrait.Fields("specialite").Value)
            End If
        Else
            Temp_LibelleCombo = ""
        End If
        getLibelleComboConfrere = Temp_LibelleCombo
    End Function

    ''' <summary>
    ''' Loads every confrere, joined to its specialty and sorted by name then first name, into
    ''' Form2.Combomedtrait. It keeps myarraymedtrait aligned so that myarraymedtrait(n) is the
    ''' identconfrere of combo item n.
    ''' </summary>
    Public Sub LoadCombomedtrait()
        Dim i As Integer
        With Form2
            .Combomedtrait.Items.Clear()
            .Combomedtrait.BeginUpdate()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Msg = "select DISTINCTROW confrere.* , specialites.specialite from confrere left JOIN specialites ON confrere.identspe = specialites.identspe order by confrere.nom, confrere.prenom"
            mycombomedtrait = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions) ' DAO
            ' With no rows, the recordset is closed and the combo is left cleared. The method
            ' returns before myarraymedtrait is touched.
            If mycombomedtrait.BOF And mycombomedtrait.EOF Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                mycombomedtrait.Close()
                .Combomedtrait.EndUpdate()
                Exit Sub
            End If
            myarraymedtrait = Nothing
            ' A DAO dynaset only counts the records it has visited, so MoveLast is needed before
            ' RecordCount gives the full total used to size the array.
            mycombomedtrait.MoveLast()
            i = mycombomedtrait.RecordCount
            ReDim myarraymedtrait(i - 1)
            Dim Temp_Libelle As String
            mycombomedtrait.MoveFirst()
            i = 0
            ' An error while reading a row ends the loop silently. Only the rows already read stay
            ' in the combo and the array, and the recordset is still closed below.
            Try
                Do Until mycombomedtrait.EOF
                    myarraymedtrait(i) = Trim(mycombomedtrait.Fields("identconfrere").Value)
                    Temp_Libelle = CStr(getLibelleComboConfrere(mycombomedtrait))
                    .Combomedtrait.Items.Add(Temp_Libelle)
                    i = i + 1
                    mycombomedtrait.MoveNext()
                Loop
            Catch ex As Exception
            End Try
            mycombomedtrait.Close()
            ' Resets vkeycombo and leaves the combo with no selection, so the user has to choose a
            ' confrere.
            vkeycombo = 0
            .Combomedtrait.EndUpdate()
            .Combomedtrait.SelectedIndex = -1
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End With
    End Sub

    ''' <summary>
    ''' Gives each of the four SSTab1 pages its own fixed background color.
    ''' </summary>
    Public Sub colorassu()
        ' on change la couleur du fond defini par ASSUPlus
        With Form2
            ._SSTab1_TabPage0.BackColor = Color.Transparent
            ._SSTab1_TabPage1.BackColor = Color.PaleVioletRed
            ._SSTab1_TabPage2.BackColor = Color.SeaGreen
            ._SSTab1_TabPage3.BackColor = Color.CornflowerBlue
        End With
    End Sub

    ''' <summary>
    ''' Restores Form2's window state. It becomes Normal when g_form_max is set, otherwise it takes
    ''' the state saved in g_form2ws.
    ''' </summary>
    Public Sub closeform()

        '------------------
        ' suite clic sur BT_quitter_form de frmform2
        'efface le formulaire d'initialisation
        'et si mode fullscreen, on met la fenêtre en mode normal
        If g_form_max Then
            Form2.WindowState = System.Windows.Forms.FormWindowState.Normal
        Else
            Form2.WindowState = g_form2ws
        End If

    End Sub

    ''' <summary>
    ''' The virtual list size of ListViewVirtualMode decides whether the patient-related toolbar
    ''' buttons, screen menus and list/export buttons are turned on or off. An empty list disables
    ''' them all, any other size enables them.
    ''' </summary>
    Public Sub closepidemiologie()
        'suite clic sur BT_quitter de frmepidemiologie pour tous modes

        '--------------------
        If Form2.ListViewVirtualMode.VirtualListSize = 0 Then
            Form2.BTok.Enabled = False
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "consult,bio,ordo,certif,courrier,cro,corres,compta", False)
            'met à droite dans la fenetre principale du VB
            MDIForm1._menuecran_0.Enabled = False
            MDIForm1._menuecran_1.Enabled = False
            MDIForm1._menuecran_2.Enabled = False
            MDIForm1._menuecran_3.Enabled = False
            MDIForm1._menuecran_4.Enabled = False
            MDIForm1._menuecran_5.Enabled = False
            MDIForm1._menuecran_9.Enabled = False
            MDIForm1._menuecran_11.Enabled = False
            Form2.Bt_imprimerliste.Enabled = False
            Form2.Bt_exporterliste.Enabled = False
            Form2.Bt_exporterdossier.Enabled = False
        Else
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "consult,bio,ordo,certif,courrier,cro,corres,compta", True)
            MDIForm1._menuecran_11.Enabled = True
            Form2.BTok.Enabled = True
            Form2.Bt_imprimerliste.Enabled = True
            Form2.Bt_exporterliste.Enabled = True
            Form2.Bt_exporterdossier.Enabled = True
            MDIForm1._menuecran_0.Enabled = True
            MDIForm1._menuecran_1.Enabled = True
            MDIForm1._menuecran_2.Enabled = True
            MDIForm1._menuecran_3.Enabled = True
            MDIForm1._menuecran_4.Enabled = True
            MDIForm1._menuecran_5.Enabled = True
            MDIForm1._menuecran_9.Enabled = True
        End If

        ' These steps run in both cases: the check buttons, column layout, search toolbar buttons
        ' and main menus are always turned back on after the branch.
        Call enabledbtcoche(True)

        Call Choix_Column_TLP0(False, True, False, True)

        'enabled la toolbar du vbfis
        Call TSB_Button_enabled(MDIForm1.ToolStrip1, "nouveau,fichec,decocher,cocher,recherche", True)
        'MENU principal
        MDIForm1._menuecran_8.Enabled = True
        MDIForm1._menufichier_0.Enabled = True

        'on remet le bon titre de la forme
        Form2.Button1.Visible = True
        Form2.Button2.Visible = True
        ' Resource 328 is the normal Form2 title. The MDI caption repeats it only in maximized
        ' mode, matching the format used in listevide.
        Form2.Text = FlashScreen.ChargerRessource(328)
        If g_form_max Then MDIForm1.Text = g_MDI_titre & " - [" & Form2.Text & "]"

        If MDIForm1.Statusbar1.Visible Then MDIForm1.ToolStripStatusSexe.Text = ""

    End Sub

    ''' <summary>
    ''' Returns the next code in a fixed cycle: &amp;H80000008 gives &amp;HFF, &amp;HFF gives
    ''' &amp;H8000, &amp;H8000 gives &amp;HC00000, and any other value, &amp;HC00000 included, goes
    ''' back to &amp;H80000008.
    ''' </summary>
    Public Function Colorfield(ByVal color)
        'remplacement de GetSysColor par code simple couleur, ne surtout pas oublier
        'de modifier les variables globales
        '------------------------------------
        If color = &H80000008 Then
            Colorfield = &HFF
        ElseIf color = &HFF Then
            Colorfield = &H8000
        ElseIf color = &H8000 Then
            Colorfield = &HC00000
        Else
            Colorfield = &H80000008
        End If
    End Function

    ' ********************************************************************************************************
    '   ajoute une ligne au grid2 d'après un appel de la fonction remplacement des colonnes
    '   on entre le paramètre critère
    '   on a le champ et le critère inserer dans grid2 et dans ls critère
    '   afichage de la liste des critère le dblclic sur la cellule permet de supprimer une ligne
    '   et la cellule I contient le critère sous forme sql pour generer la requete
    ' ********************************************************************************************************
    Public Sub etoufin(ByVal vbt As String)
        ' Adds or updates one criterion row in Grid2: field, operator, value and link. vbt is the
        ' link word chosen by the caller.
        Dim champ, operateur, valeur, lien As String
        Dim element As Object
        Dim parentheses As String
        Dim ajouter As Boolean
        Dim indice As Integer
        indice = 0
        champ = ""
        operateur = ""
        valeur = ""
        lien = ""
        parentheses = ""
        ajouter = False
        ' With an empty grid a row is always appended. Otherwise the focused row is the default
        ' target, so Grid2 must have a focused item.
        If Form2.Grid2.Items.Count > 0 Then
            indice = Form2.Grid2.FocusedItem.Index
        Else
            ajouter = True
        End If

        ' When the first column of TLP0 is collapsed to zero width, nothing is changed.
        If Form2.TLP0.ColumnStyles(0).Width = 0 Then Exit Sub
        'on recalcule la largeur des colonnes pour un affichage dynamique.
        Form2.Grid2.Columns(0).Width = CInt(Form2.Grid2.Width / 2.5)
        Form2.Grid2.Columns(1).Width = CInt(Form2.Grid2.Width / 5.2)
        Form2.Grid2.Columns(2).Width = CInt(Form2.Grid2.Width / 3.7)
        Form2.Grid2.Columns(3).Width = CInt(Form2.Grid2.Width / 8.4)

        ' In add mode, the last row's link decides the action. A link starting "Ou" or "Et" leaves
        ' room for a new row, so one is appended. "Fin", or any other link, means the row at
        ' indice is overwritten.
        If vargrid2modif = 0 Then
            'on ajoute une ligne au grid2
            'on le fait avant de vérifier si on doit mettre ou
            'enlever, ou , et
            'on verifie si le number line est plein
            'si c'est le cas ajouter une ligne si non existance du line deja
            If Form2.Grid2.Items.Count > 0 Then
                parentheses = Trim(Form2.Grid2.Items(Form2.Grid2.Items.Count - 1).SubItems(3).Text)
                'on verifie si c'est fin
                If Left(parentheses, 3) = "Fin" Then ajouter = False
                If Left(parentheses, 2) = "Ou" Or Left(parentheses, 2) = "Et" Then ajouter = True
            End If
        Else
            If Form2.Grid2.Items.Count > 0 Then indice = Form2.Grid2.FocusedItem.Index
            ' In modify mode, choosing "Fin" in Combo5 moves the target to the last row.
            If Form2.Combo5.Text = "Fin" Then
                indice = Form2.Grid2.Items.Count - 1
            End If
        End If
        'on doit calculer si il ny a pas de parentheses
        parentheses = ""
        If Form2.Grid2.Items.Count > 0 Then
            ' Copies the leading "-(-" markers of the target row onto the new field. For example,
            ' "-(--(-Age" gives the prefix "-(--(-", which is then put before the Combo1 text.
            element = Trim(Form2.Grid2.Items.Item(indice).SubItems(0).Text)
            Do While Left(Trim(element), 3) = "-(-"
                element = Right(Trim(element), Len(Trim(element)) - 3)
                parentheses = "-(-" & parentheses
            Loop
        End If
        element = parentheses & Trim(Form2.Combo1.Text)
        champ = CStr(element)
        If Form2.Checknot.Checked Then
            operateur = "Pas " & Trim(Form2.Combo2.Text)
        Else
            operateur = Trim(Form2.Combo2.Text)
        End If

        valeur = Trim(Form2.critere.Text)
        'on doit calculer si il ny a pas de parentheses
        parentheses = ""
        If Form2.Grid2.Items.Count > 0 Then
            ' Likewise, the leading "-)-" markers of the target row's link are kept. A link
            ' "-)-Et" with vbt "Ou" becomes "-)-Ou".
            element = Trim(Form2.Grid2.Items.Item(indice).SubItems(3).Text)
            Do While Left(Trim(element), 3) = "-)-"
                element = Right(Trim(element), Len(Trim(element)) - 3)
                parentheses = parentheses & "-)-"
            Loop
        End If
        vbt = parentheses & vbt
        lien = Trim(vbt)
        ' Clears the modify flag and the criterion text box so the next call starts in add mode.
        vargrid2modif = 0
        Form2.critere.Text = ""
        If ajouter Then
            element = Form2.Grid2.Items.Add(champ)
            element.SubItems.add(operateur)
            element.SubItems.add(valeur)
            element.SubItems.add(lien)
        Else
            'sinon on change seulement les cellules de donner
            Form2.Grid2.Items(indice).SubItems(0).Text = champ
            Form2.Grid2.Items(indice).SubItems(1).Text = operateur
            Form2.Grid2.Items(indice).SubItems(2).Text = valeur
            Form2.Grid2.Items(indice).SubItems(3).Text = lien
        End If
        ' The last row takes focus even when another row was edited, so the next add-mode call
        ' uses the last row as indice.
        Form2.Grid2.Items(Form2.Grid2.Items.Count - 1).Focused = True
    End Sub

    ''' <summary>
    ''' Puts the patient form back to the no-patient state. It clears the identity, address,
    ''' social-security, INS, antecedent and option controls, and sets identgene to 0. It also
    ''' disables the links and export buttons and restores the default titles and status bar.
    ''' </summary>
    Public Sub listevide()

        With Form2

            .PictureBox_VSMIn.Visible = False
            .PictureBox_VSMIn.BackColor = Color.White
            .PictureBox_VSMOut.Visible = False
            Call vide_ico_ins_dmp()
            identgene = 0

            .ListView1.Items.Clear()
            .PictureBox_INS.Visible = False
            .Combogps.SelectedIndex = 0
            .numdossier.Text = ""
            .DatecreTP.Value = Now
            .DatecreTP.Value = Now
            .Asecu.Text = ""
            .Anom.Text = ""
            .Aprenom.Text = ""
            .Aadresse.Text = ""
            .Acp.Text = ""
            .ComboAville.Text = ""
            .datesitu.Text = ""
            .notesitu.Text = ""
            .Aclefsecu.Text = ""

            ._Option3_0.Checked = False
            ._Option3_1.Checked = False
            ._Option3_2.Checked = False
            ._Option3_3.Checked = False
            ._Option3_4.Checked = False

            ._Option4_0.Checked = False
            ._Option4_1.Checked = False

            ._Option5_0.Checked = False
            ._Option5_1.Checked = False
            ._Option5_2.Checked = False
            ._Option5_3.Checked = False
            ._Option5_4.Checked = False

            .Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
            .Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
            .notesitu.Visible = False
            .datesitu.Visible = False
            .Ldatesitu.Visible = False
            .Labelcoche.Text = ""
            .Labelcoche.Visible = False
            .nom.Text = ""
            .nomjf.Text = ""
            .Prenom.Text = ""
            .dnaiss.Text = ""

            .TextBox_prenoms.Text = ""
            .TextBox_prenom_utilise.Text = ""
            .TextBox_INS.Text = ""
            .TextBox_OID.Text = ""
            .TextBox_INSEE.Text = ""
            .Label_deces.Text = ""
            .Label_deces.Tag = ""
            .Label_deces.Visible = False

            .lnaiss.Text = ""
            .tel.Text = ""
            .telp.Text = ""
            .adresse.Text = ""
            .ville.Text = ""
            .CP.Text = ""
            .Combopro.Text = ""
            .divers.Text = ""

            .masculin.Checked = False
            .feminin.Checked = False
            .indetermine.Checked = False
            .Combo4.Text = ""
            .secu.Text = ""

            ' on vide les antecedents
            .antecedent.Text = ""
            .anteobste.Text = ""
            .antetrans.Text = ""
            .ante5.Text = ""
            .antechi.Text = ""
            .antefa.Text = ""
            .allergies.Text = ""
            .text2.Text = ""
            .text1.Text = ""
            .Text5.Text = ""
            .SSCheck_trans.Checked = False

            Form2.Panel_liens.Visible = False
            Form2.Bt_liens.Image = Form2.ImageList1.Images(3)

            Form2.Bt_liens.Enabled = False
            Form2.SSCheck_trans.Enabled = False


            ' Check3D1 is reset only when varoption1 is not empty.
            If varoption1 <> "" Then
                .Check3D1.Checked = False
            End If

            .ante5.Text = ""

            .Bt_imprimerliste.Enabled = False
            .Bt_exporterdossier.Enabled = False
            .Bt_exporterliste.Enabled = False

            Call clear_liste_icones(Form2.panel_new_liste)

            Form2.Text = FlashScreen.ChargerRessource(328)
            If g_form_max Then MDIForm1.Text = g_MDI_titre & " - [" & Form2.Text & "]"

            If MDIForm1.ToolStripStatusLabel3.Visible Then MDIForm1.ToolStripStatusLabel3.Text = ""
            MDIForm1.ToolStripStatusSexe.Text = ""
            MDIForm1.F.Visible = False
            MDIForm1.M.Visible = False

        End With

    End Sub

    Public Sub loadcompta()
        ' Starts or activates the accounting program named by vcomptaname at path vcomptapathexe.
        Call Function_Renamed.shellactivate(vcomptapathexe, vcomptaname, 0, 4)
    End Sub

    ''' <summary>
    ''' Applies the widths saved as a semicolon list under key l_KeyName in section l_appnameini of
    ''' Filenameini to the ListView columns, in order. It returns True when there is nothing to
    ''' apply or all columns were set.
    ''' </summary>
    Public Function loadsizecol(ByVal l_listview As ListView, ByVal l_appnameini As String, Optional ByVal l_KeyName As String = "LV_cols_width") As Boolean

        Dim I_taille_col As Integer
        Dim retour As Boolean

        Dim ts As Integer                   ' pour recuperer le résultat de GetPrivateProfileString
        Dim tab As String
        Dim result() As String
        Dim sizecol As Integer
        Dim SizeS As String


        tab = Space(255)
        retour = True
        'cas ou lon a pas cliqué sur le bouton sauvegarde de largeur colonne
        If GetPrivateProfileInt("option", "reinitsousecran", 0, Filenameini) = 1 Then
        Else
            ts = GetPrivateProfileString(l_appnameini, l_KeyName, 0, tab, 255, Filenameini)
            ' GetPrivateProfileString returns the number of characters copied, so the 255-space
            ' buffer is cut to that length. A missing or empty key leaves the columns as they are.
            tab = Left(tab, ts)
            If tab = "" Then Return retour
            SizeS = tab
            result = Split(SizeS, ";")

            Try

                For I_taille_col = 0 To l_listview.Columns.Count - 1
                    sizecol = l_listview.Columns(I_taille_col).Width
                    '*************On vérifie que le ini a bien les paramètre attendu !
                    l_listview.Columns(I_taille_col).Width = Val(result(I_taille_col))

                Next
            Catch ex As System.Exception
                ' Only the column that failed gets back the width stored in sizecol. Columns
                ' already set keep their new widths, and the result becomes False.
                Try
                    'on remet la colonne a sa valeur de defaut
                    l_listview.Columns(I_taille_col).Width = sizecol
                Catch ex1 As System.Exception
                    'pas maitrise
                End Try
                retour = False
            End Try
        End If
        Return retour

    End Function

    ''' <summary>
    ''' Works like loadsizecol, but for DataGridView columns. It uses the same ini keys, the same
    ''' way of handling a short list, and the same return value.
    ''' </summary>
    Public Function loadsizecol_datagrid(ByVal l_listview As DataGridView, ByVal l_appnameini As String, Optional ByVal l_KeyName As String = "LV_cols_width") As Boolean

        Dim I_taille_col As Integer
        Dim retour As Boolean

        Dim ts As Integer                   ' pour recuperer le résultat de GetPrivateProfileString
        Dim tab As String
        Dim result() As String
        Dim sizecol As Integer
        Dim SizeS As String


        tab = Space(255)
        retour = True
        'cas ou lon a pas cliqué sur le bouton sauvegarde de largeur colonne
        If GetPrivateProfileInt("option", "reinitsousecran", 0, Filenameini) = 1 Then
        Else
            ts = GetPrivateProfileString(l_appnameini, l_KeyName, 0, tab, 255, Filenameini)
            tab = Left(tab, ts)
            If tab = "" Then Return retour
            SizeS = tab
            result = Split(SizeS, ";")

            Try

                For I_taille_col = 0 To l_listview.Columns.Count - 1
                    sizecol = l_listview.Columns(I_taille_col).Width
                    '*************On vérifie que le ini a bien les paramètre attendu !
                    l_listview.Columns(I_taille_col).Width = Val(result(I_taille_col))

                Next
            Catch ex As System.Exception
                Try
                    'on remet la colonne a sa valeur de defaut
                    l_listview.Columns(I_taille_col).Width = sizecol
                Catch ex1 As System.Exception
                    'pas maitrise
                End Try
                retour = False
            End Try
        End If
        Return retour

    End Function

    ''' <summary>
    ''' Returns the text of resource l_num loaded through FlashScreen.ChargerRessource.
    ''' </summary>
    Public Function getRessource(ByVal l_num As Integer) As String
        getRessource = ""
        getRessource = FlashScreen.ChargerRessource(l_num)
    End Function

End Module
