' Handles mouse links in rich text boxes and reloads the consultation chosen in Combodate from the
' consultation table, with an optional delete that runs after the reload. It also saves the seven
' antecedent boxes to the patient row and copies them to Form2, runs an elapsed-time display, and
' switches the consultation column layouts. Combodate.SelectedIndex is used directly as an index
' into arrayidentconsult, so the two lists must stay aligned entry for entry. Response, DgDef and
' the g_MSG strings are shared fields written by the prompts and read later in the same handler.
Imports DAO
Imports System.Runtime.InteropServices
Imports WINDOWS_COMPUTER = Microsoft.VisualBasic.Devices.Computer

Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 1 by btconscons when the Form4ord read right is granted, and to 0 in every other
    ''' button path shown.
    ''' </summary>
    Dim varco As Short
    ''' <summary>
    ''' Raised by textante_TextChanged when an antecedent box is edited outside a resize.
    ''' </summary>
    Dim l_savetextante As Boolean
    ''' <summary>
    ''' Divisor shared by every mouse handler here, turning MouseButtons into a small button code.
    ''' </summary>
    Private Const valeurBoutonGauche As Int32 = 1048576
    ''' <summary>
    ''' A left click calls loadRTFLink with the scaled position, but only while g_viewlink is on.
    ''' </summary>
    Private Sub RichTextBoxflash_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles RichTextBoxflash.MouseDown
        ' MouseButtons.Left is &H100000, the same as valeurBoutonGauche, so Left gives 1, Right (&H200000)
        ' gives 2 and Middle (&H400000) gives 4.
        Dim Bouton As Short = (eventArgs.Button \ valeurBoutonGauche)
        ' Divides the modifier flags down to small codes: Shift (&H10000) gives 1, Control
        ' (&H20000) gives 2 and Alt (&H40000) gives 4, so Shift+Control (&H30000) gives 3.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' Scaling by 15 matches 15 twips per pixel on a 96 DPI screen, so a pixel X of 20 becomes
        ' 300.
        Dim X As Single = 15 * eventArgs.X
        Dim Y As Single = 15 * eventArgs.Y

        If Bouton = 1 Then
            If g_viewlink Then
                loadRTFLink(X, Y, RichTextBoxflash)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the link cursor on every move while g_viewlink is on, whatever button is held.
    ''' </summary>
    Private Sub RichTextBoxflash_MouseMove(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles RichTextBoxflash.MouseMove
        Dim Bouton As Short = (eventArgs.Button \ valeurBoutonGauche)
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = 15 * eventArgs.X
        Dim Y As Single = 15 * eventArgs.Y
        If g_viewlink Then
            changeRTFMousePointerLink(X, Y, RichTextBoxflash)
        End If
    End Sub
    ''' <summary>
    ''' Runs the button's Click handlers and optionally asks about deleting. It then reloads the
    ''' selected consultation and, only after a Yes answer, triggers Commandsup.
    ''' </summary>
    Private Sub SScommand1_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles SScommand1.MouseUp
        Dim Bouton As Short = eventArgs.Button \ valeurBoutonGauche
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = 15 * eventArgs.X
        Dim Y As Single = 15 * eventArgs.Y
        ' PerformClick runs the Click handlers before the reload below, so they see the old
        ' consultation.
        SScommand1.PerformClick()

        ' Response defaults to No, so when the prompt is skipped (vsupconsultold nonzero or no
        ' delete right) nothing is deleted.
        Response = vbNo

        If vsupconsultold = 0 Then
            If controle_droit(Me.Name, "Suppression") Then
                g_MSG_titre = FlashScreen.ChargerRessource(103)
                g_MSG1 = FlashScreen.ChargerRessource(153)
                DgDef = MsgBoxStyle.DefaultButton3 + MsgBoxStyle.YesNoCancel + _
             MsgBoxStyle.Exclamation
                ' Cancel is the default button and aborts the whole handler; No still reloads but
                ' does not delete.
                Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                If Response = vbCancel Then Exit Sub
            End If
        End If
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If Combodate.Items.Count = 0 Then Exit Sub
        Dim identconsult As String
        Dim temprs As Recordset
        ' With nothing selected, entry 0 is used and also selected, so the combo and
        ' arrayidentconsult point at the same consultation.
        If Combodate.SelectedIndex = -1 Then
            identconsult = arrayidentconsult(0)
            Combodate.SelectedIndex = 0
        Else
            identconsult = arrayidentconsult(Combodate.SelectedIndex)
        End If
        If Trim(identconsult) <> "" Then
            ' Val then CLng turn the id into a number before it goes into the SQL, so " 42 "
            ' becomes 42; the snapshot is read-only.
            temprs = mydb.OpenRecordset("select * from consultation where consultation.identconsultation = " & CLng(Val(Trim(identconsult))), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            ' A recordset with both BOF and EOF true has no rows, so an unknown id leaves the
            ' boxes untouched.
            If Not (temprs.BOF And temprs.EOF) Then
                Dim rtftempcons As String = ""
                Dim texttempcons As String = ""
                If Not IsDBNull(temprs.Fields.Item("motif").Value) Then
                    motif.Text = temprs.Fields.Item("motif").Value
                End If
                If Not IsDBNull(temprs.Fields.Item("Rtf").Value) Then
                    rtftempcons = temprs.Fields.Item("Rtf").Value
                End If
                If Not IsDBNull(temprs.Fields.Item("Texte").Value) Then
                    texttempcons = temprs.Fields.Item("Texte").Value
                End If
                ' When Datemaj is null, the plain Texte value is passed in place of the Rtf value.
                If IsDBNull(temprs.Fields.Item("Datemaj").Value) Then
                    rtftempcons = texttempcons
                End If
                add_richtextbox(consultation, rtftempcons, texttempcons, True, 0, 0)
                rtftempcons = ""
                ' Motif is read again and is copied into the motif box only if that box is still
                ' empty.
                If Not IsDBNull(temprs.Fields.Item("motif").Value) Then
                    rtftempcons = temprs.Fields.Item("motif").Value
                End If
                If motif.Text = "" Then
                    motif.Text = rtftempcons
                End If
            End If
            temprs.Close()
        End If
        ' Commandsup is clicked with Tag set to no_msg only after the user answered Yes above.
        If Response = vbYes Then
            Commandsup.Tag = "no_msg"
            Commandsup.PerformClick()
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Works like SScommand1_MouseUp and also calls copieobjet and load_liste_icone_new before the
    ''' delete. A second, critical confirmation is shown when vdelobjlie is 0.
    ''' </summary>
    Private Sub sscommand2_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles sscommand2.MouseUp
        Dim Bouton As Short = eventArgs.Button \ valeurBoutonGauche
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = 15 * eventArgs.X
        Dim Y As Single = 15 * eventArgs.Y
        sscommand2.PerformClick()
        Response = vbNo
        If vsupconsultold = 0 Then
            If controle_droit(Me.Name, "Suppression") Then
                g_MSG_titre = FlashScreen.ChargerRessource(103)
                g_MSG1 = FlashScreen.ChargerRessource(153)
                DgDef = MsgBoxStyle.DefaultButton3 + MsgBoxStyle.YesNoCancel + _
             MsgBoxStyle.Exclamation
                Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                If Response = vbCancel Then Exit Sub
            End If
        End If
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' vdelobjlie is reset to -1 here, so the second prompt appears only if it reads 0 after
        ' the copy and icon reload.
        vdelobjlie = -1
        If Combodate.Items.Count = 0 Then Exit Sub
        Dim identconsult As String
        Dim temprs As Recordset
        If Combodate.SelectedIndex = -1 Then
            identconsult = arrayidentconsult(0)
            Combodate.SelectedIndex = 0
        Else
            identconsult = arrayidentconsult(Combodate.SelectedIndex)
        End If
        If Trim(identconsult) <> "" Then
            temprs = mydb.OpenRecordset("select * from consultation where consultation.identconsultation = " & CLng(Val(Trim(identconsult))), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not (temprs.BOF And temprs.EOF) Then
                Dim rtftempcons As String = ""
                Dim texttempcons As String = ""
                If Not IsDBNull(temprs.Fields.Item("motif").Value) Then
                    motif.Text = temprs.Fields.Item("motif").Value
                End If
                If Not IsDBNull(temprs.Fields.Item("Rtf").Value) Then
                    rtftempcons = temprs.Fields.Item("Rtf").Value
                End If
                If Not IsDBNull(temprs.Fields.Item("Texte").Value) Then
                    texttempcons = temprs.Fields.Item("Texte").Value
                End If
                If IsDBNull(temprs.Fields.Item("Datemaj").Value) Then
                    rtftempcons = texttempcons
                End If
                add_richtextbox(consultation, rtftempcons, texttempcons, True, 0, 0)
                rtftempcons = ""
                If Not IsDBNull(temprs.Fields.Item("motif").Value) Then
                    rtftempcons = temprs.Fields.Item("motif").Value
                End If
                If motif.Text = "" Then
                    motif.Text = rtftempcons
                End If
            End If
            temprs.Close()
        End If
        copieobjet()
        load_liste_icone_new()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If Response = vbYes Then
            X = minute2(4)
            If vdelobjlie = 0 Then
                g_MSG_titre = FlashScreen.ChargerRessource(103)
                g_MSG1 = FlashScreen.ChargerRessource(154)
                ' Answering No to this critical prompt leaves the handler before Commandsup is
                ' clicked.
                DgDef = MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo + _
             MsgBoxStyle.Critical
                Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                If Response = vbNo Then Exit Sub
            End If
            Commandsup.Tag = "no_msg"
            Commandsup.PerformClick()
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Selects the first date if none is selected. It then calls loadallconsult when Label1 differs
    ''' from resource 160, and otherwise replays the combo change; Tag records the label text used.
    ''' </summary>
    Private Sub SSCommand3_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSCommand3.Click
        If Combodate.Items.Count > 0 And Combodate.SelectedIndex = -1 Then
            Combodate.SelectedIndex = 0
        End If
        If Label1.Text <> FlashScreen.ChargerRessource(160) Then

            loadallconsult()
        Else
            Combodate_SelectedIndexChanged(Combodate, New System.EventArgs())
        End If
        SSCommand3.Tag = Label1.Text

    End Sub


    ''' <summary>
    ''' An empty box is filled with today's date as dd/MM/yyyy when focus leaves it.
    ''' </summary>
    Private Sub Text1_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text1.Leave
        If Text1.Text = "" Then
            Text1.Text = Now.ToString("dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' Places the caret after the last character of the combo text.
    ''' </summary>
    Public Sub sans_selection_combo()
        Combodate.SelectionStart = Combodate.Text.Length
    End Sub
    ''' <summary>
    ''' Uses raw pixel coordinates, without the ×15 scaling used for RichTextBoxflash. A right click
    ''' is ignored, and links load only when ViewLinkObj is 1 in the consultation section of the ini
    ''' file.
    ''' </summary>
    Private Sub Text3_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles Text3.MouseDown
        Dim Bouton As Short = (eventArgs.Button \ valeurBoutonGauche)
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        If Bouton = 2 Then
            Exit Sub
        End If
        If GetPrivateProfileInt("consultation", "ViewLinkObj", 0, Filenameini) = 1 Then
            loadRTFLink(X, Y, Text3)
        End If
    End Sub

    Private Sub Text3_MouseMove(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles Text3.MouseMove
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        If GetPrivateProfileInt("consultation", "ViewLinkObj", 0, Filenameini) = 1 Then
            changeRTFMousePointerLink(X, Y, Text3)
        End If
        ' Each move over Text3 also resets the count label's background to transparent.
        SSLabel_nbrC.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' One-shot timer: loads the icon list, focuses the combo only when an entry after the first is
    ''' selected, then disables itself.
    ''' </summary>
    Private Sub text4_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles text4.Tick

        load_liste_icone()

        If Combodate.SelectedIndex > 0 Then
            Combodate.Focus()
        End If
        text4.Enabled = False
    End Sub

    ''' <summary>
    ''' Shared handler for the textante control array; GetIndex gives the array position of the box
    ''' that raised the event.
    ''' </summary>
    Private Sub textante_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles textante.TextChanged
        Dim Index As Short = textante.GetIndex(eventSender)
        ' Without the create right, neither the colour nor the save buttons react to edits.
        If Not controle_droit(Me.Name, "Création") Then Exit Sub
        If textante(Index).Text = "" Then
            textante(Index).BackColor = text0.BackColor
        Else
            ' OLE colours are stored as BGR, so &HE0FFFF is red FF, green FF, blue E0, a pale
            ' yellow marking a non-empty box.
            textante(Index).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
        End If

        ' Text changes made while enresize is set do not enable saving.
        If enresize = False Then
            BTenregistrer.Enabled = True
            Btannuler.Enabled = True
            l_savetextante = True
        End If
    End Sub

    Private Sub textante_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles textante.DoubleClick
        Dim Index As Short = textante.GetIndex(eventSender)
        ' max_ante receives a 1-based position, so box 0 is passed as 1.
        max_ante(TLP_Ante, Index + 1)

    End Sub

    Private Sub textante_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles textante.Enter
        Dim Index As Short = textante.GetIndex(eventSender)
        ' The integer read from the ini is compared with "1"; VB converts the string to a number
        ' for the test.
        If GetPrivateProfileInt("consultation", "antefocus", 0, Filenameini) = "1" Then
            max_ante(TLP_Ante, Index + 1)
        End If
    End Sub

    Private Sub textante_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles textante.Leave
        Dim Index As Short = textante.GetIndex(eventSender)
        textante(Index).Tag = ""
    End Sub

    ''' <summary>
    ''' One-shot timer that switches itself off before reloading the icons.
    ''' </summary>
    Private Sub Timer_load_ico_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Timer_load_ico.Tick

        Timer_load_ico.Enabled = False
        load_liste_icone_new()
    End Sub
    ''' <summary>
    ''' Saves only after a Yes, which is automatic when saveauto is 1 and asked otherwise. When the
    ''' AnteStruct option is nonzero, it only sets FMSaveAnteNS flags: True on this form's control,
    ''' False on Form2's and Form4ord's. Otherwise it writes each enabled box to the patient row and
    ''' copies it to Form2.
    ''' </summary>
    Sub save_antetext()
        appnameini = "consultation"
        Dim temprs As Recordset
        Dim Index As Integer

        If GetPrivateProfileInt(appnameini, "saveauto", 0, Filenameini) = 1 Then
            Response = vbYes
        Else
            g_MSG_titre = FlashScreen.ChargerRessource(103)
            g_MSG1 = FlashScreen.ChargerRessource(271)
            DgDef = MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo + _
            MsgBoxStyle.Exclamation
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)

        End If

        If Response = vbYes Then
            ' Index holds an option value here, not a box position; any nonzero value counts as
            ' True.
            Index = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
            If Index Then
                AnteStruct1.FMSaveAnteNS = True
                Form2.AnteStruct1.FMSaveAnteNS = False
                If is_form_load("Form4ord") Then
                    Form4ord.AnteStruct1.FMSaveAnteNS = False
                End If

            Else
                ' A dynaset is opened because the row is edited below; identgene goes through Val
                ' and CLng the same way as the consultation id.
                temprs = mydb.OpenRecordset("select * from patient where identifiant = " & CLng(Val(identgene)), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not (temprs.BOF And temprs.EOF) Then
                    Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                    temprs.Edit()
                    ' Keys CAv0 to CAv6 default to 1, so a box is saved unless its key is set to
                    ' another value. Boxes 0 to 6 map to antecedent, antechi, anteob, antefa,
                    ' antetrans, allergie and ante5.
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(0), 1, Filenameini) = 1 Then
                        temprs.Fields.Item("antecedent").Value = textante(0).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(1), 1, Filenameini) = 1 Then
                        temprs.Fields.Item("antechi").Value = textante(1).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(2), 1, Filenameini) = 1 Then
                        temprs.Fields.Item("anteob").Value = textante(2).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(3), 1, Filenameini) = 1 Then
                        temprs.Fields.Item("antefa").Value = textante(3).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(4), 1, Filenameini) = 1 Then
                        temprs.Fields.Item("antetrans").Value = textante(4).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(5), 1, Filenameini) = 1 Then
                        temprs.Fields.Item("allergie").Value = textante(5).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(6), 1, Filenameini) = 1 Then
                        temprs.Fields.Item("ante5").Value = textante(6).Text
                    End If
                    ' Datemaj is stamped on every save, even when all CAv keys disable the fields.
                    temprs.Fields.Item("Datemaj").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")
                    temprs.Update()
                    ' The transaction is begun and committed only when the patient row exists.
                    Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                End If
                temprs.Close()
                ' Form2 is updated with the same CAv gates, even when no patient row was found.
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(0), 1, Filenameini) = 1 Then
                    Form2.antecedent.Text = textante(0).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(1), 1, Filenameini) = 1 Then
                    Form2.antechi.Text = textante(1).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(2), 1, Filenameini) = 1 Then
                    Form2.anteobste.Text = textante(2).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(3), 1, Filenameini) = 1 Then
                    Form2.antefa.Text = textante(3).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(4), 1, Filenameini) = 1 Then
                    Form2.antetrans.Text = textante(4).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(5), 1, Filenameini) = 1 Then
                    Form2.allergies.Text = textante(5).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(6), 1, Filenameini) = 1 Then
                    Form2.ante5.Text = textante(6).Text
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' TimerChrono.Tag holds the start tick, set on the first tick while it is 0 or empty. The
    ''' elapsed time is (now - start) / 1000 seconds, so a 125500 ms gap gives 125.5, which
    ''' SecondeEnHeure then formats.
    ''' </summary>
    Private Sub TimerChrono_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TimerChrono.Tick
        If Val(TimerChrono.Tag) = 0 Then TimerChrono.Tag = System.Environment.TickCount
        LabelChrono.Tag = Val(CStr((System.Environment.TickCount - Val(TimerChrono.Tag)) / 1000))
        LabelChrono.Text = SecondeEnHeure(LabelChrono.Tag)
        LabelChrono.Height = LabelChrono.Height
        LabelChrono.Top = LabelChrono.Top
        LabelChrono.Width = LabelChrono.Width
        ' Keeps the label drawn above sibling controls on each tick.
        LabelChrono.BringToFront()
    End Sub

    ''' <summary>
    ''' The three chrono buttons are hidden when the pointer leaves the panel.
    ''' </summary>
    Private Sub PanelChrono_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelChrono.MouseLeave
        _BtChrono_0.Visible = False
        _BtChrono_1.Visible = False
        _BtChrono_2.Visible = False
    End Sub

    ''' <summary>
    ''' Runs only when the label ends in "..."; it shows -/--- while loadallconsult runs.
    ''' </summary>
    Private Sub SSLabel_nbrC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSLabel_nbrC.Click
        If Microsoft.VisualBasic.Right(SSLabel_nbrC.Text, 3) = "..." Then
            SSLabel_nbrC.Text = "-/---"
            loadallconsult()
        End If
    End Sub
    ''' <summary>
    ''' Any exception raised while resizing the panel is ignored.
    ''' </summary>
    Private Sub SSPanel2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSPanel2.MouseDown
        Try
            SSPanel2.Height = 50
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' With the Form4ord read right, switches to column layout 2 and sets varco to 1; without it,
    ''' the layout is unchanged. Unlike SSCommand3_Click, loadallconsult runs here when Label1
    ''' equals resource 160.
    ''' </summary>
    Private Sub btconscons_Click(sender As Object, e As EventArgs) Handles btconscons.Click
        If controle_droit("Form4ord", "Lecture") Then
            Choix_Column_TLP2_2_1_1(2)
            varco = 1
        Else
            varco = 0
        End If



        varcomboconsultdate = -1
        If Label1.Text = FlashScreen.ChargerRessource(160) Then

            loadallconsult()
        Else
            Combodate_SelectedIndexChanged(Combodate, New System.EventArgs())
        End If

    End Sub

    Private Sub btconsordo_Click(sender As Object, e As EventArgs) Handles btconsordo.Click
        Choix_Column_TLP2_2_1_1(1)
        varco = 0
        ' Resetting varcomboconsultdate to -1 comes before the reload, as in btconscons_Click.
        varcomboconsultdate = -1
        If Label1.Text = FlashScreen.ChargerRessource(160) Then

            loadallconsult()
        Else
            Combodate_SelectedIndexChanged(Combodate, New System.EventArgs())
        End If
    End Sub


End Class
