' Event handlers for a settings dialog that edits the look of list items and manages saved theme
' files. Most check box and combo handlers call changetheme to refresh the preview, and others set
' btOK.Tag to True as an unsaved-changes flag that FormClosing tests. Per-item settings live in
' arrayprop and arraydegrade, always indexed by List3.SelectedIndex, so a valid List3 selection is
' assumed. Buttons named _bttheme_N are wired at load to one handler that dispatches on N to save,
' save under a new name, delete or import a theme file.
Option Strict Off
Option Explicit On
Partial Friend Class Formparamprop
    Inherits System.Windows.Forms.Form
    Private Sub btparcourir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btparcourir.Click
        ' Errors raised before the dialog returns jump to Erreur, which resumes at Sortie and
        ' leaves without touching the item.
        On Error GoTo Erreur
        ' The form goes behind while the shared MDIForm1 open dialog is shown, and BringToFront
        ' below restores it.
        Me.SendToBack()
        MDIForm1.CMDialog1Open.Filter = "*.jpg|*.jpg|*.bmp|*.bmp|*.*|*.*"
        MDIForm1.CMDialog1Open.DefaultExt = "*.jpg"
        MDIForm1.CMDialog1Open.FileName = ""
        MDIForm1.CMDialog1Open.InitialDirectory = ""

        ' And does not short-circuit, so File.Exists also runs on an empty path; it returns False
        ' there. A stored "aucun" marks an item with no image, and it falls to the Else branch
        ' like a missing file.
        If arrayprop(List3.SelectedIndex).pathimage <> "" And System.IO.File.Exists(arrayprop(List3.SelectedIndex).pathimage) Then
            MDIForm1.CMDialog1Open.FileName = RecupererNomFichierexe(arrayprop(List3.SelectedIndex).pathimage)
            MDIForm1.CMDialog1Open.InitialDirectory = RecupererPath(arrayprop(List3.SelectedIndex).pathimage)
        Else
            MDIForm1.CMDialog1Open.FileName = ""
            MDIForm1.CMDialog1Open.InitialDirectory = ""
        End If
        If MDIForm1.CMDialog1Open.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' From here, a failure to load the chosen file jumps to Err_Readfile instead of
            ' Erreur.
            On Error GoTo Err_Readfile
            arrayprop(List3.SelectedIndex).pathimage = MDIForm1.CMDialog1Open.FileName

            btparcourir.Tag = MDIForm1.CMDialog1Open.FileName
            ' If Image.FromFile rejects the file, pathimage has already been set and is then
            ' overwritten with "aucun" by the error block.
            Picture_degrade.BackgroundImage = System.Drawing.Image.FromFile(arrayprop(List3.SelectedIndex).pathimage)
        Else
            ' On cancel the preview is cleared, but the stored path is kept unless it was already
            ' "aucun".
            Picture_degrade.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
            Picture_degrade.BackgroundImage = Nothing

            If arrayprop(List3.SelectedIndex).pathimage = "aucun" Then Check1.Checked = False
        End If
        Me.BringToFront()

        ' The change flag is raised whether the dialog was confirmed or cancelled.
        btOK.Tag = True

Sortie:
        Exit Sub
' An unreadable image marks the item as having no image and hides the preview instead of leaving a
' broken path.
Err_Readfile:
        MsgBox("Ce format d'image n'est pas reconnu!")
        arrayprop(List3.SelectedIndex).pathimage = "aucun"
        Picture_degrade.Visible = False
        Resume Sortie
