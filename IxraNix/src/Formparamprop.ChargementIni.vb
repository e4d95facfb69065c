' Reads the application's INI settings file and copies each stored option into the controls of
' this settings form, so the form opens showing the current configuration. The work happens in one
' pass, section by section ("option", "licence", "general", "dossier", "BCB", "INSI"), plus one
' key from a separate MsSante INI file. Most string keys use the same steps: fill a buffer with
' spaces, call GetPrivateProfileString, then keep only as many characters as it returned. The
' method also reads shared state set elsewhere (Filenameini, the g_ flags, the doctor name
' variables, MDIForm1's status bar) and writes the shared appnameini and vactiflash. A runtime
' error at any step shows a message box and resumes at the next statement, so the remaining
' settings still load.
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports fisidatalib
Imports DMPa.XmlGenerationService
Imports NAudio.Wave
Imports Microsoft.Web.WebView2.WinForms
Imports System.Runtime.Serialization.Formatters
Imports QRCoder
Imports System.Reflection
Imports Teleservices
Imports DMPa

Partial Friend Class Formparamprop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relies on Filenameini already naming the settings file, because every INI read below uses
    ''' it.
    ''' </summary>
    Public Sub loadini()
        'Cette procedure affecte les menus (barre outils, raccourcis claviers,largeur panneaux gauche droite...) aux variables Public
        On Error GoTo Err_
        ' erreur means two things here: after GetPrivateProfileString it is the number of
        ' characters copied into the buffer, after GetPrivateProfileInt it is the integer value
        ' read.
        Dim LpStr1 As String = "", erreur As Integer  'chaine recuperee du fichier ini
        Cursor.Current = Cursors.WaitCursor
        Dim myString As String = Space(11)
        Dim smessage As String = ""
        loadapparence(Filenameini)
        Dim trouve As Boolean = False
        Call loadcombotheme(trouve)
        ' bt_cps is only ever enabled here, never disabled, so without the card reader flag it
        ' keeps its designer state.
        If g_lecteur_vital Then
            bt_cps.Enabled = True
        End If
        appnameini = "option"
        ' Perso_Barre picks the bar customisation mode: 0 disables every bar control, 1 selects
        ' the colour option, 2 selects the image option, and 3 enables the image controls and
        ' checks ChoixCouleurBarreEActif. Any other value matches no case and leaves the controls
        ' untouched.
        erreur = GetPrivateProfileInt(appnameini, "Perso_Barre", 0, Filenameini)
        Select Case erreur
            Case 0
                Check_Perso_Barre.Checked = False
                ChoixCouleurBarre.Enabled = False
                ChoixImageBarre.Enabled = False

                Button_Color_Barre.Enabled = False
                Text_Image_Barre.Enabled = False
                Button_Image_Barre.Enabled = False
                ChoixCouleurBarreEActif.Enabled = False
            Case 1
                Check_Perso_Barre.Checked = True
                ChoixCouleurBarre.Enabled = True
                ChoixImageBarre.Enabled = True

                ChoixCouleurBarre.Checked = True
                Button_Color_Barre.Enabled = True
                Text_Image_Barre.Enabled = False
                Button_Image_Barre.Enabled = False
                ChoixCouleurBarreEActif.Enabled = True
            Case 2
                Check_Perso_Barre.Checked = True
                ChoixCouleurBarre.Enabled = True
                ChoixImageBarre.Enabled = True
                ChoixImageBarre.Checked = True

                Button_Color_Barre.Enabled = False
                Text_Image_Barre.Enabled = True
                Button_Image_Barre.Enabled = True
                ChoixCouleurBarreEActif.Enabled = True
            Case 3
                Check_Perso_Barre.Checked = True
                ChoixCouleurBarre.Enabled = True
                ChoixImageBarre.Enabled = True
                Button_Color_Barre.Enabled = False
                Text_Image_Barre.Enabled = True
                Button_Image_Barre.Enabled = True
                ChoixCouleurBarreEActif.Enabled = True
                ChoixCouleurBarreEActif.Checked = True
        End Select

        ' The 255-space string is the output buffer. The API copies at most 250 characters and
        ' returns the count, which Strings.Left uses to drop the unused padding. For example, a
        ' stored value of "yes" returns 3 and leaves "yes".
        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "couleur_barre", "16777215", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' The colour is stored as an OLE integer. Val reads the leading digits, and the default
        ' 16777215 turns into white through FromOle.
        Button_Color_Barre.BackColor = ColorTranslator.FromOle(CInt(Val(LpStr1)))

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "image_barre", "", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' An empty image path keeps whatever text the box already has, rather than clearing it.
        If LpStr1 <> "" Then
            Text_Image_Barre.Text = LpStr1
        End If

        appnameini = "option"
        erreur = GetPrivateProfileInt(appnameini, "viewlink", 0, Filenameini)
        If erreur <> 0 Then
            Checklink.CheckState = CheckState.Checked
        Else
            Checklink.CheckState = CheckState.Unchecked
        End If

        Check_Ante_BCB.Visible = True
        'gestion licence BCB
        Dim licenceBCB As Integer = GetPrivateProfileInt("BCB", "Lien", 0, Filenameini)
        ' A BCB Lien of exactly 1 forces this box on and locks it, so AnteStruct is ignored. Any
        ' other value, including other nonzero ones, falls back to the AnteStruct key.
        If licenceBCB = 1 Then
            Check_Ante_BCB.CheckState = CheckState.Checked
            Check_Ante_BCB.Enabled = False
        Else
            erreur = GetPrivateProfileInt(appnameini, "AnteStruct", 0, Filenameini)
            If erreur <> 0 Then
                Check_Ante_BCB.CheckState = CheckState.Checked
            Else
                Check_Ante_BCB.CheckState = CheckState.Unchecked
            End If
        End If

        'Gestion veille
        ''MODULE VEILLE
        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "veille", "no", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' Only the exact text "yes" checks the box; a missing key gives the default "no".
        If LpStr1 = "yes" Then
            Checkdelai.CheckState = CheckState.Checked
        Else
            Checkdelai.CheckState = CheckState.Unchecked
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "actionveille", "0", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' Only "0" selects the first option; any other stored text, even an empty one, selects the
        ' second.
        If LpStr1 = "0" Then
            _OptionDIP_0.Checked = True
        Else
            _OptionDIP_1.Checked = True
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "delaiveille", "5", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)

        ' Numeric delays above 120 are capped, so "200" becomes 120 in both the text box and the
        ' up-down control. If the value is outside the up-down control's own range, the assignment
        ' raises an error, which the handler reports.
        If IsNumeric(LpStr1) Then
            If (LpStr1 > 120) Then LpStr1 = 120
            TextDelai.Text = LpStr1
            UpDownDelai.Value = CInt(LpStr1)
        End If

        ' This runs whatever the result of the check above, so a non-numeric value such as "abc"
        ' still appears in the text box while the up-down control keeps its previous value.
        TextDelai.Text = LpStr1

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "savesize", "no", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "yes" Then
            G_Check1.CheckState = CheckState.Checked
        Else
            G_Check1.CheckState = CheckState.Unchecked
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "msgsave", "yes", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "yes" Then
            G_Check2.CheckState = CheckState.Checked
        Else
            G_Check2.CheckState = CheckState.Unchecked
        End If


        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "msgcancel", "yes", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "yes" Then
            CheckBox_mess_annuler.CheckState = CheckState.Checked
        Else
            CheckBox_mess_annuler.CheckState = CheckState.Unchecked
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "msgexit", "no", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "yes" Then
            Check_exit.CheckState = CheckState.Checked
        Else
            Check_exit.CheckState = CheckState.Unchecked
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "formatel", "yes", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "yes" Then
            G_Check3.CheckState = CheckState.Checked
        Else
            G_Check3.CheckState = CheckState.Unchecked
        End If

        LpStr1 = Space(255)
        ' Only "0" turns the feature off. Any other value, including the default "1", sets the
        ' shared vactiflash to -1, which is VB's True value.
        erreur = GetPrivateProfileString(appnameini, "actiflash", "1", LpStr1, 255, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "0" Then
            G_Check4.CheckState = CheckState.Unchecked
            vactiflash = 0
        Else
            vactiflash = -1
            G_Check4.CheckState = CheckState.Checked
        End If

        'previnst
        LpStr1 = Space(255)

        erreur = GetPrivateProfileString(appnameini, "previnst", "1", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' An unknown value falls back to index 1, the same as the default "1".
        Select Case LpStr1
            Case "0" '= Rien
                Combo16.SelectedIndex = 0
            Case "1" '= Avertir
                Combo16.SelectedIndex = 1
            Case "2" '= Rappel imprimer 
                Combo16.SelectedIndex = 2
            Case Else
                Combo16.SelectedIndex = 1
        End Select

        erreur = GetPrivateProfileInt("general", "centredesante", 0, Filenameini)
        ' The box is only ever checked here, never cleared, so a zero value leaves its current
        ' state.
        If Val(erreur) > 0 Then
            Check_centredesante.Checked = True
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "identdoc", "", LpStr1, 250, Filenameini)
        Text_ident.Text = Strings.Left(LpStr1, erreur)
        bt_cps.Image = My.Resources.bt_cps
        ' A stored identifier calls enableParamPraticiens(False); an empty one calls it with True.
        ' The licence fields below load either way.
        If Text_ident.Text.Length > 0 Then
            enableParamPraticiens(False)
        Else
            enableParamPraticiens(True)
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "RPPS", "", LpStr1, 250, Filenameini)
        Text_RPPS.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "AM", "", LpStr1, 250, Filenameini)
        Text_AM.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "adresse", "", LpStr1, 250, Filenameini)
        Text_adresse.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "cp", "", LpStr1, 250, Filenameini)
        Text_cp.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "ville", "", LpStr1, 250, Filenameini)
        Text_ville.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "specialite", "", LpStr1, 250, Filenameini)
        Text_specialite.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "titre", "", LpStr1, 250, Filenameini)
        Text_titre.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "telephone", "", LpStr1, 250, Filenameini)
        Text_telephone.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "categorie", "", LpStr1, 250, Filenameini)
        Text_Categorie.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "numProfession", "", LpStr1, 250, Filenameini)
        Text_Profession.Text = Strings.Left(LpStr1, erreur)

        ' This value comes from the DMP parameter store rather than from the INI file.
        Text_Savoir_Faire.Text = DMP.dmp.getDMPParameter("savoirFaireRPPS")

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "IdentStructure", "", LpStr1, 250, Filenameini)
        Text_IdentStructure.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "SecteurActivite", "", LpStr1, 250, Filenameini)
        Text_SecteurActivite.Text = Strings.Left(LpStr1, erreur)

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("licence", "NomStructure", "", LpStr1, 250, Filenameini)
        Text_NomStructure.Text = Strings.Left(LpStr1, erreur)

        ' These three fields come from global variables already loaded elsewhere, not from the
        ' INI.
        Text_consultant.Text = varconsultant
        Text_nom.Text = varnomdoc
        Text_prenom.Text = varprenomdoc

        'recuperation de l'ini du teleservice pour la reaffectation dynamique de l'adresse mssante
        Dim filemssante As String = teleservices_dossier_patient.getConfigIniMsSante
        Dim mailconfig As String
        Dim chaine As String = Space(5000)
        Dim erreurmail As Integer
        ' The buffer holds 5000 characters, but only 255 are passed as its size, so at most about
        ' 254 characters of the list are read.
        erreurmail = GetPrivateProfileString("MsSante", "emails", "", chaine, 255, filemssante)
        mailconfig = Strings.Left(chaine, erreurmail)

        ' The emails value is a comma-separated list whose entries hold an address before a colon;
        ' only the part before the first colon of the first entry is used. For example
        ' "first:x,second:y" gives "first". Split always returns at least one element, so an empty
        ' value leaves the text box unchanged.
        Dim emailconfigtab() As String = mailconfig.Split(","c)
        If emailconfigtab.Length > 0 Then
            Dim emailconfig() As String = emailconfigtab(0).Split(":"c)
            Dim email As String = Trim(emailconfig(0))
            If email.Length > 0 Then
                Text_mssante.Text = email
            End If
        End If

        erreur = GetPrivateProfileInt("general", "situation", 0, Filenameini)
        If Val(erreur) > 0 Then
            ' Only a positive situation number is shown; zero or a missing key leaves the text box
            ' as it was.
            Text_situation.Text = Val(erreur)
        End If

        ComboBox_remplacant.Visible = True
        Check_remplacant.Visible = True
        Check_centredesante.Visible = True

        Call load_remplacant()

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "toolbar", "yes", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' The toolbar box is only checked here, never unchecked, so any value other than "yes"
        ' keeps its current state.
        If LpStr1 = "yes" Then E_Check1.CheckState = CheckState.Checked

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "tbsmall", "yes", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' The logic is inverted: "yes" (the default) unchecks Check_tbsmall, and any other value
        ' checks it.
        If LpStr1 = "yes" Then
            Check_tbsmall.CheckState = CheckState.Unchecked
        Else
            Check_tbsmall.CheckState = CheckState.Checked
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "tbtext", "yes", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "yes" Then
            Check_tbtext.CheckState = CheckState.Checked
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "Tbwrap", "no", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "yes" Then
            Check_tbwrap.CheckState = CheckState.Checked
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "statusbar", "yes", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "yes" Then
            E_Check2.CheckState = CheckState.Checked
        Else
            E_Check2.CheckState = CheckState.Unchecked
        End If

        ' These two controls mirror the live state of the main window's status bar label rather
        ' than an INI key.
        If MDIForm1.ToolStripStatusLabel3.Visible Then E_Check3.CheckState = CheckState.Checked
        Text1.Text = MDIForm1.ToolStripStatusLabel3.Tag

        SSCheck_ico.Visible = True
        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("option", "icone", "XXX", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' Only icon numbers 100 to 114 turn the icon on. That number is stored in the scroll bar's
        ' Tag, used to load a 16x16 icon preview, and set as the scroll bar position. The default
        ' "XXX" has a Val of 0, so a missing key disables the icon controls.
        If Val(LpStr1) >= 100 And Val(LpStr1) <= 114 Then
            SSCheck_ico.Checked = True
            VScrollBar1.Tag = LpStr1
            Dim ico As New Icon(Get_resouces_ico(CStr(VScrollBar1.Tag)), 16, 16)
            Image2.Image = ico.ToBitmap
            VScrollBar1.Value = CInt(VScrollBar1.Tag)
            VScrollBar1.Enabled = True
        Else
            VScrollBar1.Enabled = False
            SSCheck_ico.Checked = False

        End If

        LpStr1 = Space(255)
        ' maxlcp is read as an integer, with a default of 5, and shown as the combo's text.
        erreur = GetPrivateProfileInt("dossier", "maxlcp", 5, Filenameini)
        Combo6.Text = erreur

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("option", "styletext", "0", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "1" Then
            Combo8.SelectedIndex = 1
        Else
            Combo8.SelectedIndex = 0
        End If


        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("option", "idsizecombo", "0", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' The comparison is on text, not numbers: "7" is greater than "5" and resets the selection
        ' to index 0, while "3" is converted and selects index 3.
        If LpStr1 > "5" Then
            Combosize.SelectedIndex = "0"
        Else
            Combosize.SelectedIndex = LpStr1
        End If


        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("option", "firstwin", "0", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "0" Then
            Check_present.CheckState = CheckState.Unchecked
        Else
            Check_present.CheckState = CheckState.Checked

        End If

        erreur = GetPrivateProfileInt("option", "OpenStart", 0, Filenameini)
        If erreur > 0 Then
            Check_OpenStart.CheckState = CheckState.Checked
        Else
            Check_OpenStart.CheckState = CheckState.Unchecked
        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("option", "OpenStartPath", " ", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' An empty stored path shows the application's own executable path instead.
        If LpStr1 = "" Then
            TextBox_OpenStart.Text = Application.ExecutablePath
        Else
            TextBox_OpenStart.Text = LpStr1
        End If


        LpStr1 = Space(255)
        erreur = GetPrivateProfileString(appnameini, "combonbrdrop", "0", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "0" Then
            Check_combo_nbrdrop.CheckState = CheckState.Unchecked
        Else
            Check_combo_nbrdrop.CheckState = CheckState.Checked

        End If
        SSPanelMax.Visible = True
        ' The maximise option and the display delay come from globals loaded earlier, not from
        ' this INI read.
        If g_form_max Then
            Option1.Checked = True
        Else
            Option1.Checked = False
        End If
        tbTempoAffichage.Text = g_tempoAffichage

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("option", "sizepolice", "", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "yes" Then
            SSCheck8.Checked = True
        Else
            SSCheck8.Checked = False
        End If


        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("option", "reinitsousecran", "", LpStr1, 250, Filenameini)

        LpStr1 = Space(255)
        ' The key is read again as an integer, and that value decides the checkbox; any positive
        ' number checks it.
        erreur = GetPrivateProfileInt("option", "reinitsousecran", 0, Filenameini)
        If erreur > 0 Then
            CheckBox_SousEcran.Checked = True
        Else
            CheckBox_SousEcran.Checked = False
        End If

        ' These two combos follow SSCheck8, so SSCheck8 must already have been set from
        ' "sizepolice" above.
        ComboTaille.Enabled = SSCheck8.Checked
        ComboBold.Enabled = SSCheck8.Checked
        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("option", "sizebold", "0", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        If LpStr1 = "1" Then
            ComboBold.SelectedIndex = 1
        Else
            ComboBold.SelectedIndex = 0

        End If

        LpStr1 = Space(255)
        erreur = GetPrivateProfileString("option", "sizetaille", "2", LpStr1, 250, Filenameini)
        LpStr1 = Strings.Left(LpStr1, erreur)
        ' The stored size is one less than the combo index: the default "2" selects index 3. The
        ' string is converted to a number for the addition, so a non-numeric value raises an error
        ' that the handler reports.
        ComboTaille.SelectedIndex = LpStr1 + 1

        Label1.Visible = True
        Text_RPPS.Visible = True
        loadbtsuite()

        SSTab1.BackColor = MyBase.BackColor
        Cursor.Current = Cursors.Default
        ' The integer is converted to Boolean, so any nonzero segur value checks the box.
        CheckActiverSegur.Checked = GetPrivateProfileInt("dossier", "segur", 0, Filenameini)
        CheckActiverSegur.Enabled = True

        ' Seven feature buttons follow, each switching to image 8 and enabling its label when its
        ' feature is active. None of them is reset here when the feature is off.
        If g_DMP Then
            Bt_1.ImageIndex = 8
            Lbl_1.Enabled = True
        End If
        ' The INSI default is 1, so a missing key counts as active.
        Dim licence As Integer = GetPrivateProfileInt("INSI", "lien", 1, Filenameini)
        If licence <> 0 Then
            Bt_2.ImageIndex = 8
            Lbl_2.Enabled = True
        End If

        If GetPrivateProfileInt("option", "PSC", 0, Filenameini) <> 0 Then
            Bt_3.ImageIndex = 8
            Lbl_3.Enabled = True
        End If

        If g_MAIL And g_MsSante Then
            Bt_4.ImageIndex = 8
            Lbl_4.Enabled = True
        End If

        If modeHAS Then
            Bt_5.ImageIndex = 8
            Lbl_5.Enabled = True
        End If

        If GetPrivateProfileInt("option", "Eprescription", 0, Filenameini) <> 0 Then
            Bt_6.ImageIndex = 8
            Lbl_6.Enabled = True
        End If

        ' Here any nonzero BCB Lien counts, while the check near the top of the method requires
        ' exactly 1.
        Dim bcb As Integer = GetPrivateProfileInt("BCB", "Lien", 0, Filenameini)
        If bcb <> 0 Then
            Bt_7.ImageIndex = 8
            Lbl_7.Enabled = True
        End If

        ' Leaving here keeps normal execution from falling through into the error handler.
        Exit Sub
Err_:
        ' The caption shows the error number. Resume Next then continues loading at the statement
        ' after the one that failed.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Erreur :" & Err.Number)
        Resume Next

    End Sub

End Class
