' Sets up Form2 and the main MDI window for the epidemiological search screen, and holds a few
' display helpers used alongside it. openepidemiologie turns off patient-specific menus, buttons
' and panels, fills the criterion list (Combo1) and the operator list (Combo2), and empties the
' result grid. It then calls Choix_Column_TLP0 to show only the first and fourth layout columns,
' before Form2.Choix_row_TLP0_4. The other routines copy a new patient's identity into the
' insured-person fields, recolour control trees or the menu bars, and test whether a string looks
' like a class code. All state is shared through the global forms and the g_ flags.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Security.Cryptography

Partial Module Divers
    Public Sub openepidemiologie()

        ' The wait cursor covers the whole rebuild and is set back to the default only in the last
        ' statement.
        Cursor.Current = Cursors.WaitCursor

        Formcptabilisation.Close()
        Call vide_ico_ins_dmp()

        ' When g_listeag is set, the _ssCommand4_1 click handler runs first, so whatever it
        ' changes is in place before the controls below are reset.
        If g_listeag Then Form2._ssCommand4_1.PerformClick()
        ' Printing and exporting stay disabled because the result grid is cleared further down, so
        ' there is nothing to print or export yet.
        Form2.Bt_imprimerliste.Enabled = False
        Form2.Bt_exporterliste.Enabled = False
        Form2.Bt_exporterdossier.Enabled = False
        Form2.Listcol1.Visible = False 'normalement ces controles n'existent plus mais sécurité pour MDA
        Form2.Listcol3.Visible = False
        Form2.Button1.Visible = False
        Form2.Button2.Visible = False


        ' The title comes from resource 330. In maximised mode the MDI caption becomes the base
        ' title followed by " - [" plus that text plus "]".
        Form2.Text = FlashScreen.ChargerRessource(330)
        If g_form_max Then MDIForm1.Text = g_MDI_titre & " - [" & Form2.Text & "]"

        ' The sex indicator in the status bar is cleared only when the status bar is shown.
        If MDIForm1.Statusbar1.Visible Then MDIForm1.ToolStripStatusSexe.Text = ""

        MDIForm1._menufichier_0.Enabled = False ' creation patient
        MDIForm1._menuecran_8.Enabled = False ' test mails
        ' The list-mailing menu item replaces the single-mail item while this screen is active.
        MDIForm1.mdiform_instance.NouveauMailListeToolStripMenuItem.Visible = True
        MDIForm1.mdiform_instance.NouveauMailToolStripMenuItem.Visible = False

        ' Each patient-detail panel is hidden only if it is currently visible.
        If Form2.Panel_identite.Visible Then Form2.Panel_identite.Visible = False


        If Form2.Panel_Free.Visible Then Form2.Panel_Free.Visible = False

        If Form2.Panel_phone.Visible Then Form2.Panel_phone.Visible = False

        If Form2.Panel_liens.Visible Then Form2.Panel_liens.Visible = False

        enabledbtcoche(False)

        Form2.nombre.Text = ""


        ' Every toolbar button named in the comma-separated key list is disabled in one call.
        ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "consult,bio,ordo,certif,courrier,cro,corres,compta,recherche,nouveau", False)


        MDIForm1._menuecran_11.Enabled = False ' menu caméra


        ' A VirtualListSize of 0 removes every row from the virtual-mode list view.
        Form2.ListViewVirtualMode.VirtualListSize = 0 ' bug acces eco 03/2022
        MDIForm1._menuecran_9.Enabled = False ' menu activer un agenda


        ' The search controls take the colours of Grid2 so the search panel matches the result
        ' grid.
        Form2.Panelepi2.BackColor = Form2.BackColor
        Form2.Panel3D2.BackColor = Form2.BackColor
        Form2.Listrecherchetype.BackColor = Form2.Grid2.BackColor
        Form2.Listrecherchetype.ForeColor = Form2.Grid2.ForeColor
        Form2._Command_P_0.ForeColor = Form2.Grid2.ForeColor
        Form2._Command_P_1.ForeColor = Form2.Grid2.ForeColor

        ' The panel is placed at the form origin and brought in front of the other panels.
        Form2.Panelepi2.Left = 0
        Form2.Panelepi2.Top = 0

        Form2.Combo1.BackColor = Form2.Grid2.BackColor
        Form2.Combo2.BackColor = Form2.Grid2.BackColor

        Form2.Combo5.BackColor = Form2.Grid2.BackColor
        Form2.Combo6.BackColor = Form2.Grid2.BackColor
        Form2.Text3.BackColor = Form2.Grid2.BackColor
        Form2.critere.BackColor = Form2.Grid2.BackColor

        Form2.Panelepi2.Visible = True
        Form2.Panelepi2.BringToFront()


        ' The criterion list is rebuilt on every call. BeginUpdate and EndUpdate suspend
        ' repainting while the items are added.
        Form2.Combo1.Items.Clear()
        Form2.Combo1.BeginUpdate()
        Form2.Combo1.Items.Add("Antécédents structurés")
        Form2.Combo1.Items.Add("Adresse")
        Form2.Combo1.Items.Add("Age")
        Form2.Combo1.Items.Add("Allaitement")
        Form2.Combo1.Items.Add("Autorisation trans. dossier")
        Form2.Combo1.Items.Add("Titre patient")
        Form2.Combo1.Items.Add("Prescription Ald")
        Form2.Combo1.Items.Add("Autres prothèses")
        Form2.Combo1.Items.Add("Code postal")
        Form2.Combo1.Items.Add("Consultant de diagnostic")
        Form2.Combo1.Items.Add("Commentaires")
        Form2.Combo1.Items.Add("Consultation")
        Form2.Combo1.Items.Add("Convention")
        Form2.Combo1.Items.Add("Convention avec")
        Form2.Combo1.Items.Add("Correspondance (titre)")
        Form2.Combo1.Items.Add("Correspondance (type)")
        Form2.Combo1.Items.Add("Courrier (titre)")
        Form2.Combo1.Items.Add("C.R.O (titre)")
        Form2.Combo1.Items.Add("Date de création")
        Form2.Combo1.Items.Add("Créatinèmie")
        Form2.Combo1.Items.Add("Date d'aménorrhée")
        Form2.Combo1.Items.Add("Date de consultation")
        Form2.Combo1.Items.Add("Date de courrier")
        Form2.Combo1.Items.Add("Date de correspondance")
        Form2.Combo1.Items.Add("Date de C.R.O")
        Form2.Combo1.Items.Add("Date de diagnostic")
        Form2.Combo1.Items.Add("Date de modification")
        Form2.Combo1.Items.Add("Date de naissance")
        Form2.Combo1.Items.Add("Date de prescription")
        ' The two treatment-date criteria appear only when modeHAS is on, so every later item sits
        ' at a different position in each mode.
        If modeHAS Then
            Form2.Combo1.Items.Add("Date de traitement début")
            Form2.Combo1.Items.Add("Date de traitement fin")

        End If

        Form2.Combo1.Items.Add("Diagnostic")
        Form2.Combo1.Items.Add("Groupe sanguin")
        Form2.Combo1.Items.Add("Insuffisance hépatique")
        Form2.Combo1.Items.Add("Lentilles")
        Form2.Combo1.Items.Add("Liens...")
        Form2.Combo1.Items.Add("Lieu de naissance")
        Form2.Combo1.Items.Add("Médecin traitant")
        Form2.Combo1.Items.Add("Motif de diagnostic")
        Form2.Combo1.Items.Add("Nom utilisé")
        Form2.Combo1.Items.Add("Nom de naissance")
        Form2.Combo1.Items.Add("N° de dossier")
        Form2.Combo1.Items.Add("N° de Téléphone D.")
        Form2.Combo1.Items.Add("N° de Téléphone Pro.")
        Form2.Combo1.Items.Add("N° de sécu")
        Form2.Combo1.Items.Add("N° d'ordonnance")
        Form2.Combo1.Items.Add("Poids")
        Form2.Combo1.Items.Add("Pouls")
        Form2.Combo1.Items.Add("Praticien associé")
        Form2.Combo1.Items.Add("Prénom (Pr.1)")
        Form2.Combo1.Items.Add("Prescription")
        ' The five extra prescription criteria are also added only in modeHAS.
        If modeHAS Then
            Form2.Combo1.Items.Add("Prescription classes ATC")
            Form2.Combo1.Items.Add("Prescription DC")
            Form2.Combo1.Items.Add("Prescription Motif de la ligne")
            Form2.Combo1.Items.Add("Prescription pathologie (par Libellé)")
            Form2.Combo1.Items.Add("Prescription pathologie (par Code)")

        End If

        Form2.Combo1.Items.Add("Profession")
        Form2.Combo1.Items.Add("Prothèse dentaire")
        Form2.Combo1.Items.Add("Rang gémellaire")
        Form2.Combo1.Items.Add("Sexe")
        Form2.Combo1.Items.Add("Statut VSM")

        Form2.Combo1.Items.Add("Prénom utilisé")
        Form2.Combo1.Items.Add("Prénoms de naissance")
        Form2.Combo1.Items.Add("N° Matricule INS")
        Form2.Combo1.Items.Add("Code lieu de naissance")
        Form2.Combo1.Items.Add("Taille")
        Form2.Combo1.Items.Add("Tension A. Max.")
        Form2.Combo1.Items.Add("Tension A. Min.")
        Form2.Combo1.Items.Add("Traitement longue durée")
        Form2.Combo1.Items.Add("Ville")
        Dim i As Object
        ' Seven user-defined slots, 0 to 6, are checked. Empty ones are skipped, so the length of
        ' the list depends on configuration.
        For i = 0 To 6
            If varcomboante(i) <> "" Then Form2.Combo1.Items.Add(varcomboante(i))
        Next
        ' Each of the eight phone labels whose caption is not empty becomes a criterion under that
        ' caption.
        If Form2._Label_phone_0.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_phone_0.Text)
        If Form2._Label_phone_1.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_phone_1.Text)
        If Form2._Label_phone_2.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_phone_2.Text)
        If Form2._Label_phone_3.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_phone_3.Text)
        If Form2._Label_phone_4.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_phone_4.Text)
        If Form2._Label_phone_5.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_phone_5.Text)
        If Form2._Label_phone_6.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_phone_6.Text)
        If Form2._Label_phone_7.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_phone_7.Text)
        Form2.Combo1.Items.Add("Tous téléphones")
        Form2.Combo1.Items.Add("Date de décès")
        Form2.Combo1.Items.Add("Toujours ALD")
        ' The three free-field labels are added the same way, by caption, only when they have one.
        If Form2._Label_free_0.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_free_0.Text)
        If Form2._Label_free_1.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_free_1.Text)
        If Form2._Label_free_2.Text <> "" Then Form2.Combo1.Items.Add(Form2._Label_free_2.Text)

        Form2.Combo1.EndUpdate()

        ' The font is set bold only when vstyletext is on and g_police_resize is off; in every
        ' other case it is regular.
        loadrecherchetype("*")
        If vstyletext And Not g_police_resize Then
            Form2.Listrecherchetype.Font = New Font(Form2.Listrecherchetype.Font, FontStyle.Bold)
        Else
            Form2.Listrecherchetype.Font = New Font(Form2.Listrecherchetype.Font, FontStyle.Regular)
        End If

        ' "vide" is an emptiness test rather than a comparison. "Contient" comes first and is the
        ' default operator.
        Form2.Combo2.Items.Clear()
        Form2.Combo2.Items.Add("Contient")
        Form2.Combo2.Items.Add("=")
        Form2.Combo2.Items.Add("<>")
        Form2.Combo2.Items.Add(">")
        Form2.Combo2.Items.Add("<")
        Form2.Combo2.Items.Add(">=")
        Form2.Combo2.Items.Add("<=")
        Form2.Combo2.Items.Add("vide")
        Form2.Combo2.SelectedIndex = 0

        ' Setting SelectedIndex raises the combo's selection-changed event, so any handler runs
        ' with "Antécédents structurés" as the initial criterion.
        Form2.Combo1.SelectedIndex = 0

        ' Combo5 must already hold at least one item; otherwise setting index 0 throws.
        Form2.Combo5.SelectedIndex = 0 ' liste des utilisateurs dans le module de recherche

        Form2.Grid2.Items.Clear()


        Form2.btsave.Enabled = False

        ' Only columns one and four are shown. The column layout is set before the row layout.
        Choix_Column_TLP0(True, False, False, True)
        Call Form2.Choix_row_TLP0_4(False, False, False, True, True, True, True)


        Form2.btrechconf.Width = Form2.Combo6.Width
        Form2.Checknot.Checked = False
        ' Clearing vargrid2modif and the negation box starts the search with no pending grid
        ' change and no negated criterion.
        vargrid2modif = 0
        Form2.Combo1.Focus()
        Form2.critere.Enabled = True

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does nothing unless both varnouveau and g_nouveautotal are true. The name copied is nomjf
    ''' when it is not empty, and nom otherwise.
    ''' </summary>
    Public Sub loadassu()
        If varnouveau And g_nouveautotal Then
            ' Age 0 is grouped with adults. For example, an age of 12 takes the else branch, while
            ' 0 or 18 takes this one.
            vage = ecartannee(Form2.dnaiss.Text)
            ' In the adult case the social security number and first name are copied as well. The
            ' address goes through replace_saut with an empty string before it is copied.
            If vage = 0 Or vage >= 18 Then
                Form2.Asecu.Text = Form2.secu.Text
                If Form2.nomjf.Text.Length > 0 Then
                    Form2.Anom.Text = Form2.nomjf.Text
                Else
                    Form2.Anom.Text = Form2.nom.Text
                End If
                Form2.Aprenom.Text = Form2.Prenom.Text
                Form2.Aadresse.Text = replace_saut(Form2.adresse.Text, "")
                Form2.Acp.Text = Form2.CP.Text
                Form2.ComboAville.Text = Form2.ville.Text
            Else
                If Form2.nomjf.Text.Length > 0 Then
                    Form2.Anom.Text = Form2.nomjf.Text
                Else
                    Form2.Anom.Text = Form2.nom.Text
                End If
                Form2.Aadresse.Text = replace_saut(Form2.adresse.Text, "")
                Form2.Acp.Text = Form2.CP.Text
                Form2.ComboAville.Text = Form2.ville.Text
            End If

        End If

    End Sub

    ''' <summary>
    ''' Recolours a control and then, recursively, every descendant, so one call on a container
    ''' covers the whole tree below it.
    ''' </summary>
    Public Sub ColorZoneSaisie_Into(l_control As Control, l_color_FD As Color, l_color_FT As Color, l_color_BFT As Color, l_color_U2 As Color, l_b As Boolean)

        If TypeOf l_control Is TextBox Or TypeOf l_control Is ListBox Or TypeOf l_control Is ListView Or TypeOf l_control Is TreeView Or TypeOf l_control Is RichTextBox Or TypeOf l_control Is ComboBox Then
            ' The background changes only when the green component is above 0. Pure black or pure
            ' red, where G is 0, leaves BackColor unchanged.
            If l_color_FD.G > 0 Then l_control.BackColor = l_color_FD
            l_control.ForeColor = l_color_FT
            ' Xor flips the bold bit, so bold text becomes regular and regular text becomes bold;
            ' calling twice with l_b True restores the original style.
            If l_b Then l_control.Font = New Font(l_control.Font, l_control.Font.Style Xor FontStyle.Bold)

        End If
        ' Labels take only the third colour, and their background is left as it is.
        If TypeOf l_control Is Label Then l_control.ForeColor = l_color_BFT

        For i As Integer = 0 To l_control.Controls.Count - 1
            ' Every colour argument, including l_color_U2, is passed down unchanged to each child.
            ColorZoneSaisie_Into(l_control.Controls(i), l_color_FD, l_color_FT, l_color_BFT, l_color_U2, l_b)
        Next
    End Sub
    ''' <summary>
    ''' Each flag c1 to c4 drives the matching column of TLP0 and its panel TLP0_n. A true flag
    ''' gives width 50 and shows the panel; a false flag gives width 0 and hides it.
    ''' </summary>
    Public Sub Choix_Column_TLP0(c1 As Boolean, c2 As Boolean, c3 As Boolean, c4 As Boolean)
        Form2.BackgroundImage = Nothing
        ' TLP0 is hidden while its widths change and shown again afterwards, so it lays out once
        ' at the end.
        Form2.TLP0.Visible = False
        Dim compteur_column_style As Integer
        For Each l_column As ColumnStyle In Form2.TLP0.ColumnStyles
            ' The counter follows the order of the column styles, so only the first four columns
            ' are affected and any further column is left alone.
            compteur_column_style += 1
            Select Case compteur_column_style
                Case 1
                    If c1 Then
                        ' Width and Visible are written only when they differ, which avoids
                        ' needless relayouts.
                        If l_column.Width <> 50 Then l_column.Width = 50
                        If Not Form2.TLP0_1.Visible Then Form2.TLP0_1.Visible = True
                    Else
                        If l_column.Width <> 0 Then l_column.Width = 0
                        If Form2.TLP0_1.Visible Then Form2.TLP0_1.Visible = False
                    End If
                Case 2
                    If c2 Then
                        If l_column.Width <> 50 Then l_column.Width = 50
                        If Not Form2.TLP0_2.Visible Then Form2.TLP0_2.Visible = True
                    Else
                        If l_column.Width <> 0 Then l_column.Width = 0
                        If Form2.TLP0_2.Visible Then Form2.TLP0_2.Visible = False
                    End If
                Case 3
                    If c3 Then
                        If l_column.Width <> 50 Then l_column.Width = 50
                        If Not Form2.TLP0_3.Visible Then Form2.TLP0_3.Visible = True
                    Else
                        If l_column.Width <> 0 Then l_column.Width = 0
                        If Form2.TLP0_3.Visible Then Form2.TLP0_3.Visible = False
                    End If
                Case 4
                    If c4 Then
                        If l_column.Width <> 50 Then l_column.Width = 50
                        If Not Form2.TLP0_4.Visible Then Form2.TLP0_4.Visible = True
                    Else
                        If l_column.Width <> 0 Then l_column.Width = 0
                        If Form2.TLP0_4.Visible Then Form2.TLP0_4.Visible = False
                    End If
            End Select
        Next
        Form2.TLP0.Visible = True
        ' The wallpaper timer is started because the background image was cleared at the start of
        ' this method.
        MDIForm1.Timer_ResizeWallpaper.Enabled = True

    End Sub
    ''' <summary>
    ''' verifie si la saisie est un code CIM-10 ex E11 
    ''' </summary>
    ''' <param name="entree"></param>
    ''' <returns></returns>
    Public Function iscodeclasseatc(entree As String) As Boolean
        ' The input is upper-cased first, so "n02be" is read as "N02BE". At least three characters
        ' are needed, the first must be A to Z, and characters two and three must both be digits;
        ' here "02" passes and the result is True. Empty or two-character
        ' input returns False.
        iscodeclasseatc = False
        ' Mid(entree, 2, 2) takes two characters starting at the second, and Like "##" requires
        ' both to be digits.
        entree = UCase(entree)
        If Len(entree) > 2 Then
            If (Mid(entree, 1, 1) >= "A" And Mid(entree, 1, 1) <= "Z") Then
                If Mid(entree, 2, 2) Like "##" Then
                    iscodeclasseatc = True
                End If
            End If
        End If
    End Function

    Public Sub Color_Barre(l_Bcolor As Color, Optional l_tjrs As Boolean = False)

        ' Applies when the ini option Perso_Barre equals 3, or whenever l_tjrs is true whatever
        ' the ini says.
        If GetPrivateProfileInt("option", "Perso_Barre", 0, Filenameini) = 3 Or l_tjrs Then 'active couleur perso barre de menu
            MDIForm1.MainMenu1.BackColor = l_Bcolor
            MDIForm1.ToolStrip1.BackColor = l_Bcolor
            MDIForm1.Statusbar1.BackColor = l_Bcolor

            Dim l_cr As Color = l_Bcolor
            Dim c_proche As Color = Color.White

            ' Text is white unless R+G+B is above 500. For example, (200,200,150) sums to 550 and
            ' gets black, while (128,128,128) sums to 384 and keeps white.
            If Val(l_cr.R) + Val(l_cr.G) + Val(l_cr.B) > 500 Then
                c_proche = Color.Black
            End If

            MDIForm1.MainMenu1.ForeColor = c_proche
            MDIForm1.ToolStrip1.ForeColor = c_proche
            MDIForm1.Statusbar1.ForeColor = c_proche
        End If
    End Sub

End Module
