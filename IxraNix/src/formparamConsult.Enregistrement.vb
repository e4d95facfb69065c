' Saves a consultation settings dialog to an INI file and tracks whether anything was changed.
' Almost every edit handler sets btOK.Tag to True, and that tag acts as a dirty flag. When the
' form closes with the flag set, the user is asked whether to save; a Yes answer runs savini.
' savini writes each control's state with WritePrivateProfileString into the "consultation" and
' "option" sections of the file named by Filenameini. It also copies several values into shared
' globals so the running program sees them without rereading the file. The formatting buttons call
' formatRTF or Aligment_RichTextBox on either _RichTextBox_2 or the separator box RichTextBoxsep.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class formparamConsult
    Inherits System.Windows.Forms.Form

#Region "Méthodes"
    ''' <summary>
    ''' Writes every setting in a fixed order. Booleans are stored as "yes"/"no" or "1"/"0"
    ''' depending on the key, and tri-state boxes are stored as the numeric CheckState. Because the
    ''' error handler reports and then resumes, a failing control only loses its own key, and the
    ''' keys after it are still written.
    ''' </summary>
    Public Sub savini()

        ' The handler at the end shows each error and then resumes at the next statement, so the
        ' routine always runs through to the cursor reset.
        On Error GoTo erreur


        Dim i As Short

        Dim ii As Short

        Dim col_msg As Integer


        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' When the Formparam window is open, its cmdOK.Tag is set too, using the same dirty-flag
        ' pattern as btOK.Tag here.
        If is_form_load("Formparam", False) = True Then Formparam.cmdOK.Tag = True

        ' The value written is the one assigned inside each branch, not the initialiser.
        ' panel_nbrC gets "1"/"0", while the next four keys get "yes"/"no".
        If Check6.Checked = True Then
            Dim var As String = "1"
            var = "1"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "panel_nbrC", var, Filenameini)
        Else
            Dim var As String = "0"
            var = "0"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "panel_nbrC", var, Filenameini)
        End If

        If CheckPrixActe.Checked = True Then
            Dim var As String = "1"
            var = "yes"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "prixacte", var, Filenameini)
        Else
            Dim var As String = "0"
            var = "no"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "prixacte", var, Filenameini)
        End If

        If Check5.Checked = True Then
            Dim var As String = "1"
            var = "yes"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "pj_direct", var, Filenameini)
        Else
            Dim var As String = "0"
            var = "no"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "pj_direct", var, Filenameini)
        End If

        If CheckChrono.Checked = True Then
            Dim var As String = "1"
            var = "yes"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "Chrono", var, Filenameini)
        Else
            Dim var As String = "0"
            var = "no"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "Chrono", var, Filenameini)
        End If

        If CheckMemoChrono.Checked = True Then
            Dim var As String = "1"
            var = "yes"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "MemoChrono", var, Filenameini)
        Else
            Dim var As String = "0"
            var = "no"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "MemoChrono", var, Filenameini)
        End If

        ' The stored value is the inverse of the check: "0" when _Optionmemo_0 is selected and "1"
        ' otherwise.
        If _Optionmemo_0.Checked = True Then
            Dim var As String = "1"
            var = "0"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "MemoChronoOp", var, Filenameini)
        Else
            Dim var As String = "0"
            var = "1"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "MemoChronoOp", var, Filenameini)
        End If

        ' This key is written to the "option" section rather than "consultation".
        If Check4.Checked = True Then
            Dim var As String = "1"
            var = "yes"
            ii = DeclareCS32.WritePrivateProfileString("option", "consult&ordo", var, Filenameini)
        Else
            Dim var As String = "0"
            var = "no"
            ii = DeclareCS32.WritePrivateProfileString("option", "consult&ordo", var, Filenameini)
        End If
        ' The first checked radio button writes its index; for example, Optionordo(2) writes "2".
        ' If none of the three is checked, nothing is written and the file keeps its previous
        ' value.
        For i = 0 To 2
            If Optionordo.Item(i).Checked = True Then
                Dim var As String = CStr(i)
                ii = DeclareCS32.WritePrivateProfileString("consultation", "consults_ordo", var, Filenameini)
                Exit For
            End If
        Next i

        ' Stored verbatim. Text_deja_Leave puts a default label back when the box is left blank.
        Dim chaine As String = Text_deja.Text
        ii = DeclareCS32.WritePrivateProfileString("consultation", "consults_ordo_text", chaine, Filenameini)

        ' With Option Strict Off, assigning a CheckState to a String gives its numeric value: "0"
        ' unchecked, "1" checked, "2" indeterminate.
        chaine = Check7.CheckState
        ii = DeclareCS32.WritePrivateProfileString("consultation", "msg", chaine, Filenameini)
        ' ToOle packs the colour as an integer with red in the low byte, so pure red is stored as
        ' 255 and pure blue as 16711680.
        col_msg = ColorTranslator.ToOle(SSPanel8.BackColor)
        chaine = CStr(col_msg)
        ii = DeclareCS32.WritePrivateProfileString("consultation", "colormsg", chaine, Filenameini)

        ' The globals are updated together with the file, so the current session uses the new
        ' choice at once.
        If Check10.CheckState = CheckState.Checked Then
            Varconsultantcons = True
            ii = DeclareCS32.WritePrivateProfileString("consultation", "consultant", "yes", Filenameini)
        Else
            Varconsultantcons = False
            ii = DeclareCS32.WritePrivateProfileString("consultation", "consultant", "no", Filenameini)
        End If

        If Check14.CheckState = CheckState.Checked Then
            vsupconsultold = True
            ii = DeclareCS32.WritePrivateProfileString("consultation", "supconsultold", "yes", Filenameini)
        Else
            vsupconsultold = False
            ii = DeclareCS32.WritePrivateProfileString("consultation", "supconsultold", "no", Filenameini)
        End If

        Dim s As String
        If Check17.CheckState = CheckState.Checked Then
            g_Ttes_consult = True
            s = "yes"
        Else
            g_Ttes_consult = False
            s = "no"
        End If
        ii = DeclareCS32.WritePrivateProfileString("consultation", "ttesconsult", s, Filenameini)

        ' Both branches write the numeric CheckState, so ViewLinkObj and ViewLibObj can hold "0",
        ' "1" or "2".
        If Check3.CheckState = CheckState.Indeterminate Then
            Dim var As String = "2"
            var = Check3.CheckState
            ii = DeclareCS32.WritePrivateProfileString("consultation", "ViewLinkObj", var, Filenameini)
        Else
            Dim var As String = "0"
            var = Check3.CheckState
            ii = DeclareCS32.WritePrivateProfileString("consultation", "ViewLinkObj", var, Filenameini)
        End If
        If Check8.CheckState = CheckState.Indeterminate Then
            Dim var As String = "2"
            var = Check8.CheckState
            ii = DeclareCS32.WritePrivateProfileString("consultation", "ViewLibObj", var, Filenameini)
        Else
            Dim var As String = "0"
            var = Check8.CheckState
            ii = DeclareCS32.WritePrivateProfileString("consultation", "ViewLibObj", var, Filenameini)
        End If

        ' Choosing Option23(0) stores 0. Otherwise Val reads the leading number of Text37, so "15
        ' lignes" gives 15 and "abc" gives 0.
        If Option23.Item(0).Checked = True Then
            g_nbs_consult = 0
        Else
            g_nbs_consult = Val(Text37.Text)
        End If
        ii = DeclareCS32.WritePrivateProfileString("consultation", "nbsconsult", Trim(CStr(g_nbs_consult)), Filenameini)


        s = Trim(Comboresume.SelectedItem.Value)
        ii = DeclareCS32.WritePrivateProfileString("consultation", "identflash", s, Filenameini)

        ' The selected position is stored, which is -1 when nothing is selected.
        s = Trim(CStr(ComboZone.SelectedIndex))
        ii = DeclareCS32.WritePrivateProfileString("consultation", "tjsante", s, Filenameini)

        If _CheckAante_1.Checked = True Then
            s = "1"
        Else
            s = "0"
        End If
        ii = DeclareCS32.WritePrivateProfileString("consultation", "saveauto", s, Filenameini)

        ' Writes keys CAv0 to CAv6, one per _Checkante box. The Select maps the loop index to its
        ' control; for example, with i = 3 and _Checkante_3 checked, CAv3 = "1".
        For i = 0 To 6
            s = "0"
            Select Case i
                Case 0
                    If _Checkante_0.Checked = True Then s = "1"
                Case 1
                    If _Checkante_1.Checked = True Then s = "1"
                Case 2
                    If _Checkante_2.Checked = True Then s = "1"
                Case 3
                    If _Checkante_3.Checked = True Then s = "1"
                Case 4
                    If _Checkante_4.Checked = True Then s = "1"
                Case 5
                    If _Checkante_5.Checked = True Then s = "1"
                Case 6
                    If _Checkante_6.Checked = True Then s = "1"
            End Select
            ii = DeclareCS32.WritePrivateProfileString("consultation", "CAv" & Trim(CStr(i)), s, Filenameini)
        Next i

        If Check1.CheckState = CheckState.Checked Then
            s = "1"
        Else
            s = "0"
        End If
        ii = DeclareCS32.WritePrivateProfileString("consultation", "queconsultant", s, Filenameini)

        If Check2.CheckState = CheckState.Checked Then
            s = "1"
        Else
            s = "0"
        End If
        ii = DeclareCS32.WritePrivateProfileString("consultation", "sansconsultant", s, Filenameini)

        If CheckAantefocus.CheckState = CheckState.Checked Then
            s = "1"
        Else
            s = "0"
        End If
        ii = DeclareCS32.WritePrivateProfileString("consultation", "antefocus", s, Filenameini)

        ' Numeric CheckState again, so standante may be "2" if the box is indeterminate.
        s = Checkrester.CheckState
        ii = DeclareCS32.WritePrivateProfileString("consultation", "standante", s, Filenameini)


        ' LES FORMAT RTF sep et sans separe

        Dim valeur As String
        If _Checkformat_2.Checked = True Then
            valeur = "1"
            valeur = "1"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "formatRTF" & Trim(CStr(2)), valeur, Filenameini)
        Else
            valeur = "0"
            valeur = "0"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "formatRTF" & Trim(CStr(2)), valeur, Filenameini)
        End If
        ' The RTF of RichTextBox(2) goes through forma_sans_sautpage. Then a \par just before a
        ' closing brace is removed, with or without a space between them, so the stored text does
        ' not end with an extra paragraph mark.
        valeur = forma_sans_sautpage(RichTextBox.Item(2).Rtf)
        ' supprimer à la main les paragraph
        valeur = Replace(valeur, "\par}", "}")
        valeur = Replace(valeur, "\par }", "}")

        ii = DeclareCS32.WritePrivateProfileString("consultation", "formatTEXTRTF" & Trim(CStr(2)), valeur, Filenameini)
        valeur = RichTextBox.Item(2).Font.Name
        ii = DeclareCS32.WritePrivateProfileString("consultation", "formatFont" & Trim(CStr(2)), valeur, Filenameini)
        ' The point size is converted with the current culture, so 9.75 may be written as "9,75"
        ' under a French locale.
        valeur = RichTextBox.Item(2).Font.SizeInPoints
        ii = DeclareCS32.WritePrivateProfileString("consultation", "formatSize" & Trim(CStr(2)), valeur, Filenameini)

        If Checkformatsep.Checked = True Then
            valeur = "1"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "Checkformatsep", valeur, Filenameini)
        Else
            valeur = "0"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "Checkformatsep", valeur, Filenameini)
        End If
        If Checkicosep.Checked = True Then
            valeur = "1"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "Checkicosep", valeur, Filenameini)
        Else
            valeur = "0"
            ii = DeclareCS32.WritePrivateProfileString("consultation", "Checkicosep", valeur, Filenameini)
        End If

        ' formatsep is only rewritten while the separator box is shown; otherwise the value
        ' already in the file is kept.
        If RichTextBoxsep.Visible = True Then
            ' lecture du format
            Dim format_date As String = FlashScreen.ChargerRessource(288)
            format_date = format_date & "jj/MM/aaaa"
            format_date = replace_acc_rtf(format_date)

            Dim sepform As String = Space(1000)
            sepform = replaceword(RichTextBoxsep.Rtf, "FORMATSEP", format_date)
            sepform = forma_sans_sautpage(sepform)
            ii = DeclareCS32.WritePrivateProfileString("consultation", "formatsep", Trim(sepform), Filenameini)
        End If
        Cursor.Current = Cursors.Default

        ' Leaves before the handler label so normal completion does not show an error.
        Exit Sub

