Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Members of the consultation screen that its code calls and that stood nowhere: the screen's
''' load, reset and close steps, the objects (icons) of the shown and of the new consultation,
''' the saving of the physiological values, the messages, the history menu and the list-tab
''' titles. They follow the prescription screen's members of the same names.
''' </summary>
Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    Private mycomboconsultype As DAO.Recordset
    ''' <summary>
    ''' This is the index of the consultation shown in Combodate; -1 means none and forces the next
    ''' selection to load.
    ''' </summary>
    Private varcomboconsultdate As Short
    Private Cconsult As String
    ''' <summary>
    ''' It is True while the consultation being written has pending content; while it is True,
    ''' consultation_TextChanged makes no further changes.
    ''' </summary>
    Private l_saveconsult As Boolean
    Private v_prixact As Boolean
    ''' <summary>
    ''' It is cleared by load_function_patient and RAZ_function after the physiological values have
    ''' been loaded or emptied.
    ''' </summary>
    Public l_savephysio As Boolean
    Private vmove As Short
    ''' <summary>
    ''' These hold the objects of the consultation shown and of the new one. Each picture's Tag
    ''' indexes into one of them.
    ''' </summary>
    Private liste_ico_old() As type_liste_ico
    Private liste_ico_new() As type_liste_ico
    Private max_ico As Short
    ''' <summary>
    ''' This is the count of new objects; BtAnnuler_Click deletes that many entries from
    ''' liste_ico_new.
    ''' </summary>
    Private max_ico_new As Short
    Private v_nbs_icone_new As Short
    Private nbs_ico_vue_new As Short

    ''' <summary>Settings of the screen and first patient load.</summary>
    Public Sub load_function_form()
        load_Function()
    End Sub

    ''' <summary>Shows the current patient of Form2, his history and his consultations.</summary>
    Public Sub load_function_patient()
        ' enresize mutes the change handlers while the fields are filled by code, so the load is
        ' not taken for user edits. It must be cleared at the end.
        enresize = True
        ' The leading space is why Form3_Activated trims before comparing names.
        Label2.Text = " " + Form2.nom.Text
        Label3.Text = " " + Form2.Prenom.Text
        ' While Form2 shows its death label, that label's tooltip text replaces Label20's text.
        If Form2.Label_deces.Visible Then
            Label5.Text = Form2.ToolTip1.GetToolTip(Form2.Label_deces)
        Else
            Label5.Text = Form2.Label20.Text
        End If
        ' Text1 holds today's date and is the reference that the Combodate handler uses with each
        ' consultation date.
        Text1.Text = Now.ToString("dd/MM/yyyy")
        loadpa()
        loadphysio(False)
        l_savephysio = False
        ' The memo is set to -1 before comboprecedente so the first selection it makes is
        ' displayed.
        varcomboconsultdate = -1
        comboprecedente()
        ' The new objects decide whether the save and cancel buttons start enabled.
        load_liste_icone_new()
        me_hided = False
        enresize = False
    End Sub

    ''' <summary>Consultations alone (1) or with the prescriptions (2), the latter needing the read
    ''' right on prescriptions.</summary>
    Private Sub load_choix_Consult_Ordo()
        ' The prescription view (2) needs both varco = 1 and the read right. In every other case
        ' varco is forced to 0, so a 1 without the right falls back to view 1.
        If varco = 1 And controle_droit("Form4ord", "Lecture") Then
            Choix_Column_TLP2_2_1_1(2)
        Else
            varco = 0
            Choix_Column_TLP2_2_1_1(1)
        End If
    End Sub

    ''' <summary>The two view buttons keep their width; the list of reasons takes the rest.</summary>
    Private Sub Fix_Column_TLP2_2_1_2()
        ' Both button columns get an absolute width equal to their button, so any resize leaves
        ' the remaining space to the other columns.
        TLP2_2_1_2.ColumnStyles(0).SizeType = SizeType.Absolute
        TLP2_2_1_2.ColumnStyles(0).Width = btconscons.Width
        TLP2_2_1_2.ColumnStyles(1).SizeType = SizeType.Absolute
        TLP2_2_1_2.ColumnStyles(1).Width = btconsordo.Width
    End Sub

    ''' <summary>Shows (1) or hides (0) the text-format buttons beside commandformat.</summary>
    Sub Choix_Column_TLP3_2(ByVal cl As Integer)
        ' Column 1 is percent-sized: width 0 collapses it, and 100 gives it its share again.
        TLP3_2.ColumnStyles(1).SizeType = SizeType.Percent
        If cl = 0 Then
            TLP3_2.ColumnStyles(1).Width = 0
            panelformat.Visible = False
            commandformat.Text = "F>"
        Else
            TLP3_2.ColumnStyles(1).Width = 100
            panelformat.Visible = True
            commandformat.Text = "<F"
        End If
    End Sub

    Private Sub AddClickHandlers(ctrl As Control)
        ' The handler is added recursively to every nested control, so a click anywhere on the
        ' form reaches GlobalMouseDown.
        AddHandler ctrl.MouseDown, AddressOf GlobalMouseDown
        For Each c As Control In ctrl.Controls
            AddClickHandlers(c)
        Next
    End Sub

    ''' <summary>A click outside the structured-history pop-ups closes them.</summary>
    Private Sub GlobalMouseDown(sender As Object, e As MouseEventArgs)
        ' The click point is taken to screen coordinates and then into AnteStruct1's client
        ' coordinates. Those are the coordinates in which the Bounds of f and editMnu are tested.
        Dim pnt As Point = AnteStruct1.PointToClient(CType(sender, Control).PointToScreen(e.Location))
        If AnteStruct1.f.Visible Then
            If Not AnteStruct1.f.Bounds.Contains(pnt) Then
                ' The parent is read late-bound. A click on a direct child of AnteStruct1 hides f
                ' only when disablenextnodeSelect is False; a click elsewhere outside f always
                ' hides it.
                If sender.parent.name = AnteStruct1.Name Then
                    If AnteStruct1.disablenextnodeSelect = False Then AnteStruct1.f.Hide()
                Else
                    AnteStruct1.f.Hide()
                End If
            End If
        End If
        If AnteStruct1.editMnu.Visible Then
            ' The edit menu is hidden by any click outside its bounds.
            If Not AnteStruct1.editMnu.Bounds.Contains(pnt) Then AnteStruct1.editMnu.Hide()
        End If
    End Sub

    ''' <summary>Double buffering of the main panels, reached through reflection.</summary>
    Private Sub sub_DoubleBuffered()
        ' DoubleBuffered is a protected Control property, so it is set through reflection with the
        ' NonPublic flag. Controls lacking it are skipped.
        For Each l_ctrl As Control In New Control() {Me, TLP0, TLP1, TLP2, TLP2_1, TLP2_2, TLP3, TLP_Ante, TLP_info}
            Dim l_pi As System.Reflection.PropertyInfo = l_ctrl.GetType().GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
            If l_pi IsNot Nothing Then l_pi.SetValue(l_ctrl, True, Nothing)
        Next
    End Sub

    ''' <summary>Titles of the left-hand list tabs (all consultations or the last ones).</summary>
    Sub loadcombotab(Optional ByRef l_ttes As Boolean = False)
        ' While column 0 of TLP2_2 has zero width, the tab list is left untouched.
        If TLP2_2.ColumnStyles(0).Width = 0 Then Exit Sub
        ListTab.Items.Clear()
        ' Only the first item changes with l_ttes, and Label1 mirrors it. The order of the four
        ' items is the one that ListTab_Click maps.
        If l_ttes = True Then
            ListTab.Items.Add(FlashScreen.ChargerRessource(161))
            Label1.Text = FlashScreen.ChargerRessource(161)
        Else
            ListTab.Items.Add(FlashScreen.ChargerRessource(160))
            Label1.Text = FlashScreen.ChargerRessource(160)
        End If
        ListTab.Items.Add(FlashScreen.ChargerRessource(365))
        ListTab.Items.Add(FlashScreen.ChargerRessource(364))
        ListTab.Items.Add(FlashScreen.ChargerRessource(376))
        ListTab.SelectedIndex = 0
    End Sub

    ''' <summary>Copies the patient's history texts and their lists from Form2.</summary>
    Public Sub loadante()
        ' These five parallel arrays are indexed 0 to 6 in the same section order as textante and
        ' the menu tags of load_menu_ante. Reordering one without the others would pair the wrong
        ' sources.
        Dim l_combos() As ComboBox = {_Comboante_0, _Comboante_1, _Comboante_2, _Comboante_3, _Comboante_4, _Comboante_5, _Comboante_6}
        Dim l_sources() As ComboBox = {Form2.Comboantecedent, Form2.Comboantechi, Form2.Comboobste, Form2.Comboantefa, Form2.Combotrans, Form2.Comboallergies, Form2.Comboante5}
        Dim l_textes() As String = {Form2.antecedent.Text, Form2.antechi.Text, Form2.anteobste.Text, Form2.antefa.Text, Form2.antetrans.Text, Form2.allergies.Text, Form2.ante5.Text}
        Dim l_titres() As String = {Form2.Panel3D3.Text, Form2.Panel3D4.Text, Form2.SSPanel4.Text, Form2.Panel3D5.Text, Form2.SSPanel5.Text, Form2.Panel3D6.Text, Form2.Panel3D9.Text}
        Dim l_boutons() As Button = {_Pante_0, _Pante_1, _Pante_2, _Pante_3, _Pante_4, _Pante_5, _Pante_6}
        appnameini = "consultation"
        For j As Integer = 0 To 6
            ' Bold is used only when vstyletext is set and g_police_resize is not.
            If vstyletext And Not g_police_resize Then
                textante(j).Font = New Font(textante(j).Font, FontStyle.Bold)
            Else
                textante(j).Font = New Font(textante(j).Font, FontStyle.Regular)
            End If
            ' A section whose CAv key is 0 is skipped and keeps its current contents; a missing
            ' key counts as 1.
            If GetPrivateProfileInt(appnameini, "CAv" & Trim(CStr(j)), 1, Filenameini) = 1 Then
                loadcomboante(l_sources(j), l_combos(j))
                textante(j).Text = l_textes(j)
                l_boutons(j).Text = l_titres(j)
                ' Sections that have text get a different background colour.
                If textante(j).Text <> "" Then textante(j).BackColor = ColorTranslator.FromOle(&HE0FFFF)
                ' With g_belge, sections 0 to 3 are shown read-only with their list disabled.
                If g_belge And j < 4 Then
                    l_combos(j).Enabled = False
                    textante(j).ReadOnly = True
                End If
            End If
        Next
        ' The copy from Form2 is not a pending change, so the flag is cleared after it.
        l_savetextante = False
    End Sub

    ''' <summary>The "add to history" menu: one entry per history section shown.</summary>
    Public Sub load_menu_ante()
        Dim entree As String
        appnameini = "consultation"
        TSMI_Ajouter_ante.DropDownItems.Clear()
        For i As Integer = 0 To 6
            ' The API writes into a 255-space buffer (with a 250 limit passed). It returns the
            ' count of characters copied, which cuts the label to its real length.
            entree = Space(255)
            Dim Longueur As Integer = GetPrivateProfileString("option", "LibAnte" & i, "", entree, 250, Filenameini)
            Dim entree_label As String = VB.Left(entree, Longueur)
            ' This reads the same CAv key as loadante, so the menu lists the sections that are
            ' shown.
            If GetPrivateProfileInt(appnameini, "CAv" & Trim(i), 1, Filenameini) = 1 Then
                Select Case i
                    ' A section without a LibAnte label in the ini file gets its built-in French
                    ' name.
                    Case 0 : If entree_label = "" Then entree_label = "Antécédents médicaux"
                    Case 1 : If entree_label = "" Then entree_label = "Antécédents chirurgicaux"
                    Case 2 : If entree_label = "" Then entree_label = "Antécédents obstétricaux"
                    Case 3 : If entree_label = "" Then entree_label = "Antécédents familiaux"
                    Case 4 : If entree_label = "" Then entree_label = "Transfusions"
                    Case 5 : If entree_label = "" Then entree_label = "allergies"
                    Case 6 : If entree_label = "" Then entree_label = "Option libre"
                End Select
                With TSMI_Ajouter_ante.DropDownItems.Add(entree_label)
                    ' The Tag is the section index; TSMI_Ajouter_ante_DropDownItemClicked uses it
                    ' to pick the textante box.
                    .Tag = i
                End With
            End If
        Next
    End Sub

    ''' <summary>Shows the [option] message in SSPanel2 when [consultation] msg allows it.</summary>
    Public Sub load_message()
        Dim l_str As String
        Dim l_valeur As Integer
        l_str = Space(255)
        ' The default is "1", so a missing msg key shows the message.
        l_valeur = GetPrivateProfileString("consultation", "msg", "1", l_str, 255, Filenameini)
        l_str = VB.Left(l_str, l_valeur)
        ' The panel is hidden first, so it stays hidden when the message is turned off or empty.
        SSPanel2.Visible = False
        If l_str = "1" Then
            l_str = Space(255)
            l_valeur = GetPrivateProfileString("option", "message", "", l_str, 255, Filenameini)
            l_str = Trim(VB.Left(l_str, l_valeur))
            If l_str <> "" Then
                SSPanel2.Text = l_str
                SSPanel2.Visible = True
                l_str = Space(255)
                l_valeur = GetPrivateProfileString("consultation", "colormsg", "", l_str, 255, Filenameini)
                l_str = Trim(VB.Left(l_str, l_valeur))
                ' colormsg is read as a number and converted from an OLE colour, whose low byte is
                ' red; for example, "255" gives red.
                If l_str <> "" Then SSPanel2.BackColor = ColorTranslator.FromOle(Val(l_str))
            End If
        End If
    End Sub

    ''' <summary>An empty text box takes the default consultation format.</summary>
    Sub si_vide_format(ByRef l_control As System.Windows.Forms.RichTextBox)
        ' Only an empty box is reformatted; a box with text keeps its look.
        If VB.Trim(l_control.Text) = "" Then
            ' With formatRTF2 = 0, only the font style changes. Otherwise, template 2 is inserted
            ' and selected, its font and colours are captured, and the text is removed. The whole
            ' control then takes those values, so the empty box keeps the template's appearance.
            If GetPrivateProfileInt("consultation", "formatRTF2", 0, Filenameini) = 0 Then
                If vstyletext And Not g_police_resize Then
                    l_control.Font = New System.Drawing.Font(l_control.Font, System.Drawing.FontStyle.Bold)
                Else
                    l_control.Font = New System.Drawing.Font(l_control.Font, System.Drawing.FontStyle.Regular)
                End If
            Else
                l_control.SelectedRtf = replaceword(formatTab(2).rtftext, " ", "CONSULTATION")
                l_control.SelectAll()
                Dim l_font As Drawing.Font = l_control.SelectionFont
                Dim l_fore As System.Drawing.Color = l_control.SelectionColor
                Dim l_back As System.Drawing.Color = l_control.SelectionBackColor
                l_control.Text = ""
                l_control.Font = l_font
                l_control.ForeColor = l_fore
                l_control.BackColor = l_back
            End If
        End If
    End Sub

    ''' <summary>Writes the physiological values of the screen into the patient record.</summary>
    Public Sub save_physio()
        Dim rs As DAO.Recordset
        ' With saveauto = 1 the values are written without asking.
        If GetPrivateProfileInt("consultation", "saveauto", 0, Filenameini) = 1 Then
            Response = vbYes
        Else
            g_MSG_titre = FlashScreen.ChargerRessource(103)
            g_MSG1 = FlashScreen.ChargerRessource(370)
            DgDef = vbYesNo + vbExclamation
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
        End If
        ' Any answer other than Yes reloads the values from the record, which drops the edits made
        ' on screen.
        If Response <> vbYes Then
            loadphysio(False)
            Exit Sub
        End If
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select * from patient where identifiant = pIdent")
        qdf.Parameters("pIdent").Value = Val(identgene)
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' BOF and EOF together mean no patient row, so nothing is written.
        If Not (rs.BOF And rs.EOF) Then
            ' The edit and update are wrapped in a transaction that is committed after Update.
            UpgradeSupport.DAODBEngine_definst.BeginTrans()
            rs.Edit()
            rs.Fields("poids").Value = _textinf1_0.Text
            rs.Fields("taille").Value = _textinf1_1.Text
            rs.Fields("pouls").Value = _textinf1_2.Text
            rs.Fields("tamax").Value = _textinf1_3.Text
            rs.Fields("tamin").Value = _textinf1_4.Text
            rs.Fields("DFG").Value = fonctionsCommunes.zerosivide(_textinf1_7.Text)
            ' An empty date box is stored as 0; dateDFG and dateAllait below take the current date
            ' instead.
            rs.Fields("dpoids").Value = IIf(_textinf2_0.Text = "", 0, _textinf2_0.Text)
            rs.Fields("dtaille").Value = IIf(_textinf2_1.Text = "", 0, _textinf2_1.Text)
            rs.Fields("dpouls").Value = IIf(_textinf2_2.Text = "", 0, _textinf2_2.Text)
            rs.Fields("dtamax").Value = IIf(_textinf2_3.Text = "", 0, _textinf2_3.Text)
            rs.Fields("dtamin").Value = IIf(_textinf2_4.Text = "", 0, _textinf2_4.Text)
            ' Check boxes are stored as "1" when checked and "" when not.
            rs.Fields("lentilles").Value = IIf(SSCheck1.Checked, "1", "")
            rs.Fields("pdent").Value = IIf(SSCheck2.Checked, "1", "")
            rs.Fields("pautres").Value = Text13.Text
            rs.Fields("Creatinine").Value = Trim(_textinf1_5.Text)
            rs.Fields("dcreatinine").Value = IIf(_textinf2_5.Text = "", 0, _textinf2_5.Text)
            rs.Fields("DateAmeno").Value = IIf(_textinf2_6.Text = "", 0, _textinf2_6.Text)
            rs.Fields("dateDFG").Value = IIf(_textinf2_7.Text = "", Date.Now, _textinf2_7.Text)
            rs.Fields("compAuteurPhysio").Value = Form2.getCompAuteurPhysio
            rs.Fields("Allaitement").Value = IIf(SSCheckAllait.Checked, "1", "")
            rs.Fields("dateAllait").Value = IIf(_textinf2_8.Text = "", Date.Now, _textinf2_8.Text)
            ' Only the last character of the liver combo's text is used; for example, "Child B"
            ' stores "B". Any other ending stores "".
            Select Case VB.Right(ComboHepatique.Text, 1)
                Case "A", "B", "C"
                    rs.Fields("InsuffisanceHepatique").Value = VB.Right(ComboHepatique.Text, 1)
                Case Else
                    rs.Fields("InsuffisanceHepatique").Value = ""
            End Select
            ' Datemaj is written as text in dd/MM/yyyy HH:mm:ss form.
            rs.Fields("Datemaj").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")
            rs.Update()
            UpgradeSupport.DAODBEngine_definst.CommitTrans()
            rs.Close()
            ' An open prescription screen reloads its values so both screens show the saved data.
            If is_form_load("Form4ord") Then Form4ord.loadphysio(False)
        End If
    End Sub

    ''' <summary>Empties the screen for another patient.</summary>
    Private Sub RAZ_function()
        enresize = True
        ' A pending consultation is cancelled through the button. BtAnnuler_Click may ask first,
        ' before the fields are emptied.
        If Me.Btannuler.Enabled Then Me.Btannuler.PerformClick()
        Label2.Text = ""
        Label3.Text = ""
        Label5.Text = ""
        clear_liste_icones(panel_liste)
        clear_liste_icones(panel_new_liste)
        Text1.Text = Now.ToString("dd/MM/yyyy")
        consultation.Text = ""
        motif.Text = ""
        Text3.Clear()
        SSLabel_nbrC.Text = "0/0"
        Labelnbs.Text = ""
        Combodate.Items.Clear()
        Combomotif.Items.Clear()
        For j As Integer = 0 To 6
            textante(j).Text = ""
        Next
        For Each l_tb As TextBox In New TextBox() {_textinf1_0, _textinf1_1, _textinf1_2, _textinf1_3, _textinf1_4, _textinf1_5, _textinf1_7, _textinf2_0, _textinf2_1, _textinf2_2, _textinf2_3, _textinf2_4, _textinf2_5, _textinf2_6, _textinf2_7, _textinf2_8, Text13}
            l_tb.Text = ""
        Next
        SSCheckAllait.Checked = False
        SSCheck1.Checked = False
        SSCheck2.Checked = False
        ' The pending flags are cleared last, so the emptying is not counted as edits.
        l_savetextante = False
        l_savephysio = False
        l_saveconsult = False
        _SSPanel3_3.BackColor = System.Drawing.Color.Transparent
        RichTextBoxflash.Text = ""
        enresize = False
    End Sub

    ''' <summary>Closing steps: counters, menus and the saved window geometry.</summary>
    Public Sub FormClosed_function()
        BackgroundImage = Nothing
        MDIForm1._menufichier_2.Enabled = False
        Try
            ' The counter in MDIForm1.Tag drops by one. A Tag that does not convert to a number,
            ' such as an empty one, is ignored.
            MDIForm1.Tag = CDbl(MDIForm1.Tag) - 1
        Catch ex As Exception
        End Try
        MDIForm1._menuecran_0.Enabled = True
        ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
        vopenconsult = 0
        Tag = 2
        If Left <> Width Then
            If Not (WindowState = System.Windows.Forms.FormWindowState.Minimized And g_ger_resize = True) Then
                If MDIForm1._menuoption_6.Checked Then
                    appnameini = "consultation"
                    ' Each pixel value is multiplied by 15, which gives twips at 96 dpi. The
                    ' geometry is saved only when the option menu item is checked and the window
                    ' is not minimised with g_ger_resize set.
                    savesize(15 * Width, 15 * Height, 15 * Top, 15 * Left, CInt(WindowState), System.Drawing.ColorTranslator.ToOle(BackColor), appnameini)
                    savePA(Me)
                End If
            End If
        End If
        consultation.Text = ""
        ' varformulaire is set to "aucun" once the screen is closed.
        varformulaire = "aucun"
        If g_form_max Then Check_Form2_visible(Name)
    End Sub

    ''' <summary>Icons of the objects attached to the consultation shown.</summary>
    Public Sub load_liste_icone()
        Dim l_read_ini As type_var_load
        ' The file fields are preset to "" before OBJET fills the structure.
        l_read_ini.file_doc = ""
        l_read_ini.file_exe = ""
        ' The same guards as the date handler: without a valid selection, the icons of the
        ' previous consultation stay shown.
        If Combodate.SelectedIndex < 0 Then Exit Sub
        If arrayidentconsult Is Nothing OrElse Combodate.SelectedIndex > UBound(arrayidentconsult) Then Exit Sub
        OBJET.load_liste_icones(liste_ico_old, Val(arrayidentconsult(Combodate.SelectedIndex)), l_read_ini, Me.Name)
        ' An object marked autoload is opened right away with its program.
        If l_read_ini.autoload Then executefichier(l_read_ini.file_exe, l_read_ini.file_doc, Val(Me.Handle))
        show_liste_icon(l_read_ini.nbr_ico, panel_liste, liste_ico_old)
        max_ico = l_read_ini.nbr_ico
    End Sub

    ''' <summary>Icons of the objects created for the new consultation.</summary>
    Public Sub load_liste_icone_new()
        Dim l_read_ini As type_var_load
        Cursor.Current = Cursors.WaitCursor
        ' liste_ico_new is built from the array and count of the new consultation's objects.
        OBJET.load_live_icones(liste_ico_new, arraynewobjetconsult, varnewobjetconsult, l_read_ini)
        show_liste_icon(l_read_ini.nbr_ico, panel_new_liste, liste_ico_new)
        max_ico_new = l_read_ini.nbr_ico
        nbs_ico_vue_new = max_ico_new
        v_nbs_icone_new = max_ico_new
        ' Nothing is pending only when there are no new objects and both the text and the reason
        ' are blank. One attached object with empty text still enables save.
        If max_ico_new = 0 And Trim(consultation.Text) = "" And Trim(motif.Text) = "" Then
            Me.Tag = ""
            BTenregistrer.Enabled = False
            Btannuler.Enabled = False
            MDIForm1._menufichier_2.Enabled = False
            TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
            l_saveconsult = False
        Else
            Form2.Tag = 1
            Me.Tag = 1
            BTenregistrer.Enabled = True
            Btannuler.Enabled = True
            TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", True)
            MDIForm1._menufichier_2.Enabled = True
            l_saveconsult = True
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>One picture per object, left to right, opened by a double click.</summary>
    Private Sub show_liste_icon(ByVal total_ico As Short, ByVal l_panel As Panel, ByVal liste_ico() As type_liste_ico)
        clear_liste_icones(l_panel)
        ' A count of zero or less, or no list, leaves the panel empty after clearing.
        If total_ico <= 0 Or liste_ico Is Nothing Then Exit Sub
        For i As Integer = 1 To total_ico
            ' The loop stops if the count is larger than the array.
            If i - 1 > UBound(liste_ico) Then Exit For
            Dim l_pic As New PictureBox
            ' Icons sit 36 pixels apart; the third one starts at 72.
            l_pic.Left = (i - 1) * 36
            l_pic.Top = _panel_icone_0.Top
            l_pic.Name = "Icone" & Str(i)
            l_pic.SizeMode = PictureBoxSizeMode.AutoSize
            l_pic.ContextMenuStrip = ContextMenuStrip_objet
            ' A missing file or a failed extraction falls back to the built-in image.
            If My.Computer.FileSystem.FileExists(liste_ico(i - 1).fichier_icone) Then
                Try
                    l_pic.Image = System.Drawing.Icon.ExtractAssociatedIcon(liste_ico(i - 1).fichier_icone).ToBitmap()
                Catch ex As Exception
                    l_pic.Image = My.Resources._28
                End Try
            Else
                l_pic.Image = My.Resources._28
            End If
            ' The Tag is the 0-based index into the list, read back by the double-click handlers.
            l_pic.Tag = i - 1
            ToolTip1.SetToolTip(l_pic, liste_ico(i - 1).nomcomplet)
            ' Each panel gets its own double-click handler, so each picks from its own list.
            If l_panel Is panel_liste Then
                AddHandler l_pic.DoubleClick, AddressOf panel_icone_DoubleClick
            Else
                AddHandler l_pic.DoubleClick, AddressOf _panel_new_icone_0_DoubleClick
            End If
            ' Setting Parent places the picture in the panel.
            l_pic.Parent = l_panel
        Next
    End Sub

    ''' <summary>Opens the document of an object with its program.</summary>
    Private Sub ouvrir_objet(ByVal l_ico As type_liste_ico)
        Dim fichier_doc As String = l_ico.fichier_doc
        ' With no program set, the user is asked whether to continue; the default button is No.
        If l_ico.fichier_exe = "" Then
            g_MSG_titre = FlashScreen.ChargerRessource(131)
            g_MSG1 = FlashScreen.ChargerRessource(132)
            If MsgBox(g_MSG1, vbYesNo + vbExclamation + vbDefaultButton2, g_MSG_titre) = vbNo Then Exit Sub
        End If
        ' Dir returns "" for a document that does not exist. " /i" and the ini file path are then
        ' added to the document argument.
        If Dir(fichier_doc) = "" Then fichier_doc = fichier_doc & " /i" & Filenameini
        Try
            executefichier(l_ico.fichier_exe, fichier_doc, Val(Me.Handle.ToInt32))
        Catch ex As Exception
            g_MSG_titre = FlashScreen.ChargerRessource(103)
            g_MSG1 = FlashScreen.ChargerRessource(133)
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        End Try
    End Sub

    Public Sub panel_icone_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If liste_ico_old Is Nothing Then Exit Sub
        ' The picture's Tag, through Val, gives the index into liste_ico_old.
        ouvrir_objet(liste_ico_old(CInt(Val(CStr(CType(eventSender, Control).Tag)))))
    End Sub

    Private Sub _panel_new_icone_0_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _panel_new_icone_0.DoubleClick
        If liste_ico_new Is Nothing Then Exit Sub
        ouvrir_objet(liste_ico_new(CInt(Val(CStr(CType(sender, Control).Tag)))))
    End Sub

    ''' <summary>Copies the objects of the consultation shown into the new consultation.</summary>
    Public Sub copieobjet()
        Dim l_lastident As Integer
        Dim l_RstObjet As DAO.Recordset
        If Combodate.SelectedIndex < 0 Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' This selects the objects attached to the consultation shown, for the current patient.
        Msg = "select * from objet where identpatient = " & identgene & "  and identattach= " & CLng(Val(arrayidentconsult(Combodate.SelectedIndex))) & " and attachobjet=""consultation"""
        l_RstObjet = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
        While Not l_RstObjet.EOF
            l_lastident = l_RstObjet.Fields("identobjet").Value
            ' Each object found is passed to createobjet with its id and the "consultation"
            ' attachment.
            OBJET.createobjet(l_lastident, Me.Handle.ToInt32, "consultation")
            l_RstObjet.MoveNext()
        End While
        l_RstObjet.Close()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>Drops the consultation being written and its new objects.</summary>
    Public Sub BtAnnuler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Btannuler.Click
        ' After a save (saveconsultation sets BTenregistrer's tag) the screen is emptied without asking.
        Dim l_apres_save As Boolean = (CStr(BTenregistrer.Tag) = "yes")
        ' The tag is cleared at once, so only the cancel right after a save skips the question.
        BTenregistrer.Tag = ""
        ' The question is asked only when there is text, a reason or a new object. If the user
        ' refuses, Btannuler.Tag is set to "true"; otherwise it is cleared below.
        If Not l_apres_save And (Trim(consultation.Text) <> "" Or Trim(motif.Text) <> "" Or max_ico_new > 0) Then
            If MsgBox("Abandonner la consultation en cours ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then
                Btannuler.Tag = "true"
                Exit Sub
            End If
        End If
        Btannuler.Tag = ""
        ' Each new object is deleted, as far as both max_ico_new and the list's bounds allow.
        For i As Integer = 0 To max_ico_new - 1
            If liste_ico_new IsNot Nothing AndAlso i <= UBound(liste_ico_new) Then del_un_objet(liste_ico_new(i).ident_objet, -1)
        Next
        ' The new-object array is reset to one slot, with its count at 0.
        ReDim arraynewobjetconsult(0)
        varnewobjetconsult = 0
        consultation.Text = ""
        motif.Text = ""
        ' The emptied box takes the default format again before the buttons are re-evaluated.
        si_vide_format(consultation)
        ' With no objects and blank text and reason, this disables save and cancel.
        load_liste_icone_new()
        Me.Tag = ""
        l_saveconsult = False
    End Sub

End Class
