Option Strict Off
Option Explicit On

''' <summary>
''' Event handlers of the patient record screen that no code handled: the record buttons (new,
''' open for editing, save, cancel, delete, back to the list), export and printing of the list,
''' the overlay panels, the history lists that add their entry to the history text, and the
''' fields whose change marks the record as modified.
''' </summary>
Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>Adds the entry chosen in a history list to its history text, on a new line.</summary>
    Private Sub ajoute_texte_combo(ByVal l_combo As ComboBox, ByVal l_texte As RichTextBox)
        Dim l_entree As String = Trim(l_combo.Text)
        If l_entree = "" Then Exit Sub
        If Trim(l_texte.Text) <> "" Then l_texte.AppendText(vbCrLf)
        l_texte.AppendText(l_entree)
        change()
    End Sub

    ' A new record, when the user has the creation right (as the File menu checks it).
    Private Sub BTnouveau_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BTnouveau.Click
        ' When controle_droit returns False, the handler leaves before newfiche and the screen is
        ' unchanged.
        If Not controle_droit("Form2", "Création") Then Exit Sub
        newfiche()
    End Sub

    ''' <summary>Opens the record chosen in the list for editing: the list gives way to the tabs.</summary>
    Private Sub BTok_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BTok.Click
        ' Without a selected row there is no record to open, and the handler does nothing.
        If ListViewVirtualMode.SelectedIndices.Count = 0 Then Exit Sub
        ' varnouveau is reset to 0 before the record is shown, as the cancel handler also does.
        varnouveau = 0
        ' LVVM_Affiche_Fiche takes the row index as a string, hence CStr on the first selected
        ' index.
        LVVM_Affiche_Fiche(CStr(ListViewVirtualMode.SelectedIndices(0)))
        ' In this file the flags (False, True, True, False) go with showing a record and (False,
        ' True, False, True) with going back to the list.
        Choix_Column_TLP0(False, True, True, False)
        nom.Focus()
    End Sub

    ''' <summary>Back from the record to the patient list.</summary>
    Private Sub BTfermer_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BTfermer.Click
        ' The handler acts only while column 3 of TLP0 has zero width. The same test guards the
        ' return to the list after saving and the title update in masculin_CheckedChanged.
        If TLP0.ColumnStyles(3).Width = 0 Then
            ' Me.Tag holds "1" while the record has unsaved changes. The question is asked only in
            ' that case, and the cancel handler clears the flag to "".
            If CStr(Me.Tag) = "1" Then
                If MsgBox("Enregistrer les modifications du dossier ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                    ' varformulaire is set to "dossier" just before each call to enregistrer in
                    ' this file.
                    varformulaire = "dossier"
                    enregistrer()
                End If
            End If
            ' The list comes back whatever the answer, so answering No leaves the edits unsaved.
            Choix_Column_TLP0(False, True, False, True)
            ListViewVirtualMode.Focus()
        End If
    End Sub

    ''' <summary>Saves the record, then goes back to the patient list.</summary>
    Private Sub BTenregistrer2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BTenregistrer2.Click
        varformulaire = "dossier"
        enregistrer()
        ' The list is shown again only if Me.Tag is no longer "1" once enregistrer returns. While
        ' the flag stays set, the record remains on screen.
        If TLP0.ColumnStyles(3).Width = 0 And CStr(Me.Tag) <> "1" Then Choix_Column_TLP0(False, True, False, True)
    End Sub

    ''' <summary>Drops the changes and goes back to the list, showing the record chosen there.</summary>
    Private Sub BTannuler_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BTannuler.Click
        ' The modified flag is dropped first, so going back to the list afterwards asks no
        ' question.
        Me.Tag = ""
        varnouveau = 0
        Choix_Column_TLP0(False, True, False, True)
        ' The fields are reloaded from the row selected in the list, which overwrites the edits.
        ' With no selected row, the fields keep what they hold.
        If ListViewVirtualMode.SelectedIndices.Count > 0 Then LVVM_Affiche_Fiche(CStr(ListViewVirtualMode.SelectedIndices(0)))
        IxraNix.Divers.initbtsave()
    End Sub

    Private Sub BTsupprimer_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BTsupprimer.Click
        deldossier()
    End Sub

    ''' <summary>Export of the record shown, or of the list of the last search, by FMie.</summary>
    Private Sub Bt_exporterdossier_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Bt_exporterdossier.Click
        ' Val gives 0 for an empty or non-numeric identgene, which is taken as no record being
        ' shown.
        If Val(identgene) = 0 Then Exit Sub
        ' Val turns the identifier into a number before it goes into the query. For example,
        ' identgene "123abc" gives "... where identifiant = 123".
        ExportDossiers.ExporterDossiers(Filenameini, "select * from patient where identifiant = " & Val(identgene))
    End Sub

    Private Sub Bt_exporterliste_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Bt_exporterliste.Click
        ' g_SQL_string stays empty until a search has run, and then there is nothing to export.
        If g_SQL_string = "" Then Exit Sub
        ' The export uses the very query that filled the list.
        ExportDossiers.ExporterDossiers(Filenameini, g_SQL_string)
    End Sub

    Private Sub Bt_imprimerliste_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Bt_imprimerliste.Click
        MDIForm1.printlist()
    End Sub

    ''' <summary>Runs the last search again.</summary>
    Private Sub bt_requete_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles bt_requete.Click, Bt_requetesmall.Click
        ' Both the large and the small search button come here. They reload the list with the
        ' stored query, or do nothing before any search.
        If g_SQL_string = "" Then Exit Sub
        LVVM_loadList(vnomini, g_SQL_string)
    End Sub

    ''' <summary>The family links panel opens under its button, and closes on a second click.</summary>
    Private Sub Bt_liens_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Bt_liens.Click
        ' A second click on the button hides the open panel and stops there.
        If Panel_liens.Visible Then
            Panel_liens.Visible = False
            Exit Sub
        End If
        ' The button's location is relative to its own container. Mapping it to screen coordinates
        ' and then back into the form's client area puts it in the form's coordinates, where the
        ' panel's Left and Top are set.
        Dim l_pos As Point = Me.PointToClient(Bt_liens.Parent.PointToScreen(Bt_liens.Location))
        ' The panel's right edge lines up with the button's right edge, clamped at 0. For example,
        ' a button at X 500 and 80 wide with a 300-wide panel gives Left 280. A button at X 100
        ' would give -120, which becomes 0.
        Panel_liens.Left = Math.Max(0, l_pos.X + Bt_liens.Width - Panel_liens.Width)
        Panel_liens.Top = l_pos.Y + Bt_liens.Height
        ' Its Modifier button (hidden in the designer) opens the links screen.
        SSCommand10.Visible = True
        Panel_liens.Visible = True
        ' BringToFront keeps the panel above the controls it overlaps.
        Panel_liens.BringToFront()
    End Sub

    ''' <summary>The additional identity traits (INS) open under the name, and close on a second click.</summary>
    Private Sub Button_Nom_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Button_Nom.Click
        If Panel_identite.Visible Then
            Panel_identite.Visible = False
            Exit Sub
        End If
        ' The same coordinate mapping as for the links panel puts the identity panel left-aligned
        ' just under the name field.
        Dim l_pos As Point = Me.PointToClient(nom.Parent.PointToScreen(nom.Location))
        Panel_identite.Left = l_pos.X
        Panel_identite.Top = l_pos.Y + nom.Height
        ' The panel widens to at least the width of divers but never shrinks below its own width.
        Panel_identite.Width = Math.Max(Panel_identite.Width, divers.Width)
        Panel_identite.Visible = True
        Panel_identite.BringToFront()
    End Sub

    Private Sub Button3_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Button3.Click
        ' Button3 only hides the identity panel opened by Button_Nom.
        Panel_identite.Visible = False
    End Sub

    ''' <summary>A colleague chosen in the list joins the practitioners of the record.</summary>
    Private Sub Combomedtrait_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combomedtrait.SelectedIndexChanged
        ' The identifier is read from myarraymedtrait at the combo's index, so the two are
        ' expected to match item by item. No selection, or no array, means nothing is added.
        If Combomedtrait.SelectedIndex < 0 Or myarraymedtrait Is Nothing Then Exit Sub
        ' An index past the array's upper bound is ignored rather than read.
        If Combomedtrait.SelectedIndex > UBound(myarraymedtrait) Then Exit Sub
        Dim l_ident As String = myarraymedtrait(Combomedtrait.SelectedIndex)
        ' Sub-item 2 holds the practitioner's identifier. A colleague already in ListView1 is not
        ' added again, and the record is not marked as modified.
        For Each l_item As ListViewItem In ListView1.Items
            If l_item.SubItems.Count > 2 AndAlso l_item.SubItems(2).Text = l_ident Then Exit Sub
        Next
        ' The new row uses image index 2, with an empty second column and the identifier in both
        ' the third and fourth columns.
        Dim itm As ListViewItem = ListView1.Items.Add(Combomedtrait.Text, 2)
        itm.SubItems.Add("")
        itm.SubItems.Add(l_ident)
        itm.SubItems.Add(l_ident)
        change()
    End Sub

    Private Sub btepifermer_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles btepifermer.Click
        closepidemiologie()
    End Sub

    ''' <summary>A new multi-criteria search starts from an empty list of criteria.</summary>
    Private Sub btnouvelle_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles btnouvelle.Click
        ' The criteria grid, the criterion text and Text3 are emptied, and the save button stays
        ' disabled until there is something to save.
        Grid2.Items.Clear()
        critere.Text = ""
        Text3.Text = ""
        btsave.Enabled = False
        Combo1.Focus()
    End Sub

    ''' <summary>
    ''' Most handlers from here on only call change() when their field's text, check or selection
    ''' changes. Every Enter handler in this file only calls Check_Mode_Modif, as soon as the field
    ''' takes the focus and before anything is typed.
    ''' </summary>
    Private Sub Anom_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Anom.TextChanged
        change()
    End Sub

    Private Sub Aprenom_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Aprenom.TextChanged
        change()
    End Sub

    Private Sub Aregime_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Aregime.TextChanged
        change()
    End Sub

    Private Sub Asecu_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Asecu.TextChanged
        change()
    End Sub

    Private Sub Asecu_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Asecu.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub CP_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CP.TextChanged
        change()
    End Sub

    Private Sub CP_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CP.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub TextBox_INS_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_INS.TextChanged
        change()
    End Sub

    Private Sub TextBox_INS_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_INS.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub TextBox_INSEE_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_INSEE.TextChanged
        change()
    End Sub

    Private Sub TextBox_INSEE_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_INSEE.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub TextBox_OID_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_OID.TextChanged
        change()
    End Sub

    Private Sub TextBox_OID_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_OID.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub TextBox_prenom_utilise_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_prenom_utilise.TextChanged
        change()
    End Sub

    Private Sub TextBox_prenom_utilise_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_prenom_utilise.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub TextBox_prenoms_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_prenoms.TextChanged
        change()
    End Sub

    Private Sub TextBox_prenoms_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_prenoms.Enter
        Check_Mode_Modif()
    End Sub

    ''' <summary>
    ''' _textinf2_0 to _textinf2_8 each mark the record as modified. The list of handlers goes from
    ''' index 5 straight to 7.
    ''' </summary>
    Private Sub _textinf2_0_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _textinf2_0.TextChanged
        change()
    End Sub

    Private Sub _textinf2_1_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _textinf2_1.TextChanged
        change()
    End Sub

    Private Sub _textinf2_2_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _textinf2_2.TextChanged
        change()
    End Sub

    Private Sub _textinf2_3_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _textinf2_3.TextChanged
        change()
    End Sub

    Private Sub _textinf2_4_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _textinf2_4.TextChanged
        change()
    End Sub

    Private Sub _textinf2_5_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _textinf2_5.TextChanged
        change()
    End Sub

    Private Sub _textinf2_7_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _textinf2_7.TextChanged
        change()
    End Sub

    Private Sub _textinf2_8_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _textinf2_8.TextChanged
        change()
    End Sub

    ''' <summary>
    ''' allergies has an Enter handler but no TextChanged handler here. Entries added from its
    ''' history list call change() themselves through ajoute_texte_combo.
    ''' </summary>
    Private Sub allergies_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles allergies.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub ante5_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ante5.TextChanged
        change()
    End Sub

    Private Sub ante5_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ante5.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub antecedent_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles antecedent.TextChanged
        change()
    End Sub

    Private Sub antecedent_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles antecedent.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub antechi_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles antechi.TextChanged
        change()
    End Sub

    Private Sub antechi_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles antechi.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub antefa_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles antefa.TextChanged
        change()
    End Sub

    Private Sub antefa_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles antefa.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub anteobste_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles anteobste.TextChanged
        change()
    End Sub

    Private Sub anteobste_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles anteobste.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub antetrans_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles antetrans.TextChanged
        change()
    End Sub

    Private Sub antetrans_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles antetrans.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub datesitu_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles datesitu.TextChanged
        change()
    End Sub

    Private Sub divers_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles divers.TextChanged
        change()
    End Sub

    Private Sub divers_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles divers.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub dnaiss_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles dnaiss.TextChanged
        ' The record is marked as modified before the age label is worked out again.
        change()
        ' The age beside the birth date, as the prescription computes it (Form4ord.recup_age).
        Label20.Text = If(Len(dnaiss.Text) > 7 AndAlso IsDate(dnaiss.Text), ecartdate(dnaiss.Text, "", 1, 0), "")
    End Sub

    Private Sub dnaiss_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles dnaiss.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub nom_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles nom.TextChanged
        change()
    End Sub

    Private Sub nom_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles nom.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub nomjf_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles nomjf.TextChanged
        change()
    End Sub

    Private Sub nomjf_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles nomjf.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub notesitu_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles notesitu.TextChanged
        change()
    End Sub

    Private Sub numdossier_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles numdossier.TextChanged
        change()
    End Sub

    Private Sub numdossier_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles numdossier.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub Prenom_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Prenom.TextChanged
        change()
    End Sub

    ''' <summary>
    ''' A pick from the Combo4 list can raise both TextChanged and SelectedIndexChanged, so change()
    ''' may run twice for one choice. The same holds for Combogps, Combopro and ComboAville.
    ''' </summary>
    Private Sub Combo4_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo4.TextChanged
        change()
    End Sub

    Private Sub Combo4_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo4.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub Combo4_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo4.SelectedIndexChanged
        change()
    End Sub

    Private Sub Combogps_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combogps.TextChanged
        change()
    End Sub

    Private Sub Combogps_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combogps.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub Combogps_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combogps.SelectedIndexChanged
        change()
    End Sub

    Private Sub Combopro_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combopro.TextChanged
        change()
    End Sub

    Private Sub Combopro_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combopro.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub Combopro_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combopro.SelectedIndexChanged
        change()
    End Sub

    Private Sub ComboAville_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ComboAville.TextChanged
        change()
    End Sub

    Private Sub ComboAville_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ComboAville.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub ComboAville_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ComboAville.SelectedIndexChanged
        change()
    End Sub

    ' A choice made in a history list (or its text confirmed with Enter) is added to the history field it stands over.
    Private Sub ComboHistorique_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Comboallergies.SelectedIndexChanged, Comboante5.SelectedIndexChanged, Comboantecedent.SelectedIndexChanged, Comboantechi.SelectedIndexChanged, Comboantefa.SelectedIndexChanged, Comboobste.SelectedIndexChanged, Combotrans.SelectedIndexChanged
        ' vdowncombo is non-zero only between the opening of a history list and its closing or
        ' Leave. Selection changes with the list closed, such as arrow keys or code, add nothing.
        ' The flag is cleared before the entry is added, so one opening adds at most one entry.
        If vdowncombo Then
            vdowncombo = 0
            ajoute_texte_combo(eventSender, champ_historique(eventSender))
        End If
    End Sub

    Private Sub ComboHistorique_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Comboallergies.KeyDown, Comboante5.KeyDown, Comboantecedent.KeyDown, Comboantechi.KeyDown, Comboantefa.KeyDown, Comboobste.KeyDown, Combotrans.KeyDown
        ' Enter adds whatever text is in the combo, even text that is not one of its items. The
        ' key itself is not suppressed.
        If eventArgs.KeyCode = Keys.Enter Then ajoute_texte_combo(eventSender, champ_historique(eventSender))
    End Sub

    ''' <summary>
    ''' Each history combo is matched by reference to the text it feeds, and the names do not always
    ''' match: Comboobste goes with anteobste and Combotrans with antetrans. Both callers handle
    ''' exactly these seven combos, so the final Nothing is not reached from them.
    ''' </summary>
    Private Function champ_historique(ByVal l_combo As Object) As RichTextBox
        Select Case True
            Case l_combo Is Comboallergies : Return allergies
            Case l_combo Is Comboante5 : Return ante5
            Case l_combo Is Comboantecedent : Return antecedent
            Case l_combo Is Comboantechi : Return antechi
            Case l_combo Is Comboantefa : Return antefa
            Case l_combo Is Comboobste : Return anteobste
            Case l_combo Is Combotrans : Return antetrans
        End Select
        Return Nothing
    End Function

    Public Sub masculin_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles masculin.CheckedChanged
        ' As feminin_CheckedChanged: the title follows the sex newly checked.
        If masculin.Checked = True AndAlso TLP0.ColumnStyles(3).Width = 0 Then
            ' Combo4 is emptied before deftitre runs and then refilled from Declaration.vtitre.
            ' The title shown is therefore whatever deftitre leaves there.
            Combo4.Text = ""
            change()
            IxraNix.Divers.deftitre()
            Combo4.Text = Declaration.vtitre
            ' masculin.Checked is always True in this branch, so LORENTZ always gets True here.
            Label_Lorentz.Text = LORENTZ(_textinf1_1.Text, masculin.Checked)
            Call LISTPATIENT.panel_Ameno(Me.Name, False)
            ' The handler of _textinf1_5 is called directly, with an empty string as sender, so
            ' that its work is redone for the new sex.
            _textinf1_5_TextChanged("", New System.EventArgs())
        Else
            change()
        End If
    End Sub

    Private Sub masculin_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles masculin.Enter
        Check_Mode_Modif()
    End Sub

    Public Sub indetermine_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles indetermine.CheckedChanged
        ' Choosing the indeterminate sex marks the record as modified but updates no title.
        change()
    End Sub

    Private Sub indetermine_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles indetermine.Enter
        Check_Mode_Modif()
    End Sub

    Private Sub CP_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CP.Leave
        ' The city lookup runs only on leaving a 5-character postal code. For example, "75001"
        ' triggers it, while "7500" leaves ville as it is.
        If Len(CP.Text) = 5 Then CP_VILLE.rechercher_ville(CP, ville, Declaration.varpathcdb)
    End Sub

    Private Sub ComboAville_DropDown(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ComboAville.DropDown
        ' This list is filled from Acp just before it opens, not from CP. The CP field feeds ville
        ' instead.
        CP_VILLE.rechercher_ville(Acp, ComboAville, varpathcdb)
    End Sub

    Private Sub nom_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles nom.Leave
        ' pre_cherchedoublon runs with "nom" each time the name field loses the focus.
        pre_cherchedoublon("nom")
    End Sub

    Private Sub dnaiss_GotFocus(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles dnaiss.GotFocus
        ' Selecting the whole date on focus lets typing replace it instead of inserting into it.
        dnaiss.SelectionStart = 0
        dnaiss.SelectionLength = Len(dnaiss.Text)
    End Sub

    Private Sub _Option5_0_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Option5_0.CheckedChanged
        change()
    End Sub

    Private Sub _Option5_1_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Option5_1.CheckedChanged
        change()
    End Sub

    Private Sub _Option5_2_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Option5_2.CheckedChanged
        change()
    End Sub

    Private Sub _Option5_3_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Option5_3.CheckedChanged
        change()
    End Sub

    Private Sub _Option5_4_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Option5_4.CheckedChanged
        change()
    End Sub

    ''' <summary>
    ''' _Option4_0 and _Option4_1 react to Click rather than CheckedChanged. Setting Checked from
    ''' code does not raise Click, so that does not mark the record as modified. Check3D1 below
    ''' behaves the same way.
    ''' </summary>
    Private Sub _Option4_0_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Option4_0.Click
        change()
    End Sub

    Private Sub _Option4_1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Option4_1.Click
        change()
    End Sub

    ''' <summary>
    ''' CheckStateChanged fires whether the box changes by a click or from code.
    ''' </summary>
    Private Sub CheckALD_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CheckALD.CheckStateChanged
        change()
    End Sub

    Private Sub SSCheckAllait_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSCheckAllait.CheckedChanged
        change()
        ' After the modified mark, updateCompAuteurPhysio gets the key "allaitement". The DFG box
        ' passes "dfg" instead.
        updateCompAuteurPhysio("allaitement")
    End Sub

    Private Sub SSCheckDFG_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSCheckDFG.CheckedChanged
        change()
        updateCompAuteurPhysio("dfg")
    End Sub

    Private Sub Check3D1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Check3D1.Click
        change()
    End Sub

    ' Showing the record of the row chosen in the list.
    Private Sub ListViewVirtualMode_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ListViewVirtualMode.SelectedIndexChanged
        ' While a search fills the list or the form is loading, selection changes display nothing.
        If g_en_recherche Or inloadform2 Then Exit Sub
        ' The event also fires when the selection is emptied, and then there is no row to show.
        If ListViewVirtualMode.SelectedIndices.Count = 0 Then Exit Sub
        LVVM_Affiche_Fiche(CStr(ListViewVirtualMode.SelectedIndices(0)))
    End Sub

    ''' <summary>A list of the history fields opened: its choice is taken by SelectedIndexChanged.</summary>
    Private Sub Combohisto_DropDown(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Comboallergies.DropDown, Comboante5.DropDown, Comboantecedent.DropDown, Comboantechi.DropDown, Comboantefa.DropDown, Comboobste.DropDown, Combotrans.DropDown
        ' -1 counts as True where the SelectedIndexChanged handler tests vdowncombo.
        vdowncombo = -1
    End Sub

    Private Sub Combohisto_Ferme(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Comboallergies.DropDownClosed, Comboallergies.Leave, Comboante5.DropDownClosed, Comboante5.Leave, Comboantecedent.DropDownClosed, Comboantecedent.Leave, Comboantechi.DropDownClosed, Comboantechi.Leave, Comboantefa.DropDownClosed, Comboantefa.Leave, Comboobste.DropDownClosed, Comboobste.Leave, Combotrans.DropDownClosed, Combotrans.Leave
        ' Closing the list or leaving the combo clears the flag, so later selection changes add
        ' nothing to the history.
        vdowncombo = 0
    End Sub

    ''' <summary>A double quote typed in a field is stored as a single quote.</summary>
    Private Sub Champ_KeyPress(ByVal eventSender As Object, ByVal eventArgs As KeyPressEventArgs) Handles Anom.KeyPress, Aprenom.KeyPress, Aregime.KeyPress, Asecu.KeyPress, CP.KeyPress, TextBox_prenom_utilise.KeyPress, TextBox_prenoms.KeyPress, allergies.KeyPress, antecedent.KeyPress, antechi.KeyPress, antefa.KeyPress, anteobste.KeyPress, datesitu.KeyPress, divers.KeyPress, dnaiss.KeyPress, nom.KeyPress, nomjf.KeyPress, notesitu.KeyPress, Combo4.KeyPress, Combopro.KeyPress, ComboAville.KeyPress, Comboallergies.KeyPress, Comboante5.KeyPress, Comboantecedent.KeyPress, Comboantechi.KeyPress, Comboantefa.KeyPress, Comboobste.KeyPress, Combotrans.KeyPress, recherche_dnaiss.KeyPress, Combomedtrait.KeyPress, _combo_free_0.KeyPress, _combo_free_1.KeyPress, _combo_free_2.KeyPress, _combo_free_3.KeyPress, Combo1.KeyPress, Combo2.KeyPress
        ' The handler covers text boxes, history combos and search fields alike. A double quote
        ' (34) is replaced by an apostrophe (39) before the control receives the character. A code
        ' of 0 marks the key as handled, so nothing is typed.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 34 Then KeyAscii = 39
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

End Class
