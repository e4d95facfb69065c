' Writes the settings shown on this options form to the INI file named by Filenameini, and applies
' many of them straight away to the main MDI window and to global variables. It also fills the
' practitioner identity fields from a directory search or from a card read. saveini goes through
' the controls one section at a time and writes each key with WritePrivateProfileString.
' btRechercheMed_Click and bt_cps_Click first set the name and identifier fields, then pass a
' directory record to rechercheMedecinAnnuaire. That method overwrites some fields but fills the
' title, phone and structure fields only when they are empty, so the order of these steps changes
' the result.
Imports DMPa
Imports DMPLibrary
Imports IxraNix.DMP
Imports IxraNix.DMPLibrary.DMP
Imports Teleservices
Imports Teleservices.rechercheAnnuaire
Imports Teleservices.structures_publiques_generalesVB
Imports Teleservices.TLS_Strings

Partial Friend Class Formparamprop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves every option on the form in one pass, writing to the "option", "licence", "general"
    ''' and "dossier" sections. Several keys are written with their values inverted or with their
    ''' own encoding, so anything that reads the file back must use the same mapping.
    ''' </summary>
    Sub saveini()
        ' When any statement fails, the handler at the end shows the error and resumes with the
        ' next statement, so the remaining keys are still written.
        On Error GoTo Erreur
        Dim CPS As String
        Dim color As String
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If is_form_load("Formparam", False) Then
            Formparam.cmdOK.Tag = "true" 'pour ne pas enregistrer une deuxieme fois
        End If
        Dim reponse As Short
        CPS = ""
        color = ""
        Dim ql As String = ""
        Dim l_color As Integer
        If ComboTheme.SelectedIndex > -1 Then
            If ComboTheme.Text <> "Thème Standard" And _bttheme_0.Enabled = True Then
                reponse = WritePrivateProfileString("option", "titretheme", ComboTheme.Text, Filenameini)
                'mise en place de deux chaînes. 1 chaine lorsqu icone click, 2eme si on clique sur luttipcontrol
                If CStr(_bttheme_0.Tag) = "true" Then
                    g_MSG_titre = FlashScreen.ChargerRessource(273)
                    g_MSG1 = FlashScreen.ChargerRessource(377, ComboTheme.Text)
                    ' 36 is YesNo (4) plus Question (32), and adding 16 sets the icon bits to 48,
                    ' which is Exclamation, so the style is 52.
                    DgDef = 36 + 16
                    Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                    Select Case Response
                        Case vbYes '6
                            ' Yes saves the appearance into the theme file that arraythemepath
                            ' maps from the selected item's Value. No blanks titretheme. INI
                            ' section names are not case sensitive, so "Option" overwrites the
                            ' title written just above.
                            saveapparence(arraythemepath(CType(ComboTheme.SelectedItem, ValueDescriptionPair).Value))
                        Case vbNo '7
                            reponse = WritePrivateProfileString("Option", "titretheme", "", Filenameini)
                    End Select
                End If
            End If
        End If
        ' 32 + 16 = 48 gives an OK-only Exclamation box. For any other selected theme, the
        ' appearance is also saved into the main INI file, so after a Yes answer saveapparence
        ' runs twice.
        If ComboTheme.Text = "Thème Standard" And _bttheme_0.Enabled = True Then
            g_MSG_titre = FlashScreen.ChargerRessource(273)
            g_MSG1 = SSPanel1.Text
            DgDef = 32 + 16
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
        ElseIf ComboTheme.SelectedIndex > -1 Then
            saveapparence(Filenameini)
            ResizeWallpaper(Me, "mdiform")
        End If

        ' Perso_Barre codes are 0 for default menu colour, 1 for a fixed colour, 2 for an image
        ' and 3 to follow the active child. Each checked option writes its own code, so if several
        ' are checked the last block to run wins.
        If Check_Perso_Barre.Checked = True Then
            If (ChoixCouleurBarre.Checked = True) Then
                reponse = WritePrivateProfileString("option", "Perso_Barre", "1", Filenameini)
                ' ToOle gives the OLE integer in BGR order, so pure red is stored as "255".
                l_color = System.Drawing.ColorTranslator.ToOle(Button_Color_Barre.BackColor)
                color = CStr(l_color)
                reponse = WritePrivateProfileString("option", "couleur_barre", color, Filenameini)
                MDIForm1.MainMenu1.BackColor = Button_Color_Barre.BackColor
                MDIForm1.ToolStrip1.BackColor = Button_Color_Barre.BackColor
                MDIForm1.Statusbar1.BackColor = Button_Color_Barre.BackColor
                MDIForm1.MainMenu1.BackgroundImage = Nothing
                MDIForm1.ToolStrip1.BackgroundImage = Nothing
                MDIForm1.Statusbar1.BackgroundImage = Nothing
            End If
            If (ChoixImageBarre.Checked = True) Then
                reponse = WritePrivateProfileString("option", "Perso_Barre", "2", Filenameini)
                color = Text_Image_Barre.Text
                reponse = WritePrivateProfileString("option", "image_barre", color, Filenameini)
                ' The path is saved even when the file does not exist, but it is applied only when
                ' the file exists. Each bar gets its own Image loaded from the file.
                If My.Computer.FileSystem.FileExists(Text_Image_Barre.Text) Then
                    RemplacerImageFond(MDIForm1.MainMenu1, Image.FromFile(Text_Image_Barre.Text))
                    RemplacerImageFond(MDIForm1.ToolStrip1, Image.FromFile(Text_Image_Barre.Text))
                    RemplacerImageFond(MDIForm1.Statusbar1, Image.FromFile(Text_Image_Barre.Text))
                End If
            End If
            ' Mode 3 stores the button colour but paints the bars with the active child's colour.
            ' With no child open, the bars keep their current colours and only lose their images.
            If (ChoixCouleurBarreEActif.Checked = True) Then
                reponse = WritePrivateProfileString("option", "Perso_Barre", "3", Filenameini)
                l_color = System.Drawing.ColorTranslator.ToOle(Button_Color_Barre.BackColor)
                color = CStr(l_color)
                reponse = WritePrivateProfileString("option", "couleur_barre", color, Filenameini)
                If MDIForm1.ActiveMdiChild IsNot Nothing Then
                    MDIForm1.MainMenu1.BackColor = MDIForm1.ActiveMdiChild.BackColor
                    MDIForm1.ToolStrip1.BackColor = MDIForm1.ActiveMdiChild.BackColor
                    MDIForm1.Statusbar1.BackColor = MDIForm1.ActiveMdiChild.BackColor
                End If
                MDIForm1.MainMenu1.BackgroundImage = Nothing
                MDIForm1.ToolStrip1.BackgroundImage = Nothing
                MDIForm1.Statusbar1.BackgroundImage = Nothing

            End If
        Else
            ' Turning customisation off resets all three bars to the system menu colour and
            ' removes any image.
            reponse = WritePrivateProfileString("option", "Perso_Barre", "0", Filenameini)
            MDIForm1.MainMenu1.BackColor = SystemColors.Menu
            MDIForm1.ToolStrip1.BackColor = SystemColors.Menu
            MDIForm1.Statusbar1.BackColor = SystemColors.Menu
            MDIForm1.MainMenu1.BackgroundImage = Nothing
            MDIForm1.ToolStrip1.BackgroundImage = Nothing
            MDIForm1.Statusbar1.BackgroundImage = Nothing
        End If


        ' color is reused as a general value buffer for every key below, not only for colours.
        If (Checklink.CheckState = CheckState.Checked) Then
            color = "1"
            g_viewlink = True
        Else
            color = "0"
            g_viewlink = False
        End If
        reponse = WritePrivateProfileString("option", "viewlink", color, Filenameini)
        If Check_Ante_BCB.CheckState = CheckState.Checked Then
            color = "1"
        Else
            color = "0"
        End If
        reponse = WritePrivateProfileString("option", "AnteStruct", color, Filenameini)
        If Checkdelai.CheckState = CheckState.Checked Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "veille", color, Filenameini)
        ' actionveille is "0" when the first option is selected and "1" otherwise.
        If _OptionDIP_0.Checked Then
            color = "0"
        Else
            color = "1"
        End If
        reponse = WritePrivateProfileString("option", "actionveille", color, Filenameini)
        ' The delay text is written as typed, with no numeric check.
        color = TextDelai.Text
        reponse = WritePrivateProfileString("option", "delaiveille", color, Filenameini)

        If (G_Check1.CheckState = CheckState.Checked) Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "savesize", color, Filenameini)
        If (Check_exit.CheckState = CheckState.Checked) Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "msgexit", color, Filenameini)
        If (G_Check2.CheckState = CheckState.Checked) Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "msgsave", color, Filenameini)
        If (CheckBox_mess_annuler.CheckState = CheckState.Checked) Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "msgcancel", color, Filenameini)
        If (G_Check3.CheckState = CheckState.Checked) Then
            color = "yes"
            vformatel = True
        Else
            color = "no"
            vformatel = 0
        End If
        reponse = WritePrivateProfileString("option", "formatel", color, Filenameini)
        If (G_Check4.CheckState = CheckState.Checked) Then
            color = "1"
            vactiflash = True
        Else
            color = "0"
            vactiflash = 0
        End If
        reponse = WritePrivateProfileString("option", "actiflash", color, Filenameini)
        ' Indexes 0 to 2 are written as they are. No selection (-1) or any other index falls back
        ' to "1".
        Select Case Combo16.SelectedIndex
            Case 0
                color = "0"
            Case 1
                color = "1"
            Case 2
                color = "2"
            Case Else
                color = "1"
        End Select
        reponse = WritePrivateProfileString("option", "previnst", color, Filenameini)
        CPS = Text_ville.Text
        ' The identity fields go to "licence", except centredesante, situation and remplace, which
        ' go to "general".
        reponse = WritePrivateProfileString("licence", "ville", CPS, Filenameini)
        CPS = Text_adresse.Text
        reponse = WritePrivateProfileString("licence", "adresse", CPS, Filenameini)
        CPS = Text_cp.Text
        reponse = WritePrivateProfileString("licence", "cp", CPS, Filenameini)
        CPS = Text_specialite.Text
        reponse = WritePrivateProfileString("licence", "specialite", CPS, Filenameini)
        CPS = Text_titre.Text
        reponse = WritePrivateProfileString("licence", "titre", CPS, Filenameini)
        CPS = Text_telephone.Text
        reponse = WritePrivateProfileString("licence", "telephone", CPS, Filenameini)
        CPS = Text_Categorie.Text
        reponse = WritePrivateProfileString("licence", "categorie", CPS, Filenameini)

        If Check_centredesante.Checked Then
            CPS = "1"
        Else
            CPS = "0"
        End If
        reponse = WritePrivateProfileString("general", "centredesante", CPS, Filenameini)
        CPS = Text_RPPS.Text
        reponse = WritePrivateProfileString("licence", "RPPS", CPS, Filenameini)
        CPS = Text_AM.Text
        reponse = WritePrivateProfileString("licence", "AM", CPS, Filenameini)
        CPS = Text_ident.Text
        reponse = WritePrivateProfileString("licence", "identdoc", CPS, Filenameini)
        CPS = Text_consultant.Text
        reponse = WritePrivateProfileString("licence", "consultant", CPS, Filenameini)
        ' The consultant and the practitioner's name and first name also update their global
        ' variables, so they take effect without reading the file again.
        varconsultant = Text_consultant.Text
        CPS = Text_nom.Text
        reponse = WritePrivateProfileString("licence", "nom", CPS, Filenameini)
        varnomdoc = Text_nom.Text
        CPS = Text_prenom.Text
        reponse = WritePrivateProfileString("licence", "prenom", CPS, Filenameini)
        varprenomdoc = Text_prenom.Text
        CPS = Text_situation.Text
        reponse = WritePrivateProfileString("general", "situation", CPS, Filenameini)
        CPS = ComboBox_remplacant.Text
        ' The replacement text is passed through jusqua with ")" before it is stored.
        CPS = jusqua(CPS, ")")
        reponse = WritePrivateProfileString("general", "remplace", CPS, Filenameini)
        'DMP
        CPS = Text_Profession.Text
        reponse = WritePrivateProfileString("licence", "numProfession", CPS, Filenameini)
        ' Savoir-faire is not written to the INI file. It is passed to the DMP parameters instead.
        CPS = Text_Savoir_Faire.Text
        'ajout de la structure pour SCOR
        DMP.dmp.setDMPParameter("savoirFaireRPPS", CPS)
        CPS = Text_IdentStructure.Text
        reponse = WritePrivateProfileString("licence", "IdentStructure", CPS, Filenameini)
        CPS = Text_SecteurActivite.Text
        reponse = WritePrivateProfileString("licence", "SecteurActivite", CPS, Filenameini)
        CPS = Text_NomStructure.Text
        reponse = WritePrivateProfileString("licence", "NomStructure", CPS, Filenameini)

        If (E_Check1.CheckState = CheckState.Checked) Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "toolbar", color, Filenameini)
        ' tbsmall is inverted: checking the box writes "no".
        If Check_tbsmall.CheckState = CheckState.Checked Then
            color = "no"
        Else
            color = "yes"
        End If
        reponse = WritePrivateProfileString("option", "tbsmall", color, Filenameini)
        If Check_tbtext.CheckState = CheckState.Checked Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "tbtext", color, Filenameini)
        If Check_tbwrap.CheckState = CheckState.Checked Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "tbwrap", color, Filenameini)
        If Check_tbborder.CheckState = CheckState.Checked Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "Tbborder", color, Filenameini)

        ' Status bar visibility is applied at once, and the _menuoption_8 menu check is kept in
        ' step with it.
        If (E_Check2.CheckState = CheckState.Checked) Then
            color = "yes"
            MDIForm1.Statusbar1.Visible = True
            MDIForm1._menuoption_8.Checked = True
        Else
            color = "no"
            MDIForm1.Statusbar1.Visible = False
            MDIForm1._menuoption_8.Checked = False
        End If
        reponse = WritePrivateProfileString("option", "statusbar", color, Filenameini)
        If (E_Check3.CheckState = CheckState.Checked) Then
            color = "yes"
            MDIForm1.ToolStripStatusLabel3.Visible = True
        Else
            color = "no"
            MDIForm1.ToolStripStatusLabel3.Visible = False
        End If
        reponse = WritePrivateProfileString("option", "zoneSB", color, Filenameini)
        color = Text1.Text
        reponse = WritePrivateProfileString("option", "zonetext", color, Filenameini)
        ' The zone text is also kept in the label's Tag, so the label has it without reading the
        ' INI file.
        MDIForm1.ToolStripStatusLabel3.Tag = color

        ' When the icon option is off, the literal "XXX" is written in place of the value held in
        ' the scroll bar's Tag.
        If SSCheck_ico.Checked Then
            CPS = VScrollBar1.Tag
        Else
            CPS = "XXX"
        End If
        reponse = WritePrivateProfileString("option", "icone", CPS, Filenameini)
        If (Combo8.SelectedIndex = 1) Then
            vstyletext = True
            color = "1"
        Else
            color = "0"
            vstyletext = False
        End If
        reponse = WritePrivateProfileString("option", "styletext", color, Filenameini)
        color = Combo6.Text
        reponse = WritePrivateProfileString("dossier", "maxlcp", color, Filenameini)
        'priorite
        color = CStr(Val(Check_present.CheckState))
        reponse = WritePrivateProfileString("option", "firstwin", color, Filenameini)
        'ouverture forcée
        color = CStr(Val(Check_OpenStart.CheckState))
        reponse = WritePrivateProfileString("option", "OpenStart", color, Filenameini)
        'chemin sauvegarde 
        color = TextBox_OpenStart.Text
        reponse = WritePrivateProfileString("option", "OpenStartPath", color, Filenameini)
        ' OpenStart is called with the same state and path just written, so the change takes
        ' effect at once.
        OpenStart(Check_OpenStart.CheckState, color)

        'combo nbr drop
        color = CStr(Val(Check_combo_nbrdrop.CheckState))
        reponse = WritePrivateProfileString("option", "combonbrdrop", color, Filenameini)
        If SSCheck8.Checked Then
            color = "yes"
        Else
            color = "no"
        End If
        reponse = WritePrivateProfileString("option", "sizepolice", color, Filenameini)
        If CheckBox_SousEcran.Checked Then
            color = "1"
        Else
            color = "0"
        End If
        reponse = WritePrivateProfileString("option", "reinitsousecran", color, Filenameini)
        If ComboBold.SelectedIndex = 1 Then
            color = "1"
        Else
            color = "0"
        End If
        reponse = WritePrivateProfileString("option", "sizebold", color, Filenameini)
        ' The size is stored as the index minus one. Index 0 writes "-1", index 2 writes "1", and
        ' no selection writes "-2".
        color = CStr(ComboTaille.SelectedIndex - 1)
        reponse = WritePrivateProfileString("option", "sizetaille", color, Filenameini)
        color = "1"
        ' nvga is written as "1" whatever the form shows.
        reponse = WritePrivateProfileString("option", "nvga", color, Filenameini)
        ' color is set here for maxform, but it is written only after the Segur block. That block
        ' does not touch color, so the value survives until then.
        If Option1.Checked = True Then
            g_form_max = True
            color = "yes"
        Else
            g_form_max = False
            color = "no"
        End If
        ' A non-numeric delay is skipped, so the value already in the INI file and the current
        ' global value stay unchanged.
        If CBool(IsNumeric(tbTempoAffichage.Text)) Then
            g_tempoAffichage = tbTempoAffichage.Text
            reponse = WritePrivateProfileString("option", "tempoAffichage", tbTempoAffichage.Text, Filenameini)
        End If

        g_SEGUR = CheckActiverSegur.Checked
        ' Turning Segur on also forces four related dossier keys. Turning it off writes only
        ' segur=0 and leaves those four keys as they were.
        If (g_SEGUR) Then
            reponse = WritePrivateProfileString("dossier", "segur", "1", Filenameini)
            reponse = WritePrivateProfileString("dossier", "plusdnaiss", "1", Filenameini)
            reponse = WritePrivateProfileString("dossier", "CheckLieuNaissNew", "1", Filenameini)
            reponse = WritePrivateProfileString("dossier", "newsexman", "0", Filenameini)
            reponse = WritePrivateProfileString("dossier", "newtitre", "", Filenameini)
        Else
            reponse = WritePrivateProfileString("dossier", "segur", "0", Filenameini)
        End If


        ' This writes the maximise choice made earlier from Option1.
        reponse = WritePrivateProfileString("option", "maxform", color, Filenameini)
        savebtsuite()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' Exit Sub stops normal flow from falling into the error handler.
        Exit Sub
Erreur:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Erreur :" & CStr(Err.Number))
        ' After the message, execution continues after the failing line, so one bad control does
        ' not stop the rest of the save.
        Resume Next
    End Sub


    ''' <summary>
    ''' Copies a directory record into the form. A Nothing record re-enables the practitioner
    ''' parameters. The record is passed ByRef and its mailMsSante is updated when a mail is found
    ''' by lookup.
    ''' </summary>
    Public Sub rechercheMedecinAnnuaire(ByRef annuaire As DMPLibrary.Tools.CDAReader.annuaireSante)
        If annuaire IsNot Nothing Then
            Text_adresse.Text = annuaire.rue
            Text_cp.Text = annuaire.cp
            Text_ville.Text = annuaire.ville
            Dim libs As DMPLibrary.VIHF.Role
            ' For specialty code "10", the displayed profession comes from the savoir-faire code
            ' instead. When no role is found, the specialty field is cleared.
            If annuaire.specialite = "10" Then
                libs = getProfessionFromCode(annuaire.savoirFaire)
            Else
                libs = getProfessionFromCode(annuaire.specialite)
            End If
            If libs Is Nothing Then
                Text_specialite.Text = ""
            Else
                Text_specialite.Text = libs.displayName
            End If

            Text_Categorie.Text = annuaire.categorie
            ' Title, phone and the three structure fields are filled only when empty, so values
            ' set earlier by the caller take priority. Address, specialty, category, savoir-faire
            ' and profession are always overwritten.
            If Text_titre.Text.Length = 0 Then
                Text_titre.Text = annuaire.titre
            End If
            If Text_telephone.Text.Length = 0 Then
                Text_telephone.Text = annuaire.tel
            End If
            Text_Savoir_Faire.Text = annuaire.savoirFaire
            Text_Profession.Text = annuaire.specialite

            If (Text_IdentStructure.Text.Length = 0) Then
                Text_IdentStructure.Text = annuaire.identifiantStructure
            End If
            If (Text_NomStructure.Text.Length = 0) Then
                Text_NomStructure.Text = annuaire.raisonSociale
            End If
            If (Text_SecteurActivite.Text.Length = 0) Then
                Text_SecteurActivite.Text = annuaire.secteurActivite
            End If
            enableParamPraticiens(False)
            If annuaire.mailMsSante.Length = 0 Then
                Dim idNat As String = Text_ident.Text
                ' A 10-character identifier gets an "8" in front, so "1234567890" is searched as
                ' "81234567890".
                If idNat.Length = 10 Then
                    idNat = "8" + idNat
                End If

                Dim resMailsPS As List(Of DMPLibrary.Tools.CDAReader.annuaireSante) = accesMSSante.rechercherMailsMedecinParId(idNat)
                ' Only the first mail returned is used.
                If resMailsPS.Count > 0 Then
                    annuaire.mailMsSante = resMailsPS(0).mailMsSante
                End If

            End If


            If annuaire.mailMsSante.Length > 0 Then
                Dim str As String
                Dim r As Integer
                ' The whole buffer of 5000 spaces is passed as its size. Left then trims the buffer
                ' to the count returned.
                str = Space(5000)
                Dim ConfigIniMsSante As String = teleservices_dossier_patient.getConfigIniMsSante()
                r = GetPrivateProfileString("MsSante", "emails", "", str, str.Length, ConfigIniMsSante)
                str = Strings.Left(str, r)
                ' The test is a substring match on the whole stored value. When the mail is not
                ' found, the key is replaced by this one mail with ":1" appended, and the MSSanté
                ' field is updated only in that case.
                If Not (str.Contains(annuaire.mailMsSante)) Then
                    Dim emails As String = annuaire.mailMsSante + ":1"
                    Text_mssante.Text = annuaire.mailMsSante
                    WritePrivateProfileString("MsSante", "emails", emails, ConfigIniMsSante)
                End If
            End If
        Else
            enableParamPraticiens(True)
        End If

    End Sub

    ''' <summary>
    ''' Opens the directory search as a modal dialog, starting from the current name. If a
    ''' practitioner is chosen, the identity fields are filled before rechercheMedecinAnnuaire runs.
    ''' </summary>
    Private Sub btRechercheMed_Click(sender As Object, e As EventArgs) Handles btRechercheMed.Click
        Dim form As New Teleservices.rechercheAnnuaire

        form.nomMedecin = Text_nom.Text
        form.prenomMedecin = Text_prenom.Text
        form.ShowDialog()

        If form.infosMedecin IsNot Nothing Then


            Text_nom.Text = form.infosMedecin.nom
            Text_prenom.Text = form.infosMedecin.prenom
            Text_adresse.Text = form.infosMedecin.rue
            Text_cp.Text = form.infosMedecin.cp
            Text_ville.Text = form.infosMedecin.ville
            ' The title is set from the raison sociale here. Because rechercheMedecinAnnuaire
            ' fills the title only when it is empty, this value is kept unless the raison sociale
            ' is blank.
            Text_titre.Text = form.infosMedecin.raisonSociale


            Dim specialite As DMPLibrary.VIHF.Role = getProfessionFromCode(form.infosMedecin.specialite)

            If specialite Is Nothing Then
                Text_specialite.Text = ""
            Else
                Text_specialite.Text = specialite.displayName
            End If

            If Trim(form.infosMedecin.raisonSociale).Length > 0 Then
                Text_adresse.Text = Text_adresse.Text
            End If

            If form.infosMedecin.IdentificationNationalePP.Length > 0 Then

                ' The first and last characters are removed, so "ABCDEF" gives "BCDE". The RPPS
                ' field is then the full identifier followed by the Luhn key computed on the
                ' trimmed part.
                Dim idNat As String = Strings.Right(form.infosMedecin.IdentificationNationalePP, form.infosMedecin.IdentificationNationalePP.Length - 1)
                idNat = Strings.Left(idNat, idNat.Length - 1)
                Text_ident.Text = idNat
                Text_RPPS.Text = form.infosMedecin.IdentificationNationalePP & CalculateLuhnKey(idNat)
            End If

            ' Runs last, so its fill-if-empty rules see the fields just set.
            rechercheMedecinAnnuaire(form.infosMedecin)

        End If

    End Sub

    Private Sub btRechercheMed_MouseUp(sender As Object, e As MouseEventArgs) Handles btRechercheMed.MouseUp
        ' A right click re-enables the practitioner parameters without a search, undoing the lock
        ' set after a successful lookup.
        If e.Button = MouseButtons.Right Then
            enableParamPraticiens(True)
        End If

    End Sub


    ''' <summary>
    ''' Reads the card and copies its identity and structure data into the fields, then completes
    ''' them from the directory by RPPS.
    ''' </summary>
    Private Sub bt_cps_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_cps.Click
        ' TopMost is turned off while the card is read and set back at the end, including when no
        ' RPPS is returned.
        TopMost = False
        Dim cps As t_CPS = LireCPS_IxraNix(True)

        If cps.rpps <> "" Then 'OK OK
            ' The identifier is the RPPS without its last two characters, so a 12-character RPPS
            ' gives 10 characters.
            Text_ident.Text = Mid(cps.rpps, 1, cps.rpps.Length - 2)
            Text_nom.Text = cps.nomPS
            Text_prenom.Text = cps.prenomPS
            Text_RPPS.Text = cps.rpps
            Text_AM.Text = cps.AM
            'chargement zones specifques
            Text_IdentStructure.Text = cps.identifiant_structure
            Text_SecteurActivite.Text = cps.secteurActivite
            Text_NomStructure.Text = cps.RAISON_SOCIALE
            Text_Savoir_Faire.Text = cps.savoirFaire
            ' Any failure in the directory lookup is ignored, and the card values already set stay
            ' in place.
            Try
                Dim match As List(Of DMPLibrary.Tools.CDAReader.annuaireSante) = Teleservices.ePrescription.getInfosPSIdent(Text_RPPS.Text)
                Dim infoPS As DMPLibrary.Tools.CDAReader.annuaireSante = Nothing

                ' With no match, Nothing is passed on, which re-enables the practitioner
                ' parameters.
                If match.Count > 0 Then
                    infoPS = match(0)
                End If

                rechercheMedecinAnnuaire(infoPS)
            Catch ex As Exception

            End Try
        End If
        TopMost = True


    End Sub

    Private Sub btOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btOK.Click
        ' Only closes the form. Nothing is saved here.
        Me.Close()
    End Sub

End Class