erreur:
        ' The title carries the error number and source. After the message box, execution resumes
        ' at the statement after the failing one.
        g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source
        g_MSG1 = Err.Description & vbCrLf & vbCr & FlashScreen.ChargerRessource(102)
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        Resume Next

    End Sub
    ''' <summary>
    ''' Only asks when btOK.Tag is set. Style 51 is YesNoCancel plus the question icon. Answer 6
    ''' (Yes) saves through savini, 7 (No) closes without saving, and 2 (Cancel) sets Cancel so the
    ''' form stays open.
    ''' </summary>
    Private Sub formparamConsult_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Unload As System.Windows.Forms.CloseReason = eventArgs.CloseReason


        ' With Option Strict Off the Object tag is converted to Boolean; a tag that was never set
        ' (Nothing) converts to False, so no prompt is shown.
        If btOK.Tag Then
            Me.SendToBack()
            g_MSG_titre = FlashScreen.ChargerRessource(273)
            g_MSG1 = FlashScreen.ChargerRessource(263)
            DgDef = CStr(51)
            ' Response and DgDef are strings, so the Select below compares against CStr of the
            ' numeric answers.
            Response = CStr(MsgBox(g_MSG1, CDbl(DgDef), g_MSG_titre))
            Select Case Response

                Case CStr(6)
                    ' sauvegarde
                    savini()

                Case CStr(2)
                    Cancel = True

                Case CStr(7)
                    ' ne sauvegarde pas
            End Select
            Me.BringToFront()
        End If

        ' The local Cancel is copied back only here, after the Select has possibly changed it.
        eventArgs.Cancel = Cancel
    End Sub

#End Region

#Region "Evenements"

    ''' <summary>
    ''' Only the newly selected button acts. Index 0 disables the count box Text37, and any other
    ''' index enables it; savini then stores 0 or the typed count.
    ''' </summary>
    Private Sub Option23_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option23.CheckedChanged
        If eventSender.Checked Then

            Dim index As Short = Option23.GetIndex(eventSender)
            btOK.Tag = True
            If index = 0 Then
                Text37.Enabled = False
            Else
                Text37.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only marks the form dirty; savini reads _Optionmemo_0 directly.
    ''' </summary>
    Private Sub Optionmemo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionmemo.CheckedChanged
        If eventSender.Checked Then

            Dim index As Short = Optionmemo.GetIndex(eventSender)
            btOK.Tag = True
        End If

    End Sub

    ''' <summary>
    ''' The custom text box Text_deja is editable only while the third option (index 2) is selected.
    ''' </summary>
    Private Sub Optionordo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionordo.CheckedChanged
        If eventSender.Checked Then

            Dim index As Short = Optionordo.GetIndex(eventSender)
            btOK.Tag = True
            Text_deja.Enabled = Optionordo.Item(2).Checked
        End If

    End Sub
    ''' <summary>
    ''' Any change in any box of the RichTextBox array marks the form dirty.
    ''' </summary>
    Private Sub RichTextBox_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles RichTextBox.TextChanged

        Dim Index As Short = RichTextBox.GetIndex(eventSender)

        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' l_rtf_index keeps the index of the rich text box that last received focus.
    ''' </summary>
    Private Sub RichTextBox_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles RichTextBox.Enter

        Dim Index As Short = RichTextBox.GetIndex(eventSender)

        l_rtf_index = Index
    End Sub

    Private Sub RichTextBox_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles RichTextBox.Leave

        Dim Index As Short = RichTextBox.GetIndex(eventSender)
        ' TrimRichTextBox is applied to the box that lost focus before the caret is moved.
        TrimRichTextBox(RichTextBox.Item(Index))
        ' This form has always left the caret at the start of the block.
        RichTextBox.Item(Index).Select(0, 0)
    End Sub

    Private Sub RichTextBoxsep_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles RichTextBoxsep.TextChanged

        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' Each toolbar button passes an action number and a target box to formatRTF. These handlers
    ''' act on _RichTextBox_2, and the later handlers for RichTextBoxsep return early while that box
    ''' is hidden.
    ''' </summary>
    Private Sub SSCommand_police_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand_police.Click
        formatRTF(8, _RichTextBox_2, True)
    End Sub

    Private Sub SSCommand1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand1.Click
        formatRTF(1, _RichTextBox_2, True)
    End Sub
    Private Sub SSCommand10_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand10.Click

        formatRTF(8, RichTextBoxsep, True)
    End Sub
    Private Sub SSCommand12_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand12.Click
        If Not RichTextBoxsep.Visible Then
            Exit Sub
        End If

        ' The parentheses pass RichTextBoxsep as an expression, so even if formatRTF declares the
        ' parameter ByRef, it cannot replace the control reference.
        formatRTF(2, (RichTextBoxsep), True)

    End Sub

    Private Sub SSCommand13_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand13.Click
        If Not RichTextBoxsep.Visible Then
            Exit Sub
        End If
        formatRTF(1, (RichTextBoxsep), True)
    End Sub

    Private Sub SSCommand14_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand14.Click
        If Not RichTextBoxsep.Visible Then
            Exit Sub
        End If
        formatRTF(0, (RichTextBoxsep), True)

    End Sub

    Private Sub SSCommand2_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand2.Click
        ' These _RichTextBox_2 actions, which pass False as the third argument, are skipped while
        ' that box is disabled.
        If Not _RichTextBox_2.Enabled Then
            Exit Sub
        End If
        formatRTF(4, _RichTextBox_2, False)

    End Sub

    Private Sub SSCommand3_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand3.Click
        If Not RichTextBoxsep.Visible Then
            Exit Sub
        End If
        ' Alignment buttons use codes 1, 2 and 0 on the separator box only, and are also skipped
        ' while it is hidden.
        Aligment_RichTextBox(RichTextBoxsep, 1)
    End Sub

    Private Sub SSCommand4_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand4.Click
        If Not _RichTextBox_2.Enabled Then
            Exit Sub
        End If
        formatRTF(6, _RichTextBox_2, False)
    End Sub

    Private Sub SSCommand5_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand5.Click
        formatRTF(2, _RichTextBox_2, True)
    End Sub

    Private Sub SSCommand6_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand6.Click
        formatRTF(5, _RichTextBox_2, True)
    End Sub

    Private Sub SSCommand7_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand7.Click
        formatRTF(0, _RichTextBox_2, True)
    End Sub

    Private Sub SSCommand8_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand8.Click
        If Not RichTextBoxsep.Visible Then
            Exit Sub
        End If
        Aligment_RichTextBox(RichTextBoxsep, 2)
    End Sub

    Private Sub SSCommand9_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand9.Click
        If Not RichTextBoxsep.Visible Then
            Exit Sub
        End If
        Aligment_RichTextBox(RichTextBoxsep, 0)
    End Sub

    ''' <summary>
    ''' Saves the current colour as an OLE integer in the Tag, lets the user pick a colour, and
    ''' marks the form dirty only if the new colour differs. Picking the same colour again leaves
    ''' btOK.Tag unchanged.
    ''' </summary>
    Private Sub SSPanel8_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSPanel8.Click
        On Error GoTo erreur
        SSPanel8.Tag = ColorTranslator.ToOle(SSPanel8.BackColor)

        ' If the dialog is not confirmed, the handler leaves without changing the colour or the
        ' flag.
        If MDIForm1.CMDialog1Color.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        SSPanel8.BackColor = MDIForm1.CMDialog1Color.Color
        ' Under Option Strict Off the integer in Tag and the string on the right are compared
        ' after conversion, so equal colours compare equal.
        If SSPanel8.Tag <> ColorTranslator.ToOle(SSPanel8.BackColor).ToString Then
            btOK.Tag = True
        End If
        Exit Sub
erreur:

        ' Error 32755 resumes silently; any other error is shown before resuming.
        If Err.Number = 32755 Then
            Resume Next
        End If

        g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source
        g_MSG1 = Err.Description & vbCr & FlashScreen.ChargerRessource(102)
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        Resume Next

    End Sub

    ''' <summary>
    ''' When the form is visible, focus moves to the first control of the selected tab: Check7,
    ''' Check17 or _CheckAante_0. If Focus fails, the handler resumes at the next statement.
    ''' </summary>
    Private Sub SSTab3_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSTab3.SelectedIndexChanged


        Static lActiveTab As Short = SSTab3.SelectedIndex

        On Error GoTo relocate
        If Me.Visible Then
            Select Case SSTab3.SelectedIndex
                Case 0
                    Check7.Focus()
                Case 1
                    Check17.Focus()
                Case 2
                    _CheckAante_0.Focus()
            End Select
        End If

        Exit Sub

relocate:
        Resume Next
        lActiveTab = SSTab3.SelectedIndex

    End Sub

    Private Sub Text_deja_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text_deja.TextChanged

        btOK.Tag = True
    End Sub

    Private Sub Text_deja_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text_deja.Leave

        ' A cleared field gets this default label back, so savini stores the label instead of an
        ' empty string when focus has left the box before saving.
        If Trim(Text_deja.Text) = "" Then
            Text_deja.Text = "(Déjà présentée)"
        End If
    End Sub

    Private Sub Text37_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text37.TextChanged

        btOK.Tag = True
    End Sub

    Private Sub Text37_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text37.Leave

        ' A zero or non-numeric count such as "abc" resets the box to 10 and selects Option23(0).
        ' Option23_CheckedChanged then disables Text37, and savini stores 0.
        If Val(Text37.Text) = 0 Then
            Text37.Text = 10
            Option23.Item(0).Checked = True
        End If
    End Sub

    Private Sub CheckAante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _CheckAante_0.Click, _CheckAante_1.Click
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' Refuses while Form3 is open. Otherwise it writes cav0..cav6 = "1" and empties ah0..ah6
    ''' straight to the file, whatever is answered later on closing. The profile API ignores key
    ''' case, so cav and CAv are the same keys.
    ''' </summary>
    Private Sub btsupprimer_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btsupprimer.Click

        Dim i
        Dim ii As Short


        If is_form_load("Form3", False) Then
            MsgBox("Pour réinitialiser les antecedents il faut fermer l'écran consultation.", MsgBoxStyle.OkOnly, "Attention")
        Else
            btOK.Tag = True
            For i = 0 To 6
                ii = DeclareCS32.WritePrivateProfileString("consultation", "cav" & Trim(CStr(i)), "1", Filenameini)
                ii = DeclareCS32.WritePrivateProfileString("consultation", "ah" & Trim(CStr(i)), "", Filenameini)
            Next i
            ' Checking all seven boxes keeps the dialog in line with the file, so a later savini
            ' writes the same "1" values for CAv0..CAv6.
            _Checkante_0.Checked = True
            _Checkante_1.Checked = True
            _Checkante_2.Checked = True
            _Checkante_3.Checked = True
            _Checkante_4.Checked = True
            _Checkante_5.Checked = True
            _Checkante_6.Checked = True

        End If
    End Sub

    Private Sub SSCommand11_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSCommand11.MouseDown

        If Not RichTextBoxsep.Visible Then
            Exit Sub
        End If

        If Not RichTextBoxsep.Visible Then
            Exit Sub
        End If

        ' The right button sends action 10 and any other button sends action 9 to the separator
        ' box.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            formatRTF(10, RichTextBoxsep, True)
        Else
            formatRTF(9, RichTextBoxsep, True)
        End If

    End Sub
    Private Sub sCommand1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sCommand1.MouseDown

        ' Same right/other button split as above, applied to _RichTextBox_2 with no visibility
        ' check.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            formatRTF(10, _RichTextBox_2, True)

        Else
            formatRTF(9, _RichTextBox_2, True)

        End If
    End Sub

    Private Sub formparamConsult_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The instance is disposed once closed, so it cannot be shown again after closing.
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Each of the seven _Checkante boxes marks the form dirty on click, so closing asks to save
    ''' their CAv keys.
    ''' </summary>
    Private Sub _Checkante_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Checkante_0.Click

        btOK.Tag = True
    End Sub

    Private Sub _Checkante_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Checkante_1.Click

        btOK.Tag = True
    End Sub

    Private Sub _Checkante_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Checkante_2.Click

        btOK.Tag = True
    End Sub

    Private Sub _Checkante_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Checkante_3.Click

        btOK.Tag = True
    End Sub

    Private Sub _Checkante_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Checkante_4.Click

        btOK.Tag = True
    End Sub

    Private Sub _Checkante_5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Checkante_5.Click

        btOK.Tag = True
    End Sub

    Private Sub _Checkante_6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Checkante_6.Click

        btOK.Tag = True
    End Sub

#End Region

End Class
