Option Strict Off
Option Explicit On

' The main window's menus: each item opens the screen (through gereform1) or runs the routine it
' stands for; the hidden popup menus act on the active screen (souspopuplistes, sppantecedents,
' copcoupcol, formatRTF).
Partial Friend Class MDIForm1

    ' ---- File ----
    Private Sub _menufichier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menufichier_0.Click, _menufichier_1.Click, _menufichier_2.Click, _menufichier_3.Click, _menufichier_4.Click, _menufichier_5.Click, _menufichier_6.Click, _menufichier_7.Click, _menufichier_8.Click, _menufichier_9.Click, _menufichier_10.Click, _menufichier_11.Click, _menufichier_12.Click, _menufichier_13.Click, _menufichier_14.Click
        ' The Handles list names _menufichier_0 to _menufichier_14, but only some names get a case
        ' below, so the remaining items, like any separator, do nothing here.
        If TypeOf sender Is ToolStripSeparator Then Exit Sub
        ' The item's Name picks the action. ToolStrip1_ItemClicked calls this handler with the
        ' matching menu item as sender, so toolbar buttons and menu items share these cases.
        Select Case CType(sender, ToolStripItem).Name
            Case "_menufichier_0", "_menufichier_3"
                ' A new patient file.
                If Not is_form_load("Form2", False) Then gereform1("Form2", 0)
                ' The record screen is loaded first if needed, and the new-record button is
                ' pressed only when controle_droit grants "Création" on Form2. Without that right
                ' the screen is still shown, but empty.
                If controle_droit("Form2", "Création") Then Form2.BTnouveau.PerformClick()
            Case "_menufichier_1"
                ' The record screen is opened with mode 0, while the other screens below use mode
                ' 2.
                gereform1("Form2", 0)
            Case "_menufichier_2"
                SaveDel.enregistrer()
            Case "_menufichier_5"
                ' Form2 must exist before it can be activated and its recherche field focused, so
                ' it is loaded first when it is not open.
                If Not is_form_load("Form2", False) Then gereform1("Form2", 0)
                Form2.Activate()
                Form2.recherche.Focus()
            Case "_menufichier_7"
                ' The patient's Vitale card.
                If is_form_load("Form2", False) Then Form2.Activate()
                S_Vitale.lireCarteVitale()
            Case "_menufichier_9"
                frmUser.gestion_CPS()
            Case "_menufichier_11"
                SaveDel.supprimer()
            Case "_menufichier_13"
                printlist()
        End Select
    End Sub

    ' ---- Screens ----
    Private Sub _menuecran_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menuecran_0.Click, _menuecran_1.Click, _menuecran_2.Click, _menuecran_3.Click, _menuecran_4.Click, _menuecran_5.Click, _menuecran_6.Click, _menuecran_7.Click, _menuecran_8.Click, _menuecran_9.Click, _menuecran_10.Click, _menuecran_11.Click, _menuecran_12.Click
        If TypeOf sender Is ToolStripSeparator Then Exit Sub
        Select Case CType(sender, ToolStripItem).Name
            ' Each screen is opened through gereform1 with mode 2. Indices 6 and 7 to 12 map one
            ' to one onto the toolbar codes handled in ToolStrip1_ItemClicked.
            Case "_menuecran_0" : gereform1("Form3", 2)
            Case "_menuecran_1" : gereform1("Form4ord", 2)
            Case "_menuecran_2" : gereform1("Form5cer", 2)
            Case "_menuecran_3" : gereform1("Form7cou", 2)
            Case "_menuecran_4" : gereform1("Form8cro", 2)
            Case "_menuecran_5" : gereform1("Form6cor", 2)
            Case "_menuecran_7" : loadcompta()
            ' Index 8 passes its own sender and arguments on to the messages handler, which
            ' ignores both.
            Case "_menuecran_8" : GestionDesMessagesToolStripMenuItem_Click(sender, e)
            Case "_menuecran_9" : gereform1("Formcptabilisation", 2)
            Case "_menuecran_10"
                ' The agenda program is started only when its path is set; with an empty path the
                ' click does nothing.
                If vagendapathexe <> "" Then Function_Renamed.shellactivate(vagendapathexe, vagendaname, 0, 4)
            Case "_menuecran_11"
                ' The camera and the scanner feed the received documents.
                gereform1("Form6cor", 2)
            Case "_menuecran_12" : gereform1("Bio_Form", 2)
        End Select
    End Sub

    ' ---- Archives ----
    Private Sub _menuarchive_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menuarchive_0.Click, _menuarchive_1.Click
        ' _menuarchive_0 passes 0 and any other sender passes 1, so only the two handled items can
        ' reach this line.
        SaveDel.gere_archive(If(sender Is _menuarchive_0, 0, 1))
    End Sub

    ' The list shows the archived files (0) or the active ones (1).
    Private Sub _menuarchiveliste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menuarchiveliste_0.Click, _menuarchiveliste_1.Click
        ' varchive is set before the title, the list and the menu states below, which all read it.
        varchive = (sender Is _menuarchiveliste_0)
        If Not is_form_load("Form2", False) Then gereform1("Form2", 0)
        ' The title comes from resource 330 when archived files are listed and from resource 328
        ' otherwise.
        Form2.Text = FlashScreen.ChargerRessource(If(varchive, 330, 328))
        ' The list is reloaded only after varchive has been set, so the reload runs in the mode
        ' just chosen.
        Form2.LVVM_loadList("", "")
        ' In the archive view the items numbered 0 are disabled and those numbered 1 enabled; the
        ' active view is the reverse. Each pair therefore always offers only the switch to the
        ' other state.
        _menuarchive_0.Enabled = Not varchive
        _menuarchive_1.Enabled = varchive
        _menuarchiveliste_0.Enabled = Not varchive
        _menuarchiveliste_1.Enabled = varchive
    End Sub

    ' ---- Options ----
    Private Sub _menuoption_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menuoption_0.Click, _menuoption_1.Click, _menuoption_2.Click, _menuoption_3.Click, _menuoption_4.Click, _menuoption_5.Click, _menuoption_6.Click, _menuoption_7.Click, _menuoption_8.Click
        If TypeOf sender Is ToolStripSeparator Then Exit Sub
        Select Case CType(sender, ToolStripItem).Name
            Case "_menuoption_0"
                Formparam.ShowDialog()
            Case "_menuoption_1"
                ' This item only opens its own submenu.
                _menuoption_1.ShowDropDown()
            Case "_menuoption_2"
                FormParamUsers.ShowDialog()
            Case "_menuoption_4"
                ToolStripButton_Dialog.ShowDialog()
            Case "_menuoption_6"
                ' The item's current Checked state is saved as "yes" or "no" under [option]
                ' savesize in Filenameini.
                WritePrivateProfileString("option", "savesize", If(_menuoption_6.Checked, "yes", "no"), Filenameini)
            Case "_menuoption_7"
                ' The toolbar follows the check mark at once, and the same state is saved under
                ' the toolbar key.
                ToolStrip1.Visible = _menuoption_7.Checked
                WritePrivateProfileString("option", "toolbar", If(_menuoption_7.Checked, "yes", "no"), Filenameini)
            Case "_menuoption_8"
                Statusbar1.Visible = _menuoption_8.Checked
                ' The clock timer runs only while the status bar is visible, so a hidden bar is
                ' never updated.
                TimerTime.Enabled = _menuoption_8.Checked
                WritePrivateProfileString("option", "statusbar", If(_menuoption_8.Checked, "yes", "no"), Filenameini)
        End Select
    End Sub

    Private Sub _menuobjetspara_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menuobjetspara_0.Click, _menuobjetspara_1.Click
        If sender Is _menuobjetspara_0 Then
            ' The first item only opens its submenu; any other sender takes the Else branch.
            _menuobjetspara_0.ShowDropDown()
        Else
            ' Every object of the screen shown again.
            initmenuobjet()
            ' initmenuobjet resets the object menu first. controlobjet then receives the active
            ' screen's name; with no active screen, only the reset takes place.
            If ActiveMdiChild IsNot Nothing Then controlobjet(ActiveMdiChild.Name)
        End If
    End Sub

    Private Sub _menumaj_10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menumaj_10.Click
        ' The update search calls retourMaj when it is done, and the main window is passed as its
        ' owner.
        mAssistantMaj.rechercherMaj(AddressOf retourMaj, Me)
    End Sub

    ' ---- Windows ----
    Private Sub _menufenetre_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menufenetre_0.Click, _menufenetre_1.Click, _menufenetre_2.Click, _menufenetre_3.Click, _menufenetre_4.Click, _menufenetre_5.Click
        If TypeOf sender Is ToolStripSeparator Then Exit Sub
        Select Case CType(sender, ToolStripItem).Name
            ' The four layout items arrange the open screens; index 4 has no case and does
            ' nothing.
            Case "_menufenetre_0" : LayoutMdi(MdiLayout.Cascade)
            Case "_menufenetre_1" : LayoutMdi(MdiLayout.TileHorizontal)
            Case "_menufenetre_2" : LayoutMdi(MdiLayout.TileVertical)
            Case "_menufenetre_3" : LayoutMdi(MdiLayout.ArrangeIcons)
            Case "_menufenetre_5"
                ' MdiChildren returns an array, so closing screens during the loop does not change
                ' the sequence being walked. Every screen except Form2 is closed.
                For Each f As Form In MdiChildren
                    If f.Name <> "Form2" Then f.Close()
                Next
        End Select
    End Sub

    ' ---- Help ----
    Private Sub _menuaide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menuaide_0.Click, _menuaide_1.Click, _menuaide_5.Click, _menuaide_8.Click, version.Click
        Select Case CType(sender, ToolStripItem).Name
            ' Both help items do nothing when no help file path is set.
            Case "_menuaide_0" : If varpathelp <> "" Then Help.ShowHelp(Me, varpathelp)
            Case "_menuaide_1" : If varpathelp <> "" Then Help.ShowHelpIndex(Me, varpathelp)
            ' The web site is opened through the shell with its default handler, and only when an
            ' address is set.
            Case "_menuaide_5" : If siteinternet <> "" Then ShellExecute(Me.Handle.ToInt32, "open", siteinternet, "", "", 1)
            ' The about item and the version item show the same dialog modally.
            Case "_menuaide_8", "version" : FormInfo.ShowDialog()
        End Select
    End Sub

    ' The medical references (RMO) of the help.
    Private Sub _menurmo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menurmo_0.Click, _menurmo_1.Click
        ' The help opens on its keyword index at the general practitioners' entry for _menurmo_0
        ' and at the specialists' entry for the other item.
        If varpathelp <> "" Then Help.ShowHelp(Me, varpathelp, HelpNavigator.KeywordIndex, If(sender Is _menurmo_0, "RMO généralistes", "RMO spécialistes"))
    End Sub

    ' ---- Popup menus of the screens ----
    Private Sub _souspopupliste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _souspopupliste_0.Click, _souspopupliste_1.Click, _souspopupliste_2.Click, _souspopupliste_3.Click, _souspopupliste_4.Click, _souspopupliste_5.Click, _souspopupliste_6.Click, _souspopupliste_7.Click, _souspopupliste_8.Click, _souspopupliste_9.Click, _souspopupliste_10.Click, _souspopupliste_11.Click, _souspopupliste_12.Click, _souspopupliste_13.Click, _souspopupliste_14.Click, _souspopupliste_15.Click, _souspopupliste_16.Click, _souspopupliste_17.Click
        ' souspopuplistes reads ActiveMdiChild.Name, so the call is skipped when no screen is
        ' active.
        If TypeOf sender Is ToolStripSeparator OrElse ActiveMdiChild Is Nothing Then Exit Sub
        ' The index is the number after the prefix: for "_souspopupliste_14", the prefix is 16
        ' characters, so Mid starts at 17, reads "14", and Val gives 14.
        souspopuplistes(CLng(Val(Mid(CType(sender, ToolStripItem).Name, Len("_souspopupliste_") + 1))))
    End Sub

    Private Sub _sppantecedent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _sppantecedent_0.Click, _sppantecedent_1.Click, _sppantecedent_2.Click, _sppantecedent_3.Click, _sppantecedent_4.Click, _sppantecedent_5.Click, _sppantecedent_6.Click
        ' sppantecedents also reads ActiveMdiChild.Name, hence the same guard.
        If ActiveMdiChild Is Nothing Then Exit Sub
        ' The prefix is 15 characters, so "_sppantecedent_5" gives 5, which sppantecedents maps to
        ' the allergie field.
        sppantecedents(CLng(Val(Mid(CType(sender, ToolStripItem).Name, Len("_sppantecedent_") + 1))))
    End Sub

    ' Bold, underline, italic, alignments, font and colours of the selected rich text.
    Private Sub _menuformat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menuformat_0.Click, _menuformat_1.Click, _menuformat_2.Click, _menuformat_3.Click, _menuformat_4.Click, _menuformat_5.Click, _menuformat_6.Click, _menuformat_7.Click, _menuformat_8.Click, _menuformat_9.Click, _menuformat_10.Click
        If TypeOf sender Is ToolStripSeparator Then Exit Sub
        ' Formatting needs the focused rich text box of the active screen; when there is none, the
        ' click is ignored.
        Dim rtb As RichTextBox = richTextActif()
        If rtb Is Nothing Then Exit Sub
        ' The prefix is 12 characters, so "_menuformat_10" gives code 10, passed as a Short with
        ' the target box.
        formatRTF(CShort(Val(Mid(CType(sender, ToolStripItem).Name, Len("_menuformat_") + 1))), rtb, False)
    End Sub

    Private Sub _sppformat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _sppformat_0.Click, _sppformat_1.Click, _sppformat_2.Click, _sppformat_4.Click
        If TypeOf sender Is ToolStripSeparator Then Exit Sub
        ' These items only open their submenus.
        CType(sender, ToolStripMenuItem).ShowDropDown()
    End Sub

    ' The rich text box that has the focus in the active screen.
    Private Function richTextActif() As RichTextBox
        ' With no active screen there is no focused control to search.
        If ActiveMdiChild Is Nothing Then Return Nothing
        Dim c As Control = ActiveMdiChild.ActiveControl
        ' Focus is followed down through nested container controls until it reaches a rich text
        ' box or a control that is not a container.
        While c IsNot Nothing AndAlso TypeOf c Is ContainerControl AndAlso Not TypeOf c Is RichTextBox
            c = CType(c, ContainerControl).ActiveControl
        End While
        ' Anything other than a rich text box, including Nothing, gives Nothing.
        Return TryCast(c, RichTextBox)
    End Function

    ' ---- DMP, INS and messages ----
    Private Sub Fonction_DMP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Fonction_DMP.Click, AutorisationsDMPToolStripMenuItem.Click
        ' Both items only open their submenus.
        CType(sender, ToolStripMenuItem).ShowDropDown()
    End Sub

    ' The DMP's web access for practitioners, where the patient's access and authorisations are managed.
    Private Sub AutorisationsDMP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CréerAccèsPatientToolStripMenuItem.Click, ChangeAutorisationsDMPToolStripMenuItem.Click
        ' identgene must hold a positive number, meaning a current patient; otherwise nothing
        ' happens.
        If Val(identgene) <= 0 Then Exit Sub
        ' The patient is selected in the DMP interface before the web access opens, so that page
        ' works on this patient.
        DMP.dmpInterface.selectionnerPatientDMP(identgene, False)
        DMP.dmpInterface.accesDirectWebPs()
    End Sub

    Private Sub ListeDesDossiersAccedes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListeDesDossiersAccédésDansLesDerniersMoisToolStripMenuItem.Click
        frmTraceDMPautorisation.ShowDialog()
    End Sub

    Private Sub ListeDenvoiDuDMP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListeDenvoiDuDMPToolStripMenuItem.Click
        ' A new list window is created on each click and shown without blocking the main window.
        Dim f As New DMP.ListeDerniersPatientsDMP
        f.Show()
    End Sub

    Private Sub RecupererSurLeDMP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RécupérerSurLeDMPToolStripMenuItem.Click
        If Val(identgene) <= 0 Then Exit Sub
        ' Document retrieval needs a current patient, so it is skipped without one.
        ouvrirRechercheDocumentsDMP()
    End Sub

    Private Sub VersDMPPatient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VersDMPPatientToolStripMenuItem.Click
        If Val(identgene) <= 0 Then Exit Sub
        ' The shared teleservices object is used through its input interface to send this
        ' patient's synthesis to the DMP.
        CType(structures_publiques_generalesVB.teleservices_dossier_patient, Interface_teleservices_dossier_patient_entree).EnvoyerVSM_DMP_Patient(identgene)
    End Sub

    Private Sub INS_Verifier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles INS_Verifier.Click
        ' The identity traits are read from Form2's fields, so the check requires that screen to
        ' be open and a patient to be current.
        If Not is_form_load("Form2", False) OrElse Val(identgene) <= 0 Then Exit Sub
        ' The INS stored on the record is checked (else its NIR), with the record's traits.
        ServiceCommon.NIR_Assure = Replace(traitINS(Form2.TextBox_INS.Text, Form2.secu.Text), " ", "")
        ' The NIR key is cleared; the number from the line above has its spaces removed.
        ServiceCommon.Cle_NIR_Assure = ""
        ' For each trait, traitINS receives two fields: birth name with name, and the first names
        ' field with the first name. Sex is "M" only when masculin is checked; anything else is
        ' sent as "F".
        Teleservices.accesINS.verifINS_preparation(identgene, traitINS(Form2.nomjf.Text, Form2.nom.Text), traitINS(Form2.TextBox_prenoms.Text, Form2.Prenom.Text), Form2.dnaiss.Text,
                                                   IIf(Form2.masculin.Checked, "M", "F"), Nothing, Me)
    End Sub

    Private Sub IntegrerFluxDIdentite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IntégrerFluxDIdentitéToolStripMenuItem.Click
        Teleservices.INSservice.integrerFluxIdentite()
    End Sub

    ' The messages received (HPRIM, MSSanté) and the work list.
    Private Sub GestionDesMessagesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GestionDesMessagesToolStripMenuItem.Click, ListeDeTravailToolStripMenuItem.Click, TableauDeBordDesEchangesMsSantéEtDMPToolStripMenuItem.Click
        ' A new work list window is created on each click. The three handled items, and screen
        ' menu index 8, all end here.
        Dim ls As New Teleservices.frmListeDeTravail()
        ls.Show()
    End Sub

    ' A mail to the current patient, or to the patients of the record screen's list.
    Private Sub NouveauMail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NouveauMailToolStripMenuItem.Click, NouveauMailListeToolStripMenuItem.Click
        ' The list item collects addresses with the query held in g_SQL_string.
        If sender Is NouveauMailListeToolStripMenuItem Then
            ouvrirMail(String.Join(";", adressesPatients(g_SQL_string)))
        ElseIf Val(identgene) > 0 Then
            ' For the current patient, only the numeric value of identgene, through Val and CLng,
            ' enters the query. The addresses found are joined with ";", so two addresses a and b
            ' give "a;b".
            ouvrirMail(String.Join(";", adressesPatients("select identifiant from patient where identifiant = " & CLng(Val(identgene)))))
        Else
            ' With no current patient, the mail opens with no recipient.
            ouvrirMail("")
        End If
    End Sub

    ' The patient's synthesis (VSM) sent to an MSSanté address, as OrdoStruct.btMsSante sends a prescription.
    Private Sub VersAdresseMSSante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VersAdresseMSSantéToolStripMenuItem.Click
        If Val(identgene) <= 0 Then Exit Sub
        ' When no recipient is chosen, the call returns Nothing and the send stops without a
        ' message.
        Dim dest = destinataireMsSante.recupererDestinataireMsSante("SYNTH", True, "")
        If dest Is Nothing Then Exit Sub
        ' The DMP patient is the one whose VSM is sent (as EnvoyerVSM_DMP_Patient selects it).
        If Not DMP.dmpInterface.selectionnerPatientDMP(identgene, False) Then Exit Sub
        ' One UTC time is taken and reused for the feed, the document, the attachment and the
        ' stored record, so all of them carry the same date.
        Dim dateAlim = DateTime.UtcNow
        ' The document is identified as table "60" with the patient's id as its number;
        ' ajouterDocumentMsSante below records the same pair.
        DMP.dmp.setDMPParameter("idTableDocument", "60")
        DMP.dmp.setDMPParameter("idDocumentDansTable", identgene)
        Dim alim As DMPLibrary.ServicesDMP.Alimentation = creerAlim(dateAlim, "SYNTH", False)
        ' Each step that returns Nothing ends the send silently; only the final send reports
        ' success or failure.
        If alim Is Nothing Then Exit Sub
        Dim cda = mVSM.creerStructureDonneesVSM_IxraNix(identgene, mydb, dbOptions)
        ' Without pathology data no synthesis document can be built, so nothing is sent.
        If cda.pathologies Is Nothing Then Exit Sub
        Dim pj = accesMSSante.creerPjDeCDA(alim.creerDocumentSynthese(cda.pathologies, dateAlim, Nothing), alim, dateAlim)
        If pj Is Nothing Then Exit Sub
        ' The subject puts the DMP patient's last name in upper case, then the first name, taken
        ' from the patient selected above.
        Dim sujet As String = "XDM/1.0/DDM+VSM " & structures_publiques_dmp.nom.ToUpper & " " & structures_publiques_dmp.prenom
        If accesMSSante.envoyerPJVersMsSante(CInt(G_IdentUser), "SYNTH", dest.destinataire, sujet, New List(Of accesMSSante.pieceJointe) From {pj}, dest.accuseReception, "", "", False) Then
            ' The exchange is recorded only after a successful send.
            teleservices_lib_dmp.ajouterDocumentMsSante(dateAlim, "60", identgene, dest.destinataire, sujet)
            MsgBox("Message Envoyé")
        Else
            MsgBox("Impossible d'envoyer le message" & ControlChars.NewLine & "Voir les logs pour plus d'informations")
        End If
    End Sub

    Private Sub ConsultationRechercheEprescription_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ConsultationRechercheEprescription.Click
        ' The default instance is shown and focused, so repeated clicks reuse the same window.
        FormVisuEprescription.Show()
        FormVisuEprescription.Focus()
    End Sub

    ' The QR code reader: a click shows what it read and lets it be read again.
    Private Sub ToolStripQrCode_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ToolStripQrCode.MouseDown
        ' A left click opens the reader window; any other button opens the item's drop-down
        ' instead.
        If e.Button = MouseButtons.Left Then
            Teleservices.frmLectQrCode.frmQrCode.Show()
        Else
            ToolStripQrCode.ShowDropDown()
        End If
    End Sub

    ' ---- The window ----
    ' The idle lock ([option] veille): after delaiveille minutes without input, the password is asked again.
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        Try
            Dim info As New Declaration.LASTINPUTINFO
            ' cbSize must hold the structure's size before the call, or GetLastInputInfo fails.
            info.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(info)
            ' When the call fails, this tick is skipped and the timer keeps running.
            If Not Declaration.GetLastInputInfo(info) Then Exit Sub
            ' The idle time is in milliseconds and is cut to whole seconds by integer division:
            ' 125400 ms gives 125.
            Dim inactif As Integer = (Environment.TickCount - info.dwTime) \ 1000
            ' The threshold is read from Timer2.Tag and compared in seconds. The lock applies only
            ' when a password is set in varmp and the password form is not already open.
            If inactif >= Val(Timer2.Tag) AndAlso varmp <> "" AndAlso Not is_form_load("FormMpas", False) Then
                ' The timer is stopped during the modal dialog, so later ticks cannot stack
                ' further lock checks; it restarts once the dialog closes.
                Timer2.Enabled = False
                FormMpas.ShowDialog()
                Timer2.Enabled = True
            End If
        Catch ex As Exception
            ' Without the system's idle time the lock can't be measured.
            Timer2.Enabled = False
        End Try
    End Sub

    ' Closing the main window ends the program through its closing sequence, and starts the backup asked by "Sauvegarde".
    Private Sub MDIForm1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' When Tag holds "EXIT", the handler does nothing.
        If CStr(Me.Tag) = "EXIT" Then Exit Sub
        ' The backup choice is read before quitter_ixranix runs. g_msgbackup is set by
        ' mnu_save_Click just before it closes the window, and the backup file path must be
        ' non-empty.
        Dim sauvegarde As Boolean = CBool(g_msgbackup) AndAlso g_fisibackup <> ""
        quitter_ixranix()
        ' The backup file is opened through the shell only after the closing sequence.
        If sauvegarde Then ShellExecute(0, "open", g_fisibackup, "", "", 1)
    End Sub

    ' Leaving the window with the mouse closes its open menus, but not one the pointer is on (a drop-down or one of its sub-menus).
    Private Sub MDIForm1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        For Each it As ToolStripItem In MainMenu1.Items
            ' A top-level menu with an open drop-down is closed only when the pointer, in client
            ' coordinates, is outside the menu bar and not over that drop-down or any open
            ' sub-menu.
            If TypeOf it Is ToolStripMenuItem AndAlso CType(it, ToolStripMenuItem).DropDown.Visible AndAlso Not MainMenu1.Bounds.Contains(PointToClient(MousePosition)) AndAlso Not sousLaSouris(CType(it, ToolStripMenuItem)) Then CType(it, ToolStripMenuItem).HideDropDown()
        Next
    End Sub

    Private Function sousLaSouris(ByVal menu As ToolStripMenuItem) As Boolean
        ' A hidden drop-down cannot be under the mouse, and its sub-menus are not searched.
        If Not menu.DropDown.Visible Then Return False
        ' A drop-down is a top-level window whose Bounds are in screen coordinates, so it is
        ' compared directly with MousePosition.
        If menu.DropDown.Bounds.Contains(MousePosition) Then Return True
        For Each it As ToolStripItem In menu.DropDownItems
            ' Each sub-menu is checked recursively, down through every visible level.
            If TypeOf it Is ToolStripMenuItem AndAlso sousLaSouris(CType(it, ToolStripMenuItem)) Then Return True
        Next
        Return False
    End Function

    ' ---- Traces and test functions ----
    ' The INS traces: the file where the INSi calls of this installation are logged.
    Private Sub TracesINS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TracesINSToolStripMenuItem.Click
        ' The log path is the patient software directory followed by the TLSI subfolder and the
        ' file name.
        Dim chemin As String = structures_publiques_generalesVB.teleservices_dossier_patient.getBasePatientSoftwareDirectory() & "/TLSI/FisiINS_HISTO.log"
        If System.IO.File.Exists(chemin) Then
            ' The log is opened with the program the shell associates with it.
            ShellExecute(Me.Handle.ToInt32, "open", chemin, "", "", 1)
        Else
            MsgBox("Aucune trace INS.", MsgBoxStyle.Information, "Traces INS")
        End If
    End Sub

    ' A file of the given kind chosen by the user ("" when none).
    Private Function choisirFichier(ByVal l_filtre As String) As String
        CMDialog1Open.Filter = l_filtre
        ' FileName is cleared so the dialog never suggests the previous choice.
        CMDialog1Open.FileName = ""
        ' Cancel or closing the dialog gives "", which every caller treats as no file.
        If CMDialog1Open.ShowDialog() <> DialogResult.OK Then Return ""
        Return CMDialog1Open.FileName
    End Function

    Private Sub ImprimerUnRtf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImprimerUnRtfToolStripMenuItem1.Click
        Dim f As String = choisirFichier("Texte enrichi (*.rtf)|*.rtf")
        ' The file is read as code page 1252, then printed.
        If f <> "" Then printRTFSimple(System.IO.File.ReadAllText(f, System.Text.Encoding.GetEncoding(1252)))
    End Sub

    ' Writes beside the file its cleaned copy (the rich text as the printing of the program reads it).
    Private Sub NettoyerUnRtf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NettoyerUnRtfToolStripMenuItem1.Click
        Dim f As String = choisirFichier("Texte enrichi (*.rtf)|*.rtf")
        If f = "" Then Exit Sub
        Dim propre As String = Teleservices.RtfPrinter.nettoyerRTF(System.IO.File.ReadAllText(f, System.Text.Encoding.GetEncoding(1252)))
        ' The output goes beside the input with "_nettoye" added: a file lettre.rtf gives
        ' lettre_nettoye.rtf in the same folder.
        Dim sortie As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(f), System.IO.Path.GetFileNameWithoutExtension(f) & "_nettoye.rtf")
        ' The cleaned text is written in the same 1252 code page it was read with, and
        ' WriteAllText replaces any earlier output.
        System.IO.File.WriteAllText(sortie, propre, System.Text.Encoding.GetEncoding(1252))
        MsgBox("Fichier écrit : " & sortie, MsgBoxStyle.Information, "Nettoyer un RTF")
    End Sub

    Private Sub OuvrirUnCDA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OuvirUnCDAToolStripMenuItem.Click
        Dim f As String = choisirFichier("Document CDA (*.xml)|*.xml|Tous les fichiers (*.*)|*.*")
        ' The CDA viewer is opened only when a file was chosen.
        If f <> "" Then Teleservices.OutilsCDA.visualiserCDA(f)
    End Sub

    ' The medical summary of the patient, printed for him (preview first).
    Private Sub ImprimerPourLePatient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImprimerPourLePatientToolStripMenuItem.Click
        ' The summary needs a current patient.
        If Val(identgene) <= 0 Then Exit Sub
        Dim cda = mVSM.creerStructureDonneesVSM_IxraNix(identgene, mydb, dbOptions)
        Dim t As New System.Text.StringBuilder
        t.AppendLine("Volet de synthèse médicale du " & Format(Now, "dd/MM/yyyy"))
        If cda.patient IsNot Nothing Then t.AppendLine(cda.patient.nom & " " & cda.patient.prenom)
        t.AppendLine()
        ' Without pathology data the text holds only the title, the name and a blank line.
        If cda.pathologies IsNot Nothing Then
            If cda.pathologies.pathologies.Count > 0 Then t.AppendLine("Pathologies :")
            For Each p In cda.pathologies.pathologies
                t.AppendLine("  - " & p.nomPatho & If(p.etat <> "", " (" & p.etat & ")", ""))
            Next
            If cda.pathologies.allergies.Count > 0 Then t.AppendLine("Allergies :")
            For Each a In cda.pathologies.allergies
                t.AppendLine("  - " & a.nomPatho)
            Next
            If cda.pathologies.traitements.Count > 0 Then t.AppendLine("Traitements au long cours :")
            For Each tr In cda.pathologies.traitements
                t.AppendLine("  - " & tr.medicament)
            Next
        End If
        ' The text is split on CRLF, the line end AppendLine uses on Windows, so each entry is one
        ' printed line; the final line end leaves an empty last entry.
        Dim lignes As String() = t.ToString().Split(New String() {vbCrLf}, StringSplitOptions.None)
        ' n is shared by the page handler across pages, so each page continues where the previous
        ' one stopped.
        Dim n As Integer = 0
        Using doc As New System.Drawing.Printing.PrintDocument
            AddHandler doc.PrintPage, Sub(s, ev)
                                          Using police As New Font("Arial", 11)
                                              Dim y As Single = ev.MarginBounds.Top
                                              While n < lignes.Length AndAlso y + police.GetHeight(ev.Graphics) <= ev.MarginBounds.Bottom
                                                  ev.Graphics.DrawString(lignes(n), police, Brushes.Black, ev.MarginBounds.Left, y)
                                                  y += police.GetHeight(ev.Graphics)
                                                  n += 1
                                              End While
                                          End Using
                                          ' Another page is requested only while lines remain.
                                          ev.HasMorePages = n < lignes.Length
                                      End Sub
            ' BeginPrint resets n, so a print started from the preview starts again at the first
            ' line.
            AddHandler doc.BeginPrint, Sub(s, ev) n = 0
            CPrintReportString.CPrintGrid.Apercu(doc)
        End Using
    End Sub

    ' The health directory (Annuaire Santé): the colleagues and the users updated from it.
    Private Sub MiseAJourManuelleAnnuaireSante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MiseÀJourManuelleAnnuaireSantéToolStripMenuItem.Click
        S_General.onMajPsBase()
    End Sub

    ' The vaccination object of this workstation (typeobjet "vaccin", the one that shows this item) started for the patient.
    Private Sub SynchroniserLesVaccins_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SynchroniserLesVaccinsToolStripMenuItem.Click
        If Val(identgene) <= 0 Then Exit Sub
        ' The patient is not checked against this query; the workstation name is passed as a
        ' parameter rather than built into the SQL.
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pPoste Text ( 255 ); select * from typeobjet where typeobjet.tjs=1 and typeobjet.typeobjet = ""vaccin"" and typeobjet.poste = pPoste")
        qd.Parameters("pPoste").Value = Trim(varposte)
        Dim rs As DAO.Recordset = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Dim nom As String = ""
        ' Only the first matching row is used, and a null nomcour becomes an empty name.
        If Not rs.EOF Then nom = Trim(fonctionsCommunes.videsinull(rs.Fields("nomcour")))
        rs.Close()
        ' Without a vaccination object set for this workstation, nothing is started.
        If nom = "" Then Exit Sub
        ' The object gets the active screen's name, or "Form2" when no screen is active, plus
        ' today's date as dd/MM/yyyy.
        Dim ecran As String = If(ActiveMdiChild IsNot Nothing, ActiveMdiChild.Name, "Form2")
        lanceobjet(nom, "", ecran, Me.Handle.ToInt32, Format(Now, "dd/MM/yyyy"))
    End Sub

    ' ---- Tool bar ----
    ' Each button of the bar (load_toolbar) carries its action code in its Tag ("NN,code,icon"): the same
    ' action as the menu item, or the outside program the [toolbar] keys name.
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Drop-down buttons open their menus and carry no action.
        If TypeOf e.ClickedItem Is ToolStripDropDownButton Then Exit Sub
        ' The code is the second comma-separated part of the Tag. A Tag of Nothing becomes "",
        ' which gives a single part and stops at the next line.
        Dim v As String() = Split(CStr(e.ClickedItem.Tag), ",")
        If v.Length < 2 Then Exit Sub
        ' The code is trimmed and lowercased, so " Ordo" and "ordo" both match. Unknown codes do
        ' nothing.
        Select Case LCase(Trim(v(1)))
            ' File actions reuse the menu handler with the matching menu item as sender, so its
            ' Name selects the same case; "nouveau" takes the _menufichier_3 path.
            Case "nouveau" : _menufichier_Click(_menufichier_3, e)
            Case "ouvrir" : _menufichier_Click(_menufichier_1, e)
            Case "enregistrer" : _menufichier_Click(_menufichier_2, e)
            Case "supprimer" : _menufichier_Click(_menufichier_11, e)
            Case "imprimer" : _menufichier_Click(_menufichier_13, e)
            Case "recherche", "rechercher" : _menufichier_Click(_menufichier_5, e)
            Case "vitale" : _menufichier_Click(_menufichier_7, e)
            Case "fermer"
                If ActiveMdiChild IsNot Nothing Then ActiveMdiChild.Close()
            Case "consult" : gereform1("Form3", 2)
            Case "ordo" : gereform1("Form4ord", 2)
            Case "certif" : gereform1("Form5cer", 2)
            Case "courrier" : gereform1("Form7cou", 2)
            Case "cro" : gereform1("Form8cro", 2)
            Case "corres" : gereform1("Form6cor", 2)
            Case "bio" : gereform1("Bio_Form", 2)
            Case "compta", "comptabilite" : gereform1("Formcptabilisation", 2)
            Case "flash" : gereform1("Formflash", 2)
            ' The authorisations handler does not read its sender or its arguments, so the
            ' toolbar's own are passed through.
            Case "dmp" : AutorisationsDMP_Click(sender, e)
            Case "utilisateurs" : FormParamUsers.ShowDialog()
            ' Each outside program is started only when its path is set; otherwise the button does
            ' nothing.
            Case "agenda" : If vagendapathexe <> "" Then Function_Renamed.shellactivate(vagendapathexe, vagendaname, 0, 4)
            Case "access" : If vaccesspathexe <> "" Then Function_Renamed.shellactivate(vaccesspathexe, vaccessname, 0, 4)
            Case "ag2035" : If vag2035pathexe <> "" Then Function_Renamed.shellactivate(vag2035pathexe, vag2035name, 0, 4)
            Case "blocnote" : If vbnotepathexe <> "" Then Function_Renamed.shellactivate(vbnotepathexe, vbnotename, 0, 4)
            Case "calcul" : If vcalcupathexe <> "" Then Function_Renamed.shellactivate(vcalcupathexe, vcalcuname, 0, 4)
            Case "excel" : If vexcelpathexe <> "" Then Function_Renamed.shellactivate(vexcelpathexe, vexcelname, 0, 4)
            Case "fisipad" : If vfisipadpathexe <> "" Then Function_Renamed.shellactivate(vfisipadpathexe, vfisipadname, 0, 4)
            Case "word" : If vwordpathexe <> "" Then Function_Renamed.shellactivate(vwordpathexe, vwordname, 0, 4)
            Case "option1" : If vb1pathexe <> "" Then Function_Renamed.shellactivate(vb1pathexe, vb1name, 0, 4)
            Case "option2" : If vb2pathexe <> "" Then Function_Renamed.shellactivate(vb2pathexe, vb2name, 0, 4)
            Case "option3" : If vb3pathexe <> "" Then Function_Renamed.shellactivate(vb3pathexe, vb3name, 0, 4)
        End Select
    End Sub

End Class