Fin:
Erreur:
        Resume Sortie
    End Sub
    Private Sub bttheme_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The button index is the part of the name after the 9-character prefix "_bttheme_". For
        ' example "_bttheme_3" has length 10, so Right keeps 1 character, "3", giving case 3. The
        ' name is read through late binding on eventSender.
        Select Case CShort(CInt(Strings.Right(eventSender.name, Len(eventSender.name) - 9)))
            Case 0
                ' Case 0 writes the current appearance over the file of the selected theme, whose
                ' path is looked up in arraythemepath by the item's Value. It then records the
                ' theme title in the main ini and reloads the combo.
                saveapparence(arraythemepath(CType(ComboTheme.SelectedItem, ValueDescriptionPair).Value))
                Dim i As Short = WritePrivateProfileString("option", "titretheme", ComboTheme.Text, Filenameini)
                Call loadcombotheme(False)
                _bttheme_0.Tag = ""

            Case 1 'renommer le theme
                'recup du nouveau nom du theme:
                g_MSG_titre = Label21.Text
                ' The prompt defaults to the current theme name, or to "Thème Nouveau" when the
                ' combo text is empty.
                g_MSG1 = FlashScreen.ChargerRessource(205, g_MSG_titre, "", "", "", "") '("Veuillez saisir le nouveau nom du theme: "
                If ComboTheme.Text = "" Then
                    g_MSG2 = "Thème Nouveau"
                Else
                    g_MSG2 = ComboTheme.Text
                End If
                Me.SendToBack()
                g_MSG_titre = FlashScreen.ChargerRessource(204, "", "", "", "", "") & espace(g_MSG_titre)
                g_MSG2 = InputBox(g_MSG1, g_MSG_titre, Trim(g_MSG2))
                Me.BringToFront()

                ' An empty answer (including Cancel in InputBox) leaves everything unchanged.
                If g_MSG2 <> "" Then
                    Dim lngCount As Object = 0
                    ' Finds the first unused file name themeNNN.fth in varpathmod, using File1
                    ' with the name as its pattern. If theme001.fth and theme002.fth exist, counts
                    ' 1 and 2 match and count 3 yields theme003.fth. At 999 the loop stops even if
                    ' that file exists, so it is reused.
                    Do
                        lngCount = lngCount + 1
                        g_MSG1 = "theme" & Format(lngCount, "000") & ".fth"
                        With File1
                            .Path = varpathmod
                            .Pattern = g_MSG1
                            If .Items.Count = 0 Or lngCount = 999 Then Exit Do
                        End With
                    Loop
                    ' The appearance is saved first, then the title is written into the new file's
                    ' [option] section, so the title is not lost to the save.
                    Call saveapparence(varpathmod & g_MSG1)

                    Dim i As Short = WritePrivateProfileString("option", "titretheme", g_MSG2, varpathmod & g_MSG1)
                    ' _bttheme_2.Tag records the new file only when no theme was selected,
                    ' otherwise "vide". FormClosing reads it to decide whether to delete that
                    ' file.
                    If ComboTheme.Text = "" Then
                        _bttheme_2.Tag = varpathmod & g_MSG1
                    Else
                        _bttheme_2.Tag = "vide"
                    End If

                    Call loadcombotheme(False)
                    ' Reselects the new theme by its displayed text, and the first match wins if
                    ' names repeat. lngCount is an Object, so the loop and indexing are
                    ' late-bound.
                    For lngCount = 0 To ComboTheme.Items.Count - 1
                        If ComboTheme.Items(lngCount).ToString = g_MSG2 Then
                            ComboTheme.SelectedIndex = lngCount
                            Exit For
                        End If
                    Next lngCount
                    _bttheme_0.Tag = ""
                End If

            Case 2 ' Suppression du theme en cours
                g_MSG_titre = FlashScreen.ChargerRessource(141, "", "", "", "", "")
                g_MSG1 = FlashScreen.ChargerRessource(230, ComboTheme.Text, "", "", "", "")
                ' 52 is vbYesNo (4) plus vbExclamation (48).
                DgDef = 52
                Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                ' Any answer other than No deletes. The combo is reloaded and reset to its first
                ' entry only when the file actually existed.
                If Not Response = vbNo Then ' User chose Delete
                    If System.IO.File.Exists(arraythemepath(CType(ComboTheme.SelectedItem, ValueDescriptionPair).Value)) Then
                        Kill(arraythemepath(CType(ComboTheme.SelectedItem, ValueDescriptionPair).Value))
                        Call loadcombotheme(False)
                        If ComboTheme.Items.Count > 0 Then ComboTheme.SelectedIndex = 0
                    End If
                End If
            Case 3
                With MDIForm1.CMDialog1Open
                    .Filter = "*.fth|*.fth"
                    .DefaultExt = "*.fth"
                    .InitialDirectory = varpathmod
                    .FileName = ""
                    ' The dialog result is ignored. Because FileName was cleared just before, a
                    ' cancelled dialog leaves it empty and the import stops.
                    .ShowDialog()
                    If .FileName = "" Then Exit Sub
                End With

                Dim Buffer As String = Space(255)
                ' GetPrivateProfileString returns how many characters it copied into the 255-space
                ' buffer, and Left drops the padding. An imported file with no title proposes
                ' Label21's text instead.
                Dim Size As Integer = GetPrivateProfileString("option", "titretheme", "", Buffer, 255, MDIForm1.CMDialog1Open.FileName)
                Buffer = Strings.Left(Buffer, Size)
                If Buffer = "" Then
                    g_MSG3 = Label21.Text
                Else
                    g_MSG3 = Buffer
                End If

                Me.SendToBack()
                g_MSG1 = FlashScreen.ChargerRessource(205, (Label21.Text), "", "", "", "") '("Veuillez saisir le nouveau nom du theme: "
                g_MSG2 = FlashScreen.ChargerRessource(204, "", "", "", "", "")
                g_MSG2 = InputBox(g_MSG1, g_MSG2 & espace(Label21.Text), Trim(g_MSG3))
                Me.BringToFront()
                If g_MSG2 = "" Then
                    'annulé => on sort
                Else
                    ' The same numbering search as case 1 picks the target name, and the chosen
                    ' file is copied there. Its title is then overwritten with the name entered.
                    Dim lngCount As Object = 0
                    Do
                        lngCount = lngCount + 1
                        g_MSG1 = "theme" & Format(lngCount, "000") & ".fth"
                        With File1
                            .Path = varpathmod
                            .Pattern = g_MSG1
                            If .Items.Count = 0 Or lngCount = 999 Then Exit Do
                        End With
                    Loop
                    FileCopy(MDIForm1.CMDialog1Open.FileName, varpathmod & g_MSG1)

                    Dim i As Short = WritePrivateProfileString("option", "titretheme", g_MSG2, varpathmod & g_MSG1)
                    Call loadcombotheme(False)
                    For lngCount = 0 To ComboTheme.Items.Count - 1
                        If ComboTheme.Items(lngCount).ToString = g_MSG2 Then
                            ComboTheme.SelectedIndex = lngCount
                            Exit For
                        End If
                    Next lngCount
                End If

        End Select
    End Sub
    Private Sub cfisimajDownload_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call changetheme()
    End Sub

    Private Sub Check_Ante_BCB_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Ante_BCB.CheckStateChanged
        Call changetheme()
    End Sub
    Private Sub Check_combo_nbrdrop_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_combo_nbrdrop.CheckStateChanged
        Call changetheme()
    End Sub
    Private Sub Check_exit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_exit.CheckStateChanged
        Call changetheme()
    End Sub
    Private Sub Check_present_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_present.CheckStateChanged
        Call changetheme()
    End Sub

    Private Sub Check_tbsmall_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_tbsmall.CheckStateChanged
        Call changetheme()
        ' Check_tbtext is only usable while Check_tbsmall is checked. E_Check1 applies the same
        ' rule when it re-enables these boxes.
        If Check_tbsmall.CheckState = CheckState.Checked Then
            Check_tbtext.Enabled = True
        Else
            Check_tbtext.Enabled = False
        End If
    End Sub
    Private Sub Check_tbtext_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_tbtext.CheckStateChanged
        Call changetheme()
    End Sub
    Private Sub Check_tbwrap_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_tbwrap.CheckStateChanged
        Call changetheme()
    End Sub

    ''' <summary>
    ''' The bold flag is stored on the current item and shown on both preview controls. Building a
    ''' font with a single style replaces every other style flag on it.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        If Check2.CheckState = CheckState.Checked Then
            arrayprop(List3.SelectedIndex).boldfont = True
            Label_Picture_degrade.Font = New System.Drawing.Font(Label_Picture_degrade.Font, System.Drawing.FontStyle.Bold)
            SSPanel_objet.Font = New System.Drawing.Font(SSPanel_objet.Font, System.Drawing.FontStyle.Bold)
        Else
            arrayprop(List3.SelectedIndex).boldfont = False
            Label_Picture_degrade.Font = New System.Drawing.Font(Label_Picture_degrade.Font, System.Drawing.FontStyle.Regular)
            SSPanel_objet.Font = New System.Drawing.Font(SSPanel_objet.Font, System.Drawing.FontStyle.Regular)
        End If
        Call changetheme()
    End Sub
    Private Sub Checklink_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checklink.CheckStateChanged
        Call changetheme()
    End Sub
    Private Sub Combo_sens_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_sens.SelectedIndexChanged
        ' arraydegrade's pathimage field holds the gradient direction as a 1-based string. The
        ' first entry, index 0, is stored as "1".
        arraydegrade(List3.SelectedIndex).pathimage = CStr(Combo_sens.SelectedIndex + 1)
        ' Combo_sens_DropDown sets this tag when the list opens, and a selection clears it.
        If Combo_sens.Tag = "DropDown" Then Combo_sens.Tag = ""
        ' The gradient is redrawn for any check state other than Unchecked, including
        ' Indeterminate.
        If Check_degrade.CheckState <> CheckState.Unchecked Then form_degrade(Picture_degrade, panel_depart.BackColor, panel_arrivee.BackColor, Combo_sens.SelectedIndex + 1, 1)
        Call changetheme()
    End Sub
    Private Sub Combo_sens_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_sens.DropDown
        Combo_sens.Tag = "DropDown"
    End Sub
    Private Sub Combo_type_image_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_type_image.SelectedIndexChanged
        ' While the combo is disabled, selection changes are ignored, so typeimage is not updated.
        If Combo_type_image.Enabled = False Then
            Exit Sub
        End If
        arrayprop(List3.SelectedIndex).typeimage = Combo_type_image.SelectedIndex

        ' For an item marked "aucun", the preview is cleared and the handler exits before the
        ' layout is set or changetheme runs.
        If arrayprop(List3.SelectedIndex).pathimage = "aucun" Then
            Picture_degrade.BackgroundImage = Nothing
            Picture_degrade.Refresh()
            Exit Sub
        End If
        If System.IO.File.Exists(arrayprop(List3.SelectedIndex).pathimage) Then
            RemplacerImageFond(Picture_degrade, System.Drawing.Image.FromFile(arrayprop(List3.SelectedIndex).pathimage))
        Else
            Picture_degrade.BackgroundImage = Nothing
            Picture_degrade.Refresh()
            MsgBox(" Erreur n° " & Err.Number & ". impossible d'acceder au fichier '" & arrayprop(List3.SelectedIndex).pathimage & "'!", MsgBoxStyle.Critical, "Attention")
        End If
        ' Maps the list index to a layout: 0 None, 1 Stretch, 2 Tile, 3 Center, 4 Zoom, anything
        ' else Center. The layout is applied even when the file was missing.
        Select Case CStr(Combo_type_image.SelectedIndex)
            Case "0"
                Picture_degrade.BackgroundImageLayout = Windows.Forms.ImageLayout.None
            Case "1"
                Picture_degrade.BackgroundImageLayout = Windows.Forms.ImageLayout.Stretch
            Case "2"
                Picture_degrade.BackgroundImageLayout = Windows.Forms.ImageLayout.Tile
            Case "3"
                Picture_degrade.BackgroundImageLayout = Windows.Forms.ImageLayout.Center
            Case "4"
                Picture_degrade.BackgroundImageLayout = Windows.Forms.ImageLayout.Zoom
            Case Else
                Picture_degrade.BackgroundImageLayout = Windows.Forms.ImageLayout.Center
        End Select
        Picture_degrade.Refresh()
        Call changetheme()

    End Sub
    Private Sub Combo16_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo16.TextChanged
        Call changetheme()
    End Sub
    Private Sub Combo16_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo16.SelectedIndexChanged
        Call changetheme()
    End Sub
    Private Sub Combo5_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboTaille.SelectedIndexChanged
        Call changetheme()
    End Sub
    Private Sub Combo6_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo6.SelectedIndexChanged
        Call changetheme()
    End Sub
    Private Sub Combo8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo8.TextChanged
        Call changetheme()
    End Sub
    Private Sub Combo8_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo8.SelectedIndexChanged
        Call changetheme()
    End Sub
    Private Sub Combosize_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosize.TextChanged
        Call changetheme()
    End Sub
    Private Sub Combosize_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosize.SelectedIndexChanged
        Call changetheme()
    End Sub
    Private Sub ComboTheme_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboTheme.SelectedIndexChanged
        ' These two button states change on every selection, even before the form is shown.
        _bttheme_2.Enabled = True
        Button1.Visible = False

        ' Until the form is visible, a selection change does not load a theme.
        If Not Me.Visible Then Exit Sub
        Call loadapparence(arraythemepath(CType(ComboTheme.SelectedItem, ValueDescriptionPair).Value))
        ' After the theme file has filled the arrays, List3's selection handler is re-run for the
        ' current item.
        Call List3_SelectedIndexChanged(List3, New System.EventArgs())

        Call changetheme()
    End Sub
    Private Sub E_Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E_Check1.CheckStateChanged
        ' E_Check, G_Check and E_Check3 changes only mark the dialog as modified; they do not call
        ' changetheme.
        btOK.Tag = True
        If E_Check1.CheckState = CheckState.Checked Then
            Check_tbwrap.Enabled = True
            Check_tbsmall.Enabled = True
            If Check_tbsmall.CheckState = CheckState.Checked Then
                Check_tbtext.Enabled = True
            Else
                Check_tbtext.Enabled = False
            End If
        Else
            Check_tbwrap.Enabled = False
            Check_tbsmall.Enabled = False
            Check_tbtext.Enabled = False
        End If
    End Sub
    Private Sub E_Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E_Check2.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub E_Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E_Check3.CheckStateChanged
        btOK.Tag = True
        If E_Check3.CheckState = CheckState.Checked Then
            Text1.Enabled = True
        Else
            Text1.Enabled = False
        End If
    End Sub
    Private Sub Formparamprop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Clicking the form dismisses the List1 pop-up list.
        If List1.Visible Then List1.Visible = False

    End Sub
    Private Sub Formparamprop_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call ColorZoneSaisie(Me, "mdiform", Filenameini)
        ' Me.Tag holds "load" for the whole initialisation and is cleared once the theme buttons
        ' are wired.
        Me.Tag = "load"
        ' The image-type combo is reset before loadini, and List3 is selected after it, so
        ' per-item controls start from the first item.
        Combo_type_image.SelectedIndex = 0
        Call loadini()
        List3.SelectedIndex = 0
        ' The flag is reset after loading, so changes flagged by handlers that fired during
        ' initialisation do not prompt a save.
        btOK.Tag = False

        ' The dialog opens on tab 0 when is_form_load("Formparam", False) is true, and on tab 6
        ' otherwise.
        If is_form_load("Formparam", False) Then
            SSTab1.SelectedIndex = 0
        Else
            SSTab1.SelectedIndex = 6
        End If

        Check_present.Visible = True
        FrameDelai.Visible = True
        bt_cps.Visible = True
        If g_lectureCPS Then bt_cps.Enabled = True

        Dim ctrlcoll As Windows.Forms.Control, ctrlcoll_child As Windows.Forms.Control, ctrlcoll_child2 As Windows.Forms.Control
        ' Only buttons exactly three levels down (form, container, child container) are wired to
        ' bttheme_ClickEvent. The type test matches the exact Button type name, so subclasses are
        ' not wired.
        For Each ctrlcoll In Me.Controls
            For Each ctrlcoll_child In ctrlcoll.Controls
                For Each ctrlcoll_child2 In ctrlcoll_child.Controls
                    If ctrlcoll_child2.GetType.ToString = "System.Windows.Forms.Button" Then
                        If Mid(ctrlcoll_child2.Name, 1, 9) = "_bttheme_" Then
                            AddHandler ctrlcoll_child2.Click, AddressOf Me.bttheme_ClickEvent

                        End If
                    End If

                Next ctrlcoll_child2
            Next ctrlcoll_child
        Next ctrlcoll
        Me.Tag = ""
        'affichage interface maj. situation

        Label25.Visible = True
        Text_situation.Visible = True
        Bt_reinitsituation.Visible = True
        Label_AM.Visible = True
        Text_AM.Visible = True

        ''met maj.
        If TLSi_AssertionLibrary2.accesPSC.StatePSC.Length = 0 Then btInfos.Visible = False

        ''securisation
        If flg_sherpa Then
            cbSecuriserBase.Visible = True
            ' The box reflects the "securise" key of the appnameini section, where 1 means
            ' checked.
            If GetPrivateProfileInt(appnameini, "securise", 0, Filenameini) = 1 Then cbSecuriserBase.Checked = True Else cbSecuriserBase.Checked = False
        Else
            cbSecuriserBase.Visible = False
        End If

    End Sub
    Private Sub Formparamprop_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' btOK.Tag holds a Boolean, or Nothing if never set; with Option Strict Off it is compared
        ' late-bound with the string "True".
        If btOK.Tag = "True" Then
            g_MSG_titre = FlashScreen.ChargerRessource(273, "", "", "", "", "") '"Mémorisation"
            g_MSG1 = FlashScreen.ChargerRessource(263, "", "", "", "", "") '"Voulez vous sauvegarder les modifications apportées ? "
            ' 51 is vbYesNoCancel (3) plus vbQuestion (32).
            DgDef = 51
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
            Select Case Response
                ' Yes saves and returns at once, so the theme file cleanup below is skipped.
                Case MsgBoxResult.Yes
                    Call saveini()
                    Exit Sub
                ' Cancel stops the close. No falls through to the cleanup and closes without
                ' saving.
                Case MsgBoxResult.Cancel
                    Cancel = True
                    eventArgs.Cancel = Cancel
                    Exit Sub
                Case MsgBoxResult.No

            End Select
        End If

        Dim Buffer As String = Space(255)
        ' When the main ini has no theme title, the theme file created in this session (tracked in
        ' _bttheme_2.Tag) is deleted. The "vide" marker keeps it.
        Dim Size As Integer = GetPrivateProfileString("option", "titretheme", "", Buffer, 255, Filenameini)
        Buffer = Strings.Left(Buffer, Size)
        If Buffer = "" Then
            If _bttheme_2.Tag = "vide" Then
            Else
                If System.IO.File.Exists(_bttheme_2.Tag) Then Kill(_bttheme_2.Tag)
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub G_Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles G_Check1.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub G_Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles G_Check2.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub G_Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles G_Check3.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub G_Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles G_Check4.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Label12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        List1.Visible = False
    End Sub

    Private Sub label13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        List1.Visible = False
    End Sub
    ''' <summary>
    ''' The pop-up list closes when it loses focus or when an entry is picked.
    ''' </summary>
    Private Sub List1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.LostFocus
        List1.Visible = False
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        ' The picked text goes to l_next before the list is hidden.
        l_next = List1.Text
        List1.Visible = False
    End Sub

End Class
