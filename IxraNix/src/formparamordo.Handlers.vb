Partial Class formparamordo

    ' A setting was changed, chosen or left after editing: it is marked for saving.
    Private Sub parametre_modifie(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged, Check11.CheckedChanged, Check12.CheckedChanged, Check15.CheckedChanged, Check18.CheckedChanged, Check19.CheckedChanged, _
            Check2.CheckedChanged, Check20.CheckedChanged, Check3.CheckedChanged, Check4.CheckedChanged, CheckAantefocus.CheckedChanged, _CheckAanteo_0.Click, _
            _CheckAanteo_1.Click, CheckBox_ActiverListeOrdo.CheckedChanged, CheckBox_NumEpresc.CheckStateChanged, CheckBox_NumEpresc.CheckedChanged, _
            CheckBox_RGPD.CheckedChanged, CheckTcomp.CheckedChanged, Check_ActiverOrdoStruct.CheckedChanged, Check_Inter.CheckedChanged, Check_Nbre.CheckedChanged, _
            Check_OrdoTypeStruct.CheckedChanged, Check_Presentation.CheckedChanged, Check_Prix.CheckedChanged, Check_Quadriage.CheckedChanged, _
            Check_Supp.CheckedChanged, Check_Tmois.CheckedChanged, Check_TtesOrdoType.CheckedChanged, Check_bt_location_top.CheckStateChanged, _
            Check_bt_location_top.CheckedChanged, Check_mois.CheckedChanged, Check_ordostructfull.CheckedChanged, Check_ordostructshow.CheckedChanged, _
            Checkformatsep.CheckedChanged, Checkicosep.CheckedChanged, Checkimp.CheckedChanged, Checkrester.CheckedChanged, Checksautposo.CheckedChanged, _
            Text14.TextChanged, Text29.TextChanged, Text38.TextChanged, Text39.TextChanged, Text40.TextChanged, Text41.TextChanged, Text42.TextChanged, _
            Text9.TextChanged, TextBoxMedEx.TextChanged, TextBoxRGPD.TextChanged, Text_age.TextChanged, _CheckAanteo_0.CheckedChanged, _
            _CheckAanteo_1.CheckedChanged, _Checkanteo_0.CheckedChanged, _Checkanteo_1.CheckedChanged, _Checkanteo_2.CheckedChanged, _Checkanteo_3.CheckedChanged, _
            _Checkanteo_4.CheckedChanged, _Checkanteo_5.CheckedChanged, _Checkanteo_6.CheckedChanged, _Checkformat_0.CheckedChanged, _Checkformat_1.CheckedChanged, _
            _Checkformat_2.CheckedChanged, _Option24_0.CheckedChanged, cbImpDirecte.CheckedChanged, checkposoauto.CheckedChanged, text_duree.TextChanged
        ' Controls listed here may also have a handler of their own elsewhere in the class; both
        ' run, and nothing here checks vinload, so values set while settings load raise the flag
        ' too.
        btOK.Tag = True
    End Sub

    ' These settings are numbers: only digits and editing keys are typed.
    Private Sub chiffres_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text14.KeyPress, Text_age.KeyPress, text_duree.KeyPress
        ' Control characters such as backspace still pass, so editing keys work; text pasted into
        ' the box is not filtered, since only keystrokes are checked.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

End Class

Partial Class formparamordo

    ' The font of the title block being edited.
    Private Sub SSCommand_police_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand_police.Click
        ' The dialog opens on the current font of the block at l_rtf_index, which is 0 until a
        ' block is entered or a separator clicked.
        MDIForm1.CMDialog1Font.Font = RichTextBox(l_rtf_index).Font
        If MDIForm1.CMDialog1Font.ShowDialog() = DialogResult.OK Then
            ' Only an OK answer changes the font and marks the form dirty; cancelling leaves both
            ' untouched.
            RichTextBox(l_rtf_index).Font = MDIForm1.CMDialog1Font.Font
            btOK.Tag = True
        End If
    End Sub

    ' A typical prescription ticked or unticked in the list.
    Private Sub ListViewOrdoType_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListViewOrdoType.ItemChecked
        ' Loading the list ticks items and raises this event, so vinload keeps that from counting
        ' as a change.
        If vinload Then Exit Sub
        btOK.Tag = True
    End Sub

    ' Renaming, deleting and typing act on the typical prescription selected.
    Private Sub ListViewOrdoType_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListViewOrdoType.ItemSelectionChanged
        ' The event fires on deselection as well as selection, so the buttons follow the current
        ' selection count, not the item in the event.
        Dim choisi As Boolean = ListViewOrdoType.SelectedItems.Count > 0
        ButtonOrdoModif.Enabled = choisi
        ButtonOrdoSuppr.Enabled = choisi
        ButtonOrdoSimple.Enabled = choisi
        ButtonOrdoSimpleALD.Enabled = choisi
    End Sub

    ' New typical prescription of the current user.
    Private Sub ButtonOrdoNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOrdoNew.Click
        ' InputBox returns an empty string on Cancel, so a cancel and a blank or all-space name
        ' both stop here.
        Dim libelle As String = Trim(InputBox("Nom de l'ordonnance type :", "Ordonnance type"))
        If libelle = "" Then Exit Sub
        ' The name and user go in as DAO parameters, not joined into the SQL text, so quotes in a
        ' name do not break the statement. Each new entry starts with type 'simple'.
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS plib Text (100), puser Long; INSERT INTO ordotype (libelle, typeordo, identuser) VALUES (plib, 'simple', puser)")
        qd.Parameters("plib").Value = libelle
        ' Val gives 0 for a non-numeric user id, so such a row is stored with user 0.
        qd.Parameters("puser").Value = CInt(Val(G_IdentUser))
        qd.Execute()
        ' The list is rebuilt after each change, so it shows what the table now holds.
        loadListViewOrdoType()
    End Sub

    ' Renames the typical prescription selected.
    Private Sub ButtonOrdoModif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOrdoModif.Click
        If ListViewOrdoType.SelectedItems.Count = 0 Then Exit Sub
        ' Only the first selected item is acted on.
        Dim item As ListViewItem = ListViewOrdoType.SelectedItems(0)
        ' The current name is offered as the default; Cancel or a blank name leaves the row
        ' unchanged.
        Dim libelle As String = Trim(InputBox("Nom de l'ordonnance type :", "Ordonnance type", item.Text))
        If libelle = "" Then Exit Sub
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS plib Text (100), pid Long; UPDATE ordotype SET libelle = plib WHERE id = pid")
        qd.Parameters("plib").Value = libelle
        ' The row is matched by the id kept in the item's Tag.
        qd.Parameters("pid").Value = CInt(item.Tag)
        qd.Execute()
        loadListViewOrdoType()
    End Sub

    ' Deletes the typical prescription selected, after confirmation.
    Private Sub ButtonOrdoSuppr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOrdoSuppr.Click
        If ListViewOrdoType.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = ListViewOrdoType.SelectedItems(0)
        ' DefaultButton2 makes No the default, so pressing Enter does not delete.
        If MsgBox("Supprimer l'ordonnance type " & item.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, "Ordonnance type") <> MsgBoxResult.Yes Then Exit Sub
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pid Long; DELETE FROM ordotype WHERE id = pid")
        qd.Parameters("pid").Value = CInt(item.Tag)
        ' The delete is written at once and btOK.Tag is not set, so Cancel on the form does not
        ' undo it.
        qd.Execute()
        loadListViewOrdoType()
    End Sub

    ' The typical prescription selected is a simple one, or a bizone (ALD) one.
    Private Sub ButtonOrdoType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOrdoSimple.Click, ButtonOrdoSimpleALD.Click
        If ListViewOrdoType.SelectedItems.Count = 0 Then Exit Sub
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS ptype Text (50), pid Long; UPDATE ordotype SET typeordo = ptype WHERE id = pid")
        ' One handler serves both buttons: ButtonOrdoSimpleALD writes "ALD" and any other sender
        ' writes "simple".
        qd.Parameters("ptype").Value = IIf(sender Is ButtonOrdoSimpleALD, "ALD", "simple")
        qd.Parameters("pid").Value = CInt(ListViewOrdoType.SelectedItems(0).Tag)
        qd.Execute()
        loadListViewOrdoType()
    End Sub

    ' The colour button of the separator (shown with it) and of the title block being edited, as the
    ' consultation settings have them: the left button applies formatRTF's style 9, the right one 10.
    Private Sub SSCommand11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSCommand11.MouseDown
        ' Same guard as the other separator buttons: nothing happens while the separators are
        ' hidden.
        If Not RichTextBoxsep(0).Visible Then Exit Sub
        ' Only the right button gives style 10; left and middle both give 9.
        formatRTF(IIf(e.Button = MouseButtons.Right, 10, 9), RichTextBoxsep(l_sep_index), True)
    End Sub

    Private Sub sCommand1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sCommand1.MouseDown
        ' Unlike the separator version there is no visibility check; it always acts on the block
        ' at l_rtf_index.
        formatRTF(IIf(e.Button = MouseButtons.Right, 10, 9), RichTextBox(l_rtf_index), True)
    End Sub
End Class
