Partial Class formparamCompta

    ''' <summary>
    ''' Reads one value from the user's ini file Filenameini. The 255-space buffer takes at most 250
    ''' characters, and the returned count trims the padding, so a missing key gives back the
    ''' default text.
    ''' </summary>
    Private Function lireini(ByVal section As String, ByVal cle As String, ByVal defaut As String) As String
        Dim Buffer As String = Space(255)
        Dim l As Integer = GetPrivateProfileString(section, cle, defaut, Buffer, 250, Filenameini)
        Return Strings.Left(Buffer, l)
    End Function

    ''' <summary>
    ''' Writes one value to Filenameini. Every key that savini stores goes through here.
    ''' </summary>
    Private Sub ecrire(ByVal section As String, ByVal cle As String, ByVal valeur As String)
        WritePrivateProfileString(section, cle, valeur, Filenameini)
    End Sub

    ''' <summary>Shows the accounting settings that the accounting screens and the statements read.</summary>
    Private Sub formparamCompta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the exact text "yes" selects the first option. Any other stored value selects the
        ' second.
        If lireini("comptabilisation", "fisicompta", "yes") = "yes" Then _Option4_0.Checked = True Else _Option4_1.Checked = True
        titrecompta.Text = lireini("toolbar", "comptaname", "")
        filecompta.Text = lireini("toolbar", "comptapathexe", "")
        ' Val turns the stored text into an index, and an empty value gives 0. A negative value,
        ' or one at or past the item count, leaves the combo with no selection.
        Dim n As Integer = Val(lireini("comptabilisation", "modedereg", "1"))
        If n >= 0 And n < ComboMode.Items.Count Then ComboMode.SelectedIndex = n
        ' The type list is rebuilt before the stored index is applied, so index 1 is always
        ' "Chèque" whatever the designer put in the list.
        Combotype.Items.Clear()
        Combotype.Items.AddRange(New Object() {"Espèces", "Chèque", "C.B.", "Autre"})
        n = Val(lireini("comptabilisation", "typedereg", "1"))
        If n >= 0 And n < Combotype.Items.Count Then Combotype.SelectedIndex = n
        Checkccam.Checked = (lireini("comptabilisation", "lienccam", "no") = "yes")
        fileccam.Text = lireini("comptabilisation", "fileccam", "")
        CheckBoxBoutons.Checked = (lireini("comptabilisation", "bt_location", "no") = "yes")
        ' Val reads the leading number, so "1" or "2" checks the box, while "0", an empty value or
        ' non-numeric text leaves it unchecked.
        Checkeuro.Checked = (Val(lireini("comptabilisation", "caseuro", "1")) <> 0)
        Checkfranc.Checked = (Val(lireini("comptabilisation", "casfranc", "0")) <> 0)
        Check_actes_euro.Checked = (Val(lireini("comptabilisation", "acteuro", "1")) <> 0)
        Check_eurodef.Checked = (Val(lireini("comptabilisation", "eurodef", "1")) <> 0)
        txtTeuro.Text = lireini("comptabilisation", "tauxeuro", "6,55957")
        Textsml.Text = lireini("option", "symbolong", "Francs")
        Checkprintetat.Checked = (lireini("comptabilisation", "printdef", "1") = "1")
        ' PrintOrPreviewListView in formetat reads this same key and prints in landscape only when
        ' it is 1.
        Checkpaysage.Checked = (Val(lireini("comptabilisation", "printpaysage", "0")) = 1)
        ComboZoom.Text = lireini("comptabilisation", "previewZoom", "100%")
        loadbanques()
        loadappareils()
        ' Filling the fields above raises events that parametre_modifie handles, and those set
        ' btOK.Tag to True. Resetting it last makes the form start with no pending change.
        btOK.Tag = False
    End Sub

    ''' <summary>Writes back what the Load shows.</summary>
    Private Sub savini()
        ' Each key and section matches what Load reads, so a save followed by a load gives back
        ' the same values.
        ecrire("comptabilisation", "fisicompta", IIf(_Option4_0.Checked, "yes", "no"))
        ecrire("toolbar", "comptaname", titrecompta.Text)
        ecrire("toolbar", "comptapathexe", filecompta.Text)
        ' The program-wide path is updated at once, so the new path is used without reading the
        ' ini again.
        vcomptapathexe = filecompta.Text
        ' A combo with no selection has index -1, and then the stored value is left as it was.
        If ComboMode.SelectedIndex >= 0 Then ecrire("comptabilisation", "modedereg", CStr(ComboMode.SelectedIndex))
        If Combotype.SelectedIndex >= 0 Then ecrire("comptabilisation", "typedereg", CStr(Combotype.SelectedIndex))
        ecrire("comptabilisation", "lienccam", IIf(Checkccam.Checked, "yes", "no"))
        ecrire("comptabilisation", "fileccam", fileccam.Text)
        ecrire("comptabilisation", "bt_location", IIf(CheckBoxBoutons.Checked, "yes", "no"))
        ecrire("comptabilisation", "caseuro", IIf(Checkeuro.Checked, "1", "0"))
        ecrire("comptabilisation", "casfranc", IIf(Checkfranc.Checked, "1", "0"))
        ecrire("comptabilisation", "acteuro", IIf(Check_actes_euro.Checked, "1", "0"))
        ecrire("comptabilisation", "eurodef", IIf(Check_eurodef.Checked, "1", "0"))
        ecrire("comptabilisation", "tauxeuro", txtTeuro.Text)
        ecrire("option", "symbolong", Textsml.Text)
        ecrire("comptabilisation", "printdef", IIf(Checkprintetat.Checked, "1", "0"))
        ecrire("comptabilisation", "printpaysage", IIf(Checkpaysage.Checked, "1", "0"))
        ecrire("comptabilisation", "previewZoom", ComboZoom.Text)
        ' When is_form_load reports Formparam as loaded, its cmdOK.Tag is set so that form also
        ' sees a pending change.
        If is_form_load("Formparam", False) Then Formparam.cmdOK.Tag = True
        ' The flag is cleared after saving, so FormClosing does not ask again.
        btOK.Tag = False
    End Sub

    Private Sub btOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Saving happens only when a change is pending. savini clears the flag, so the FormClosing
        ' that follows lets the form close with no question.
        If CBool(btOK.Tag) Then savini()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Clearing the flag first makes FormClosing skip its question, so the edits are dropped.
        btOK.Tag = False
        Me.Close()
    End Sub

    ' Closing with unsaved changes asks whether to keep them.
    Private Sub formparamCompta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not CBool(btOK.Tag) Then Exit Sub
        ' Yes saves and closes, No closes without saving, and Cancel keeps the form open with its
        ' edits.
        Select Case MsgBox(FlashScreen.ChargerRessource(263), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, FlashScreen.ChargerRessource(273))
            Case MsgBoxResult.Yes
                savini()
            Case MsgBoxResult.Cancel
                e.Cancel = True
        End Select
    End Sub

    Private Sub formparamCompta_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed once closed, so opening it again needs a new instance.
        Me.Dispose()
    End Sub

    ' The other accounting program.
    Private Sub btparcourir1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btparcourir1.Click
        ' The shared open dialog of MDIForm1 starts on the current path. A cancelled dialog leaves
        ' the text unchanged.
        MDIForm1.CMDialog1Open.Filter = "*.exe|*.exe|*.*|*.*"
        MDIForm1.CMDialog1Open.FileName = filecompta.Text
        If MDIForm1.CMDialog1Open.ShowDialog() = DialogResult.OK Then filecompta.Text = MDIForm1.CMDialog1Open.FileName
    End Sub

    ' The CCAM assistant file.
    Private Sub btparcourirccam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btparcourirccam.Click
        MDIForm1.CMDialog1Open.Filter = "*.*|*.*"
        MDIForm1.CMDialog1Open.FileName = fileccam.Text
        If MDIForm1.CMDialog1Open.ShowDialog() = DialogResult.OK Then fileccam.Text = MDIForm1.CMDialog1Open.FileName
    End Sub

    ' The euro sign for the short currency symbol.
    Private Sub Command2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' Changing Textsm raises parametre_modifie, so the form is marked as changed.
        Textsm.Text = "€"
    End Sub

    ' The conversion rate is kept with a decimal comma.
    Private Sub txtTeuro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTeuro.Leave
        ' "6.55957" typed with a point, or with spaces around it, is stored as "6,55957".
        txtTeuro.Text = Replace(Trim(txtTeuro.Text), ".", ",")
    End Sub
End Class
