' Handles the prescription screen of Form4ord: the structured-prescription panel layout chosen
' from INI settings, the chained "next" button, cancelling and resetting a prescription, and
' importing medicines picked in the Vidal forms into the prescription text. Settings are read from
' Filenameini with GetPrivateProfileInt on each call rather than cached. The methods share form
' and global state such as l_saveordo, max_ico_new, arraynewobjetordo, vidxinter and g_ordo_type,
' which they read and then reset. Vidal import works in two steps: the Vidal button opens
' TVS_Form2, and later, when focus enters the button, its Tag names the action that reads
' TVS_Form5's list before that form is disposed. The last two functions turn a CIP code into a
' label, one through VidalAPI and one through the older pack service.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing
Imports System.Windows.Forms
Imports VidalAPI

Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Three layouts are possible. With ordo_struct 1 and ordostructshow 1 (the default), the Os
    ''' panel is shown in detail mode. With ordo_struct 1 and any other ordostructshow value, the
    ''' two-column layout with Line1 is kept. When ordo_struct is absent or not 1, the _Imagetab_4
    ''' tab is also hidden and Label2 is aligned on Comboordonnance instead of the tab.
    ''' </summary>
    Public Sub loadIni_OrdoStruct()
        If DeclareCS32.GetPrivateProfileInt("ordo_struct", "ordo_struct", 0, Filenameini) = 1 Then
            Label2.Left = _Imagetab_4.Left + 25
            If DeclareCS32.GetPrivateProfileInt("ordo_struct", "ordostructshow", 1, Filenameini) <> 1 Then
                Choix_Column_TLP_ordo(2)
                Choix_Column_TLP0(1, 1, 0, 1)
                Line1.Visible = True
            Else
                Choix_Column_TLP_ordo(1)
                Choix_Column_TLP0(1, 0, 1, 1)
                Os.Visible = True
                Line1.Visible = False
                ' The ordostructfull value (default 0) is handed to Mode_détail, which resets and
                ' shows the panel.
                Mode_détail(DeclareCS32.GetPrivateProfileInt("ordo_struct", "ordostructfull", 0, Filenameini))
            End If
        Else
            Choix_Column_TLP_ordo(2)
            Choix_Column_TLP0(1, 1, 0, 1)
            _Imagetab_4.Visible = False
            Choix_Column_TLP3_1(1, False)
            Line1.Visible = True
            Label2.Left = Comboordonnance.Left
        End If
    End Sub
    ''' <summary>
    ''' Resets the structured-prescription panel Os, reloads it, applies the form's styling and
    ''' shows it together with its resize bar.
    ''' </summary>
    Public Sub Mode_détail(ByRef l_index As Short)
        ' A zero id starts from an empty prescription (of the patient shown, not the one saved last).
        Os.IdOrdoStruct = 0
        load_Ordo_struct()
        ' The colours and font weight are copied from the form's own controls.
        Os.FMforecolor = Label1.ForeColor
        Os.FMbackcolorZS = Label7.BackColor
        Os.FMforecolorZS = Label7.ForeColor
        Os.FMFontBold = _SSPanel3_0.Font.Bold
        Os.Visible = True
        Os_BarreResize.Visible = True
    End Sub
    ''' <summary>
    ''' Runs the "next" chain configured for screen 4. load_btsuite_action returns a flag string:
    ''' position 1 is save, 2 is close, 3 is print and 4 is direct print. Print buttons are clicked
    ''' before save and close, so "1110" prints, then saves, then closes.
    ''' </summary>
    Private Sub Bt_suite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Bt_suite.Click
        Dim myid As String
        myid = load_btsuite_action(4)
        If Mid(myid, 3, 1) = "1" Then BTimprimer.PerformClick()
        If Mid(myid, 4, 1) = "1" Then Btdirectprint.PerformClick()
        If Mid(myid, 1, 1) = "1" Then BTenregistrer.PerformClick()
        If Mid(myid, 2, 1) = "1" Then BTfermer.PerformClick()
        ' The screen state for 4 is reloaded afterwards, and actionSuite records that the chain
        ' ran.
        load_btsuite_ecran(4)
        actionSuite = True
    End Sub
    Private Sub Bt_suite_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Bt_suite.MouseUp
        ' MouseButtons values are bit flags (Left &H100000, Right &H200000), so integer division
        ' gives 1 for left and 2 for right.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then
            Formparamprop.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Cancels the prescription in progress. Pending antecedent text and physiological data are
    ''' saved first, whatever the later answer. The user is asked only when vmsgcancel is set and
    ''' the save button is not tagged "yes". The longer message is used when new icons were added
    ''' (max_ico_new &gt; 0).
    ''' </summary>
    Public Sub BtAnnuler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Btannuler.Click
        Cursor.Current = Cursors.WaitCursor
        If l_savetextante Then
            save_antetext()
            l_savetextante = False
        End If
        If l_savephysio Then
            save_physio()
            l_savephysio = False
        End If
        If l_saveordo Then
            ' A "yes" tag on the save button acts as a one-shot confirmation: the dialog is
            ' skipped and the tag is cleared, so the next cancel asks again.
            If BTenregistrer.Tag = "yes" Then
                Response = MsgBoxResult.Yes
                BTenregistrer.Tag = ""
            ElseIf vmsgcancel Then
                g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
                g_MSG1 = FlashScreen.ChargerRessource(170, "", "", "", "", "")
                g_MSG2 = FlashScreen.ChargerRessource(171, "", "", "", "", "")
                If max_ico_new > 0 Then
                    DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation
                    Response = MsgBox(g_MSG1 & g_MSG2, DgDef, g_MSG_titre)
                Else
                    DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation
                    Response = MsgBox(g_MSG2, DgDef, g_MSG_titre)
                End If
            Else
                Response = MsgBoxResult.Yes
            End If
            Select Case Response
                Case MsgBoxResult.Yes
                    ' Id 0 reloads an empty structured prescription; the type, e-prescription
                    ' checkbox, authorised pharmacy and current type are returned to their
                    ' defaults.
                    If Os.Visible Then
                        Os.IdOrdoStruct = 0
                        Os.ChargerOrdonnance(False)
                        Os.Afficher()
                        Os.cmbOrdoType.Text = ""
                        Os.tbOrdoType.Text = ""
                        Os.CheckBox_ePrescription.Checked = True
                        pharmacieHabilitee = ""
                        Os.Label_pharmacieHabilitee.Text = ""
                        g_OrdoTypeEncours = ""
                    End If
                    ordonnance.Text = ""
                    ordo2.Text = ""
                    Checkbz.Checked = False
                    Dim i, anc_index As Integer
                    ' Objects created for this prescription are deleted one by one, the array is
                    ' shrunk back to index 0 and the icon list cleared. max_ico_new is reset in
                    ' both branches, so the next prompt uses the short message.
                    If varnewobjetordo Then
                        anc_index = max_ico_new
                        For i = 1 To anc_index
                            del_un_objet(arraynewobjetordo(i), 0)
                            arraynewobjetordo(i) = -1
                        Next i
                        ReDim arraynewobjetordo(0)
                        max_ico_new = 0
                        clear_liste_icones(panel_new_liste)
                    Else
                        max_ico_new = 0
                    End If
                    varnewobjetordo = False
                    Timer_load_ico.Enabled = True
                    minute2(1)
                    enresize = True
                    Dim val As Integer
                    l_agepoids = ""
                    ordonnance.Text = ""
                    ordo2.Text = ""
                    ' The age/weight header is added only for a known birth date, an age under the
                    ' agemax setting (default 15) and vordopoid equal to -1. For example, a
                    ' 7-year-old with agemax 15 gets a weight line and an age line, each ended by
                    ' CRLF.
                    If Form2.dnaiss.Text <> "" Then
                        val = DeclareCS32.GetPrivateProfileInt("ordonnance", "agemax", "15", Filenameini)
                        If ecartannee(Form2.dnaiss.Text) < val And vordopoid = -1 Then
                            l_saut = Chr(13) & Chr(10)
                            l_poids = FlashScreen.ChargerRessource(172, "", "", "", "", "") & Form2._textinf1_0.Text & FlashScreen.ChargerRessource(173, "", "", "", "", "")
                            l_age = FlashScreen.ChargerRessource(174, "", "", "", "", "") & recup_age(0)
                            l_agepoids = l_poids & l_saut & l_age & l_saut
                        End If
                    End If
                    ' With RTF format 2 active, the header is inserted as selected text so
                    ' existing formatting is kept; otherwise the text is replaced and the caret
                    ' moved to its end.
                    If formatTab(2).enabled Then
                        If l_agepoids <> "" Then ordonnance.SelectedText = l_agepoids
                    Else
                        ordonnance.Text = l_agepoids
                        ordonnance.SelectionStart = Len(ordonnance.Text)
                    End If
                    enresize = False
                    ' Nothing is left to print or save, so the print, save and cancel commands,
                    ' menus and toolbar buttons are disabled and the e-prescription id is cleared.
                    MDIForm1._menufichier_13.Enabled = False
                    BTimprimer.Enabled = False
                    If val = "1" Then
                        Combo_listeordo1.Enabled = False
                    End If
                    Os.Button_detail.Enabled = False
                    BTimprimer_Epres_a_C.Enabled = False
                    BTimprimer_Epres_s_C.Enabled = False
                    Teleservices.ePrescription.identifiantUniqueEPrescription = ""
                    val = DeclareCS32.GetPrivateProfileInt("ordonnance", "ActiverListeOrdo", 0, Filenameini)
                    If val = "1" Then
                        Combo_listeordo1.Enabled = False
                        Combo_listeordo2.Enabled = False
                        Combo_listeordo3.Enabled = False
                    End If
                    Os.lblConsentement.Visible = False
                    enabled_bouton_ordo(False)
                    Btdirectprint.Enabled = False
                    BTenregistrer.Enabled = False
                    Btannuler.Enabled = False
                    g_FichierModeleOrdo = ""
                    MDIForm1._menufichier_2.Enabled = False
                    TSB_Button_enabled(MDIForm1.ToolStrip1, "imprimer,enregistrer", False)
                    If is_form_load("Form4ord", False) Then Me.Activate()
                ' Any other answer keeps the prescription, and the cancel button's Tag is set to
                ' "true" to record the refusal.
                Case Else
                    Btannuler.Tag = "true"
            End Select
        Else
            ' With no unsaved prescription, only the Os panel is reloaded empty; save and cancel
            ' follow l_savetextante.
            If Os.Visible Then
                Os.IdOrdoStruct = 0
                Os.ChargerOrdonnance(False)
                Os.Afficher()
            End If
            BTenregistrer.Enabled = l_savetextante
            Btannuler.Enabled = l_savetextante
        End If
        ' In every branch, the bizone box is checked again when it must always be on or the ALD
        ' ribbon is checked.
        If vbizone_tjs Or SSRibbonALD.Checked Then Checkbz.Checked = True
        BTimprimer.Tag = ""
        ordonnance.Focus()
        Cursor.Current = Cursors.Default
    End Sub
    Public Sub Btcdvidal_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Btcdvidal.Click
        Dim nbEssais As Object
        ' A zero from flicmediavidal blocks the Vidal search with a beep and an information
        ' message, whose text is chosen first by demo mode and then by g_typevidal.
        If flicmediavidal() = 0 Then
            Beep()
            g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
            If vardemo Then
                g_MSG1 = FlashScreen.ChargerRessource(183, "", "", "", "", "")
            Else
                If g_typevidal = 0 Then
                    g_MSG_titre = FlashScreen.ChargerRessource(286, "", "", "", "", "")
                    g_MSG1 = FlashScreen.ChargerRessource(398, "", "", "", "", "")
                Else
                    g_MSG_titre = FlashScreen.ChargerRessource(286, "", "", "", "", "")
                    g_MSG1 = FlashScreen.ChargerRessource(184, "", "", "", "", "")
                End If
            End If
            MsgBox(g_MSG1, MsgBoxStyle.Information, g_MSG_titre)
        Else
            ' Otherwise TVS_Form2 is shown modelessly and the handler returns at once.
            g_inter_replace = False
            TVS_Form2.Show()
            TVS_Form2.Focus()
            On Error GoTo 0
            Exit Sub
            If Err.Number = 5 Then
                nbEssais = nbEssais + 1
                If nbEssais > 10 Then
                    nbEssais = 0
                    Resume Next
                End If
                Resume
            End If
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' The button's Tag works as a one-shot request naming what to do with the Vidal selection when
    ''' focus enters the button; with any other tag the handler leaves without touching the Vidal
    ''' forms.
    ''' </summary>
    Private Sub Btcdvidal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Btcdvidal.Enter
        g_inter_replace = False
        Select Case Btcdvidal.Tag
            Case "compare_selection_vidal"
                compare_selection_vidal()
                ' Clearing the tag stops the same selection from being imported again on the next
                ' focus.
                Btcdvidal.Tag = ""
            Case "recup_selection_vidal"
                recup_selection_vidal()
                Btcdvidal.Tag = ""
            Case Else
                Exit Sub
        End Select
        ' TVS_Form5 is disposed only after an action has run, since the actions above read its
        ' list.
        TVS_Form5.Dispose()
        closevidalafter()
    End Sub
    ''' <summary>
    ''' Copies each row of TVS_Form5's list into vordo as two insertions: the label from column 1
    ''' preceded by the separator, then the dosage from column 2. Column 0 and the label are also
    ''' appended to myarrayinter, counted by vidxinter, before controlecip runs at the end.
    ''' </summary>
    Public Sub recup_selection_vidal()
        Dim i As Integer
        Dim libel1, libel2, l_PA, l_sepa2, l_losepa, l_losepa2, myordo1, myordo2 As String
        Dim l_place As Short
        For i = 0 To TVS_Form5.ListView1.Items.Count - 1
            libel1 = TVS_Form5.ListView1.Items.Item(i).Text
            libel2 = TVS_Form5.ListView1.Items.Item(i).SubItems(1).Text
            l_PA = TVS_Form5.ListView1.Items.Item(i).SubItems(2).Text
            ' When medicines are numbered, the character with code g_asc_num is placed before the
            ' separator.
            If g_num_medic Then
                l_sepa2 = Chr(g_asc_num) & Vsepaposo
            Else
                l_sepa2 = Vsepaposo
            End If
            ' l_place tells add_richtextbox where the text lands. It is 0 when the box is wholly
            ' selected or the caret is at its start, 1 when the character just left of the caret
            ' is a line feed, and 2 otherwise. Mid is 1-based, so for "ab" & vbLf with the caret
            ' at 3 it returns the line feed, giving 1.
            If Len(vordo.Text) = vordo.SelectionLength Or vordo.SelectionStart = 0 Then
                l_place = 0
            Else
                If Asc(Mid(vordo.Text, vordo.SelectionStart, 1)) = 10 Then
                    l_place = 1
                Else
                    l_place = 2
                End If
            End If
            l_losepa = l_sepa2 & libel2
            myordo1 = l_losepa
            l_losepa2 = ""
            ' Format 0 with placeholder PRESCRIPTION takes priority over format 2 with ORDONNANCE.
            ' With neither, l_losepa2 stays empty and add_richtextbox receives only the plain
            ' text.
            If DeclareCS32.GetPrivateProfileInt("ordonnance", "formatRTF0", 0, Filenameini) Then
                l_losepa2 = replaceword(formatTab(0).rtftext, myordo1, "PRESCRIPTION")
            Else
                If DeclareCS32.GetPrivateProfileInt("ordonnance", "formatRTF2", 0, Filenameini) Then l_losepa2 = replaceword(formatTab(2).rtftext, myordo1, "ORDONNANCE")
            End If
            add_richtextbox(vordo, l_losepa2, myordo1, False, l_place, 0)
            ' ReDim Preserve can grow only the last dimension, so entries are stored as columns:
            ' row 0 holds column 0 of the list and row 1 the label.
            ReDim Preserve myarrayinter(1, vidxinter)
            myarrayinter(0, vidxinter) = libel1
            myarrayinter(1, vidxinter) = libel2
            vidxinter += 1
            l_place = 0
            ' At the start of the box the dosage keeps Vsepaposo2. Elsewhere, a g_sautposo of -1
            ' puts it on a new line (l_place 1). Otherwise its separator becomes one space, unless
            ' the caret already follows a space or line feed.
            myordo2 = Vsepaposo2 & l_PA
            If Len(vordo.Text) = vordo.SelectionLength Or vordo.SelectionStart = 0 Then
            Else
                If g_sautposo = -1 Then
                    l_place = 1
                Else
                    If Asc(Mid(vordo.Text, vordo.SelectionStart, 1)) <> 32 And Asc(Mid(vordo.Text, vordo.SelectionStart, 1)) <> 10 Then myordo2 = " " & l_PA
                End If
            End If
            l_losepa2 = ""
            ' Dosage templates follow the same priority: format 1 with POSOLOGIE first, else
            ' format 2.
            If DeclareCS32.GetPrivateProfileInt("ordonnance", "formatRTF1", 0, Filenameini) Then
                l_losepa2 = replaceword(formatTab(1).rtftext, myordo2, "POSOLOGIE")
            Else
                If DeclareCS32.GetPrivateProfileInt("ordonnance", "formatRTF2", 0, Filenameini) Then l_losepa2 = replaceword(formatTab(2).rtftext, myordo2, "ORDONNANCE")
            End If
            add_richtextbox(vordo, l_losepa2, myordo2, False, l_place, 0)
        Next i
        ' controlecip runs once after all rows, and only when at least one entry is counted in
        ' vidxinter or vidxtld.
        If vidxinter + vidxtld >= 1 Then controlecip()
    End Sub

    ''' <summary>
    ''' Rebuilds the prescription text in order: the age/weight header, an optional DUPLICATA
    ''' banner, an intro sentence for the prescription type, then the RTF from get_RTF_ordostuct.
    ''' l_saut is a bare line feed unless the age header is added, which switches it to CRLF for all
    ''' later lines.
    ''' </summary>
    Public Sub RecupererOrdostruct()
        Dim val As Integer
        Dim libel As String = ""
        l_saut = vbLf
        l_agepoids = ""
        ordonnance.Text = ""
        ordo2.Text = ""
        If Form2.dnaiss.Text <> "" Then
            val = DeclareCS32.GetPrivateProfileInt("ordonnance", "agemax", "15", Filenameini)
            If ecartannee(Form2.dnaiss.Text) < val And vordopoid = -1 Then
                l_saut = Chr(13) & Chr(10)
                l_poids = FlashScreen.ChargerRessource(172, "", "", "", "", "") & _textinf1_0.Text & FlashScreen.ChargerRessource(173, "", "", "", "", "")
                l_age = FlashScreen.ChargerRessource(174, "", "", "", "", "") & recup_age(0)
                l_agepoids = l_poids & l_saut & l_age & l_saut
            End If
        End If
        If formatTab(2).enabled Then
            If l_agepoids <> "" Then ordonnance.SelectedText = l_agepoids
        Else
            ordonnance.Text = l_agepoids
            ordonnance.SelectionStart = Len(ordonnance.Text)
        End If
        ' Styling is done in steps: remember the caret, append the text, select from the
        ' remembered position to the end, set SelectionFont, then move the caret to the end. The
        ' banner is set in Arial 22 bold.
        If lf_Duplicata = True Then
            libel = "DUPLICATA"
            val = ordonnance.SelectionStart
            ordonnance.Text = ordonnance.Text & libel & l_saut
            ordonnance.SelectionStart = val
            ordonnance.SelectionLength = Len(ordonnance.Text) - val
            libel = ordonnance.SelectedText
            ordonnance.SelectionFont = New Font("Arial", 22, FontStyle.Bold)
            ordonnance.SelectionStart = Len(ordonnance.Text)
            libel = ""
        End If
        ' Product and preparation prescriptions get no intro. The other listed types get a fixed
        ' sentence naming who performs it, and INFIRMIER adds a home-care line when ADomicile is
        ' set.
        Select Case g_ordo_type
            Case "PRODUITS_SANTE", ""
            Case "PREPARATIONS"
            Case "BIO"
                libel = "Faire pratiquer par le laboratoire les examens suivants :"
            Case "KINE"
                libel = "Faire réaliser par Kinésithérapeute diplomé(e) d'état la prescription suivante :"
            Case "INFIRMIER"
                libel = "Faire réaliser par Infirmièr(e) diplomé(e) d'état la prescription suivante :"
                If OrdoStruct_Renamed.ADomicile Then libel = libel & l_saut & "Soins infirmiers A DOMICILE"
            Case "PEDICURE"
                libel = "Faire pratiquer par Pédicure diplômé(e) d'état le soin suivant :"
            Case "ORTHOPHONISTE"
                libel = "Faire réaliser par Orthophoniste diplomé(e) d'état la prescription suivante :"
            Case "ORTHOPTISTE"
                libel = "Faire réaliser par Orthoptiste diplomé(e) d'état la prescription suivante :"
        End Select
        ' An exceptional-medicine prescription replaces any intro with the attestation text;
        ' %nomdoc and %prenomdoc are left as placeholders here.
        If g_ordo_MEX Then
            libel = "Ordonnances de médicaments, de produits ou de prestations d'exception" & l_saut & l_saut
            libel = libel & "Je soussigné(e), Docteur %nomdoc %prenomdoc, atteste que la prescription concernant le patient susvisé est conforme aux "
            libel = libel & "indications et aux conditions des prescription et d'utilisation prévues par la fiche d’information thérapeutique établie par la "
            libel = libel & "Haute Autorité de Santé. S'il existe, le volet patient de ladite fiche a été remis par mes soins à ce patient."
        End If

        ' The intro is framed by line breaks and set in Arial 12 bold. For example, with the caret
        ' at 20, the selection runs from 20 to the new end.
        If libel <> "" Then
            val = ordonnance.SelectionStart
            ordonnance.Text = ordonnance.Text & l_saut & libel & l_saut
            ordonnance.SelectionStart = val
            ordonnance.SelectionLength = Len(ordonnance.Text) - val
            libel = ordonnance.SelectedText
            ordonnance.SelectionFont = New Font("Arial", 12, FontStyle.Bold)
            ordonnance.SelectionStart = Len(ordonnance.Text)
        End If
        ' The type and flags are one-shot: clearing them here means the next rebuild starts with
        ' no intro or attestation.
        g_ordo_type = ""
        g_ordo_MEX = False
        g_PR = False
        ' When get_ALD_ordostuct is true, get_RTF_ordostuct fills both boxes, with True for
        ' ordonnance and False for ordo2; otherwise only ordonnance is filled, with False.
        If get_ALD_ordostuct() Then
            get_RTF_ordostuct(ordonnance, True)
            get_RTF_ordostuct(ordo2, False)
        Else
            get_RTF_ordostuct(ordonnance, False)
        End If

    End Sub
    ''' <summary>
    ''' Returns the label for a CIP code through VidalAPI. The result is empty when the code is not
    ''' exactly 7 numeric characters or no pack is found. With affdci 1 (the default) the pack name
    ''' is used; otherwise the code structure is loaded and fiche_cip.description is returned. The
    ''' pack is disposed before returning.
    ''' </summary>
    Public Function nv_renvoi_libcip_VidalAPI(ByVal l_cip As String) As String
        Dim afficheruniquementdci As Boolean = True
        Dim libelle As String = ""
        If Len(l_cip) = 7 And IsNumeric(l_cip) Then
            Dim productId As Long
            Dim Pack As Domain.Pack = vapi.GetService(Of VidalAPI.Services.PackService)().SearchByCip(l_cip)
            If Pack IsNot Nothing Then
                If DeclareCS32.GetPrivateProfileInt("vidal", "affdci", 1, Filenameini) = 1 Then
                    productId = Pack.ProductId
                    libelle = Pack.Name
                Else
                    nv_load_structure_cip_VidalAPI(Pack)
                    libelle = fiche_cip.description
                End If

                Pack.Dispose()
            End If
            Return libelle
        End If
        Return libelle
    End Function
    ''' <summary>
    ''' In the older lookup path, a non-zero internal marks a found pack. Its structure is loaded
    ''' into fiche_cip before the handle is released, and the description is then taken.
    ''' </summary>
    Public Function renvoi_libcip(ByRef l_cip As String) As String

        Dim idCIP As Long
        Dim libel As String = ""
        If IsNumeric(l_cip) Then
            Dim Pack As Pack = PackService_searchByCip(newvidalModule1_declaration.VIDALAPI, l_cip)
            If Pack.internal <> 0 Then
                idCIP = Pack_getId(Pack)
                nv_load_structure_cip(Pack)
                Pack_release(Pack)
                libel = fiche_cip.description
            End If
        End If

        ' The descriptions "Fin d'exploitation." and "Erreur ouverture fichier" give an empty
        ' result. Any other description is passed to load_structure_cip, and the description is
        ' then read again from fiche_cip.
        If libel <> "" Then
            If libel = "Fin d'exploitation." Then
                libel = ""
            ElseIf libel = "Erreur ouverture fichier" Then
                libel = ""
            Else
                load_structure_cip(libel)
                libel = fiche_cip.description
            End If
        End If
        Return libel
    End Function
End Class
