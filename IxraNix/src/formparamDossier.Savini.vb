Partial Class formparamDossier

    ''' <summary>
    ''' Each setting is written as a string through WritePrivateProfileString into the ini named by
    ''' Filenameini.
    ''' </summary>
    Private Sub ecrire(ByVal section As String, ByVal cle As String, ByVal valeur As String)
        WritePrivateProfileString(section, cle, valeur, Filenameini)
    End Sub

    ''' <summary>
    ''' "yes"/"no" is one of two boolean forms used below, the other being "1"/"0" from un. Each key
    ''' keeps the form it already has, since loadini reads it back in that form.
    ''' </summary>
    Private Function oui(ByVal c As CheckBox) As String
        Return IIf(c.Checked, "yes", "no")
    End Function

    Private Function un(ByVal c As CheckBox) As String
        Return IIf(c.Checked, "1", "0")
    End Function

    ''' <summary>Writes back what loadini reads (record, lists, export, phone and free fields, VSM update), and the session variables read from the same keys.</summary>
    Sub savini()
        Dim i As Integer
        ' "Option" here and "option" further down name the same section, because profile section
        ' names are matched without regard to case.
        ecrire("Option", "plusdnaiss", oui(SSCheck14))
        ' The session variable is updated together with the file, so the choice takes effect
        ' without rereading the ini.
        g_dnaiss_plus = SSCheck14.Checked
        For i = 0 To 3
            ecrire("dossier", "libfree" & i, Text_free(i).Text)
        Next
        Dim libres() As CheckBox = {_CheckFree_0, _CheckFree_1, _CheckFree_2, _CheckFree_3}
        For i = 0 To 3
            ecrire("dossier", "checkfree" & i, un(libres(i)))
        Next
        ' While CheckLieuNaissNew is disabled, neither birthplace key is written, and the file
        ' keeps whatever values it already held.
        If CheckLieuNaissNew.Enabled Then
            ecrire("dossier", "CheckLieuNaissNew", un(CheckLieuNaissNew))
            ecrire("dossier", "CheckLieuNaissMaj", un(CheckLieuNaissMaj))
        End If
        ecrire("dossier", "btsuite", un(SSCheck8))
        ' Max(…, 0) stores 0 when nothing is selected (index -1).
        ecrire("dossier", "numdossier", CStr(System.Math.Max(Combo2.SelectedIndex, 0)))
        ecrire("dossier", "onglet", CStr(System.Math.Max(Combo_onglet.SelectedIndex, 0)))
        ecrire("dossier", "dbln_dnaiss", oui(SSCheck1))
        ecrire("dossier", "doublon", oui(SSCheck9))
        ' -1 and 0 are the integer forms of True and False.
        g_ger_doublon = IIf(SSCheck9.Checked, -1, 0)
        ecrire("dossier", "Ctl_CpVille", un(SSCheck_cpville))
        ecrire("dossier", "actualiser_physio", un(SSCheck_actualiser))
        ecrire("dossier", "CheckAge", un(CheckAge))
        ' ToOle stores the colour as an integer with red in the low byte. For example, pure red is
        ' stored as 255.
        ecrire("dossier", "colordeces", CStr(System.Drawing.ColorTranslator.ToOle(SSPaneldeces.BackColor)))
        ecrire("option", "convention", oui(SSCheck3))
        ecrire("option", "changecolconv", oui(SSCheck7))
        ecrire("option", "affichenonconv", oui(SSCheck10))
        ecrire("option", "colorconv", CStr(System.Drawing.ColorTranslator.ToOle(SSPanel4.BackColor)))
        ecrire("dossier", "archisupp", oui(SSCheck13))
        g_archisupp = IIf(SSCheck13.Checked, -1, 0)
        For i = 0 To 7
            ecrire("dossier", "libtelsup" & i, Text_tel(i).Text)
            ecrire("dossier", "inftelsup" & i, Tooltip_tel(i).Text)
        Next
        ecrire("dossier", "antefocus", un(CheckAantefocus))
        ' A label left as designed (its Tag) is not stored.
        For i = 0 To 6
            If Text12(i).Text <> CStr(Text12(i).Tag) Then ecrire("option", "LibAnte" & i, Text12(i).Text)
        Next
        ecrire("option", "option1", Text13.Text)
        ecrire("dossier", "liblisteconf", Text5.Text)
        ecrire("option", "fileexport", text_export.Text)
        ecrire("option", "sepaexport", Text2.Text)
        ecrire("option", "sepafexport", Text3.Text)
        ecrire("option", "listeexport", Text4.Text)
        ecrire("dossier", "modeleliste", IIf(Option3(1).Checked, "1", "0"))
        ecrire("option", "stylelist", IIf(Combo9.SelectedIndex = 1, "1", "0"))
        ecrire("dossier", "listeprint", Text6.Text)
        ecrire("dossier", "listeprinttab", Text7.Text)
        ' With no entry chosen, the aftersave key is left with its previous value.
        If Combo3.SelectedIndex >= 0 Then ecrire("option", "aftersave", CStr(Combo3.SelectedIndex))
        ' The title of a new record: 0 none, 1 yes, 2 no, 3 by sex.
        If Option1.Checked Then
            ecrire("dossier", "newsexman", "1")
        ElseIf Option2.Checked Then
            ecrire("dossier", "newsexman", "2")
        ElseIf Option3I.Checked Then
            ecrire("dossier", "newsexman", "3")
        Else
            ecrire("dossier", "newsexman", "0")
        End If
        ecrire("dossier", "newtitre", ComboTitre.Text)
        ' Val reads only the leading number of the text. For example, "25 x" stores 25 and an
        ' empty box stores 0.
        ecrire("dossier", "derdossierA", CStr(Val(Comboder.Text)))
        ecrire("dossier", "dersave", un(SSCheckder))
        ecrire("dossier", "deracc", un(SSCheckAcc))
        ' The fourth list column is stored as label text rather than as an index. Combo4 entries 0
        ' to 5 map in order to these resource ids, and the label comes from ChargerRessource.
        Dim colonnes() As Integer = {347, 343, 348, 346, 345, 344}
        If Combo4.SelectedIndex >= 0 And Combo4.SelectedIndex <= 5 Then ecrire("option", "listecol3", FlashScreen.ChargerRessource(colonnes(Combo4.SelectedIndex)))
        ecrire("option", "liste", Text15.Text)
        ecrire("option", "tmpmovelist", Text28.Text)
        ecrire("dossier", "listecolor", un(SSCheckColorItem))
        ecrire("option", "Rnomjf", un(SSCheck_Rnomjf))
        ecrire("option", "Rnomassu", un(SSCheck_Rnomassu))
        ecrire("option", "Rnomprenom", un(SSCheck_NP))
        ' The value is inverted: a checked SSCheck_Accent writes "0".
        ecrire("dossier", "pasprepasqlaccents", IIf(SSCheck_Accent.Checked, "0", "1"))
        ' The stored count starts at 1, so index 0 writes 1, and no selection (-1) writes 0.
        ecrire("option", "nbrmovelist", CStr(Combo18.SelectedIndex + 1))
        ecrire("option", "recherche2", oui(SSCheck6))
        ecrire("option", "formatTEL", un(CB_formaTEL))
        ecrire("option", "suiviliste", oui(SSCheckSuivi))
        ecrire("option", "altcolorlist", oui(SSCheckAltColorList))
        ecrire("option", "colorlist1", CStr(System.Drawing.ColorTranslator.ToOle(SSPanelcolorlist_1.BackColor)))
        ecrire("option", "colorlist2", CStr(System.Drawing.ColorTranslator.ToOle(SSPanelcolorlist_2.BackColor)))
        Dim avant() As CheckBox = {_SSCheck2_0, _SSCheck2_1, _SSCheck2_2, _SSCheck2_3, _SSCheck2_4, _SSCheck2_5, _SSCheck2_6}
        For i = 0 To 6
            ecrire("dossier", "av" & i, un(avant(i)))
        Next
        ecrire("dossier", "standante", un(Checkrester))
        ecrire("option", "cochage", Text34.Text)
        ' varcoche, varlcoche and varmecoche are the in-memory copies of the three check-mark
        ' settings.
        varcoche = Text34.Text
        ecrire("option", "listecochage", Text35.Text)
        varlcoche = Text35.Text
        ecrire("option", "mecochage", Text1.Text)
        varmecoche = Text1.Text
        ecrire("option", "ordrecochage", oui(SSCheck4))
        g_ordre_coche = SSCheck4.Checked
        ecrire("option", "gererrdv", oui(SSCheck5))
        g_date_coche = SSCheck5.Checked
        ' The automatic VSM update, in the teleservices ini.
        Dim jours() As Integer = {0, 7, 30, 183, 365}
        If cbFreqVSM.SelectedIndex >= 0 And cbFreqVSM.SelectedIndex <= 4 Then WritePrivateProfileString("options", "freqMajAutoVSM", CStr(jours(cbFreqVSM.SelectedIndex)), tcecini)
        If cbPatientsVSM.SelectedIndex >= 0 Then WritePrivateProfileString("options", "freqMajAutoVSMPatients", CStr(cbPatientsVSM.SelectedIndex), tcecini)
        If cbAffMajAutoVSM.SelectedIndex >= 0 Then WritePrivateProfileString("options", "affMajAutoVSMPatients", CStr(cbAffMajAutoVSM.SelectedIndex), tcecini)
        ' Only the top-level nodes of Liste are read, by their Name. Nodes "A" and "B" give "A,B",
        ' and an empty tree writes an empty string.
        Dim codes As New List(Of String)
        For Each n As TreeNode In Liste.Nodes
            codes.Add(n.Name)
        Next
        WritePrivateProfileString("options", "categoriesMajVSM", String.Join(",", codes), tcecini)
        WritePrivateProfileString("options", "ProtocoleMajVSM", IIf(cbProtocole.Checked, "1", "0"), tcecini)
        ' When Formparam is loaded, its own OK flag is also raised, so that screen treats the
        ' settings as changed.
        If is_form_load("Formparam", False) Then Formparam.cmdOK.Tag = True
        ' The flag is cleared last, so closing after a save does not ask again.
        btOK.Tag = False
    End Sub

    ' Closing with unsaved changes asks whether to keep them.
    Private Sub formparamDossier_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With no unsaved change, the form closes without a question.
        If Not CBool(btOK.Tag) Then Exit Sub
        ' Yes saves and then closes, No closes and discards the changes, and Cancel keeps the form
        ' open.
        Select Case MsgBox(FlashScreen.ChargerRessource(263), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, FlashScreen.ChargerRessource(273))
            Case MsgBoxResult.Yes
                savini()
            Case MsgBoxResult.Cancel
                e.Cancel = True
        End Select
    End Sub

    Private Sub formparamDossier_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Clearing the flag before Close makes FormClosing return at once, so Cancel discards the
        ' changes without asking.
        btOK.Tag = False
        Me.Close()
    End Sub

    ' The colour of deceased patients, and of patients under agreement, in the lists.
    Private Sub choisirCouleur(ByVal l_panel As Control)
        ' FullOpen shows the custom-colour area, and the dialog opens on the panel's current
        ' colour. Only OK changes the panel, and that colour is what savini stores through ToOle.
        MDIForm1.CMDialog1Color.FullOpen = True
        MDIForm1.CMDialog1Color.Color = l_panel.BackColor
        If MDIForm1.CMDialog1Color.ShowDialog() = DialogResult.OK Then
            l_panel.BackColor = MDIForm1.CMDialog1Color.Color
            btOK.Tag = True
        End If
    End Sub

    Private Sub SSPaneldeces_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSPaneldeces.Click
        choisirCouleur(SSPaneldeces)
    End Sub

    Private Sub SSPanel4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSPanel4.Click
        choisirCouleur(SSPanel4)
    End Sub
End Class
