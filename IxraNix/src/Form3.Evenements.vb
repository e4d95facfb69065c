Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Event handlers of the consultation screen that stood nowhere: the consultation list by date,
''' the typed consultations, the save, close and next-screen buttons, the left-hand panels and
''' the text tools.
''' </summary>
Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>Shows in Text3 the consultation chosen by date, with its objects.</summary>
    Private Sub Combodate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combodate.SelectedIndexChanged
        Dim rs As DAO.Recordset
        Dim l_idx As Integer = Combodate.SelectedIndex
        ' A Tag of "exit" turns this handler off, so code that sets it can change the selection
        ' without loading a consultation.
        If CStr(Combodate.Tag) = "exit" Then Exit Sub
        ' These guards exit before any query when nothing is selected (-1), when there is no id
        ' array, or when the index is past the array's upper bound because the list and the array
        ' are out of step.
        If l_idx < 0 Or arrayidentconsult Is Nothing Then Exit Sub
        If l_idx > UBound(arrayidentconsult) Then Exit Sub
        ' varcomboconsultdate holds the index last shown, so picking the same index again does
        ' nothing. Callers that must force a reload set it to -1 first, which never matches a
        ' valid index.
        If varcomboconsultdate = l_idx Then Exit Sub
        varcomboconsultdate = l_idx
        Cursor.Current = Cursors.WaitCursor
        Text3.Clear()
        ' The id goes in as a typed Long parameter. Val turns the stored text into a number, so
        ' "42" gives 42 and text that is not a number gives 0.
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select * from consultation where identconsultation = pIdent")
        qdf.Parameters("pIdent").Value = Val(arrayidentconsult(l_idx))
        ' A snapshot is enough here because the row is only read.
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not rs.EOF Then
            ' The consultant line, and the reason line below it, appear only when the field is
            ' neither Null nor blank. Each is prefixed with a resource text.
            If Not IsDBNull(rs.Fields("consultant").Value) AndAlso Trim(rs.Fields("consultant").Value) <> "" Then
                add_richtextbox(Text3, "", FlashScreen.ChargerRessource(162) & Trim(rs.Fields("consultant").Value), True, 0, 0)
            End If
            If Not IsDBNull(rs.Fields("motif").Value) AndAlso Trim(rs.Fields("motif").Value) <> "" Then
                add_richtextbox(Text3, "", FlashScreen.ChargerRessource(165) & Trim(rs.Fields("motif").Value), True, 0, 0)
            End If
            ' The stored RTF is used only when both Rtf and Datemaj are non-Null. Otherwise an
            ' empty RTF is passed, and the plain Texte is shown instead.
            add_richtextbox(Text3, IIf(IsDBNull(rs.Fields("Rtf").Value) Or IsDBNull(rs.Fields("Datemaj").Value), "", rs.Fields("Rtf").Value), videsinull(rs.Fields("Texte")), True, 0, 1)
            If IsDate(rs.Fields("Date").Value) Then
                ' The date is reformatted as dd/MM/yyyy and passed to ecartdate with Text1's
                ' value, which load_function_patient sets to today. A field that is not a date
                ' leaves text2 unchanged.
                text2.Text = FlashScreen.ChargerRessource(164) & ecartdate(Convert.ToDateTime(rs.Fields("Date").Value).ToString("dd/MM/yyyy"), Text1.Value, 0, 0)
            End If
        End If
        ' The recordset is closed whether or not a row was found.
        rs.Close()
        Text3.SelectionStart = 0
        ' The counter is 1-based; for example, index 2 in a list of 5 shows "3/5".
        SSLabel_nbrC.Text = (l_idx + 1) & "/" & Combodate.Items.Count
        ' Command3D2 is enabled unless the last entry is shown, and Command3D3 unless the first.
        ' At index 0 of 5, Command3D2 is on and Command3D3 is off.
        Command3D2.Enabled = l_idx < Combodate.Items.Count - 1
        Command3D3.Enabled = l_idx > 0
        ' Combomotif follows the same index when it has that many items. Its Tag holds "combodate"
        ' only while the selection changes, which marks the change as coming from here.
        If l_idx < Combomotif.Items.Count Then
            Combomotif.Tag = "combodate"
            Combomotif.SelectedIndex = l_idx
            Combomotif.Tag = ""
        End If
        ToolTip1.SetToolTip(Combodate, Combodate.Text)
        ' load_liste_icone reads Combodate.SelectedIndex, so it must run after the checks above
        ' have passed.
        load_liste_icone()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>Enter in the typed-consultation list inserts that consultation's text.</summary>
    Public Sub Comboconsultype_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Comboconsultype.KeyDown
        ' Keys.Enter and Keys.Return carry the same key code, so every other key leaves at once.
        If eventArgs.KeyCode <> Keys.Enter And eventArgs.KeyCode <> Keys.Return Then Exit Sub
        Dim rs As DAO.Recordset
        Dim l_titre As String = Trim(Comboconsultype.Text)
        If l_titre = "" Then Exit Sub
        ' Only the title is a parameter; the table name comes from vtb_comboconsultype. Only the
        ' first row with a matching title is used.
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pTitre Text ( 255 ); select * from " & vtb_comboconsultype & " where titre = pTitre")
        qdf.Parameters("pTitre").Value = l_titre
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not rs.EOF Then
            ' The matching text is added to what is already typed in the consultation box, not put
            ' in its place.
            add_richtextbox(consultation, videsinull(rs.Fields("Rtf")), videsinull(rs.Fields("Texte")), True, 0, 0)
            consultation.Focus()
        End If
        rs.Close()
        ToolTip1.SetToolTip(Comboconsultype, Comboconsultype.Text)
    End Sub

    Private Sub Comboconsultype_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Comboconsultype.SelectedIndexChanged
        ' The handler acts only after the list was opened by the user (Comboconsultype_DropDown
        ' sets vdowncombo to -1) and not during a load. It clears the flag so that a later change
        ' made in code inserts nothing.
        If enresize Or vdowncombo = 0 Then Exit Sub
        vdowncombo = 0
        ' A synthetic Enter key event reuses the title lookup of the KeyDown handler.
        Comboconsultype_KeyDown(Comboconsultype, New KeyEventArgs(Keys.Enter))
    End Sub

    Private Sub Comboconsultype_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Comboconsultype.DropDown
        vdowncombo = -1
    End Sub

    Private Sub Comboconsultype_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles Comboconsultype.DropDownClosed
        ToolTip1.SetToolTip(Comboconsultype, Comboconsultype.Text)
    End Sub

    ''' <summary>Opens the editor of the typed consultations, then reloads their list.</summary>
    Private Sub BTconsultype_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTconsultype.Click
        ' Both table globals must be set before the modal Formexam opens. The list is reloaded
        ' once the dialog closes, so any edits made there appear.
        tableorigine = "comboconsultype"
        vtb_tableorigine = vtb_comboconsultype
        Formexam.ShowDialog()
        loadconsultype()
    End Sub

    Private Sub BTenregistrer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTenregistrer.Click
        ' The reset below runs only when saveconsultation returns False. It clears the pending
        ' flag, forces the date list to reload through -1, and re-evaluates the new objects.
        If saveconsultation() = False Then
            l_saveconsult = False
            varcomboconsultdate = -1
            comboprecedente()
            load_liste_icone_new()
        End If
    End Sub

    Private Sub BTfermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

    Private Sub Bt_suite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_suite.Click
        ' actionSuite is True only for the length of the load_btsuite_ecran(2) call.
        actionSuite = True
        load_btsuite_ecran(2)
        actionSuite = False
    End Sub

    Public Sub Form3_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' varformulaire is set even during a resize; everything after that is skipped while
        ' enresize is set.
        varformulaire = Me.Name
        If enresize Then Exit Sub
        varEXIT = False
        ' A form that was hidden reloads the patient. TLP0 is shown again only outside maximised
        ' mode.
        If me_hided = True Then
            load_function_patient()
            If g_form_max <> True Then TLP0.Visible = True
        ElseIf g_form_max = True AndAlso Trim(Label2.Text) <> Trim(Form2.nom.Text) Then
            RAZ_function()
            load_function_patient()
        End If
        ' The combo flags are cleared so that a dropdown state left from before cannot trigger an
        ' insertion.
        vdowncombo = 0
        vkeycombo = 0
        ' The object menu is built only with the "Création" right on this form.
        If controle_droit("Form3", "Création") Then initmenuobjet()
    End Sub

    ' Left-hand panels: last consultations, file summary, physiological data, history,
    ' structured history and DMP documents.
    Private Sub Bt_consult_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_consult.Click
        Choix_Column_TLP2_2(1)
    End Sub

    Private Sub Bt_flash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_flash.Click
        Choix_Column_TLP2_2(2)
        ' The summary list is filled on first display only, while it is still empty.
        If Comboflash.Items.Count = 0 Then loadcomboflash(Comboflash)
    End Sub

    Private Sub Bt_physio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_physio.Click
        Choix_Column_TLP2_2(3)
    End Sub

    Private Sub Bt_ante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_ante.Click
        ' A non-zero AnteStruct option in the ini file selects the structured-history panel (5)
        ' over the plain one (4); a missing key counts as 0.
        If GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini) <> 0 Then
            Choix_Column_TLP2_2(5)
        Else
            Choix_Column_TLP2_2(4)
        End If
    End Sub

    Private Sub Bt_DMP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_DMP.Click
        Choix_Column_TLP2_2(6)
        ' The DMP documents are listed again each time the panel is shown.
        afficherDocumentsDMP(ListView_DMP)
    End Sub

    Private Sub ListView_DMP_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListView_DMP.DoubleClick
        ouvrirDocumentDMP(ListView_DMP)
    End Sub

    Private Sub ListTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListTab.Click
        ' The ListTab items are in the order that loadcombotab adds them, so item 3 opens panel 2
        ' and item 1 opens panel 3.
        Select Case ListTab.SelectedIndex
            Case 0 : Choix_Column_TLP2_2(1)
            Case 1 : Choix_Column_TLP2_2(3)
            Case 2 : Choix_Column_TLP2_2(4)
            Case 3 : Choix_Column_TLP2_2(2)
        End Select
        ListTab.Visible = False
    End Sub

    Private Sub commandformat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles commandformat.Click
        ' The button toggles the format panel: if it is visible, 0 hides it, and otherwise 1 shows
        ' it.
        Choix_Column_TLP3_2(IIf(panelformat.Visible, 0, 1))
    End Sub

    ' Text tools of the consultation box.
    Private Sub Button_gras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_gras.Click
        ' formatRTF takes an action code and the target box. These buttons use codes 0 to 14,
        ' always on the consultation box.
        formatRTF(0, consultation, False)
    End Sub

    Private Sub Button_souligne_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_souligne.Click
        formatRTF(1, consultation, False)
    End Sub

    Private Sub Button_italique_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_italique.Click
        formatRTF(2, consultation, False)
    End Sub

    Private Sub Button_aligne_g_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_aligne_g.Click
        formatRTF(4, consultation, False)
    End Sub

    Private Sub Button_aligne_d_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_aligne_d.Click
        formatRTF(5, consultation, False)
    End Sub

    Private Sub Button_centre_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_centre.Click
        formatRTF(6, consultation, False)
    End Sub

    Private Sub Button_police_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_police.Click
        formatRTF(8, consultation, False)
    End Sub

    Private Sub Button_defaire_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_defaire.Click
        formatRTF(11, consultation, False)
    End Sub

    Private Sub Button_refaire_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_refaire.Click
        formatRTF(12, consultation, False)
    End Sub

    Private Sub Button_zoomM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_zoomM.Click
        formatRTF(13, consultation, False)
    End Sub

    Private Sub Button_zoomP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_zoomP.Click
        formatRTF(14, consultation, False)
    End Sub

    ''' <summary>Any change of the consultation text or reason offers the save.</summary>
    Private Sub consultation_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles consultation.TextChanged
        ' Text set by code during a load (enresize) does not count as an edit.
        If enresize Then Exit Sub
        ' The offer to save is made once: l_saveconsult stays True after it, and text that is
        ' blank or only spaces does not trigger it.
        If Trim(consultation.Text) <> "" And Not l_saveconsult Then
            ' load_liste_icone_new sets this form's Tag back to "" when nothing is left pending.
            Form2.Tag = 1
            Me.Tag = 1
            BTenregistrer.Enabled = True
            Btannuler.Enabled = True
            TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", True)
            MDIForm1._menufichier_2.Enabled = True
            l_saveconsult = True
        End If
    End Sub

    ''' <summary>Deletes the consultation shown, after confirmation.</summary>
    Private Sub Commandsup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Commandsup.Click
        ' Without a selection or an id array, there is nothing to delete.
        If Combodate.SelectedIndex < 0 Or arrayidentconsult Is Nothing Then Exit Sub
        If MsgBox("Supprimer la consultation du " & Combodate.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; delete from consultation where identconsultation = pIdent")
        qdf.Parameters("pIdent").Value = Val(arrayidentconsult(Combodate.SelectedIndex))
        qdf.Execute()
        ' The memo is reset before the list is refilled, so the next selection in Combodate is not
        ' skipped by the same-index check.
        varcomboconsultdate = -1
        Text3.Clear()
        comboprecedente()
    End Sub

End Class
