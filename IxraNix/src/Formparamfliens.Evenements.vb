' Configuration dialog whose layout and settings depend on the global g_vtypelien at load time:
' the values "ag2035", "vidal", "bcb" and "save" each bring one frame to the front and call its
' own loadconf routine. Apply is cleared after loading, so loading does not count as an edit.
' Afterwards nearly every control handler enables cmdApply, and that Enabled state serves as the
' pending-change flag that cmdApply_Click, OK and the FormClosing prompt rely on before calling
' saveconfig. Activation checkboxes copy their checked state to the Enabled property of their
' frame's controls. The shared file and folder dialogs owned by MDIForm1 feed chosen paths back
' into the text boxes. Option Strict Off is what lets handlers read eventSender.Checked through
' late binding.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Imports System.Data.SqlClient
Imports Microsoft.Win32


Partial Friend Class Formparamfliens
    Inherits System.Windows.Forms.Form

    Private Sub Check_ordo_BCB_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_ordo_BCB.CheckStateChanged
        ' The box's value is not read here; the handler only raises Apply and Cancel so the change
        ' is treated as unsaved.
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Check_save_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_save.CheckStateChanged
        ' Only Apply is raised here, not Cancel, as with the other save-related handlers.
        cmdApply.Enabled = True
    End Sub

    Private Sub Check_save2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_save2.CheckStateChanged
        cmdApply.Enabled = True
    End Sub

    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
        ' Check2 and Check3 are kept so that at least one is checked. If Check2 is unchecked while
        ' Check3 is already unchecked, Check3 is checked again. That assignment fires
        ' Check3_CheckStateChanged, which finds Check3 checked and stops, so the pair cannot loop.
        If (Check2.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
            If (Check3.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
                Check3.CheckState = System.Windows.Forms.CheckState.Checked
            End If
        End If
    End Sub

    Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
        ' This mirrors the Check2 rule. With both boxes checked, unchecking Check3 changes nothing
        ' because Check2 is still checked. If Check2 is then unchecked, its handler checks Check3
        ' again.
        If (Check3.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
            If (Check2.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
                Check2.CheckState = System.Windows.Forms.CheckState.Checked
            End If
        End If
    End Sub

    Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
        cmdApply.Enabled = True
        ' Save-side handlers raise OK rather than Cancel together with Apply.
        cmdOK.Enabled = True
    End Sub

    Private Sub CheckActiver_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckActiver.CheckStateChanged
        ' Each dependent control follows the master box, so unchecking it greys out the whole
        ' ag2035 frame. Load also calls this handler directly, because no event fires when the box
        ' is already unchecked.
        Command1.Enabled = CheckActiver.Checked
        Label3.Enabled = CheckActiver.Checked
        Label8.Enabled = CheckActiver.Checked
        Label4.Enabled = CheckActiver.Checked
        Label9.Enabled = CheckActiver.Checked
        Label10.Enabled = CheckActiver.Checked
        Label11.Enabled = CheckActiver.Checked
        Label16.Enabled = CheckActiver.Checked
        Label17.Enabled = CheckActiver.Checked

        btvaleurdef.Enabled = CheckActiver.Checked
        btvaleurdef7.Enabled = CheckActiver.Checked
        Textbanque.Enabled = CheckActiver.Checked
        btparcourir1.Enabled = CheckActiver.Checked
        Textchemin.Enabled = CheckActiver.Checked
        btparcourir2.Enabled = CheckActiver.Checked
        Textsuf.Enabled = CheckActiver.Checked
        ref_sufixe.Enabled = CheckActiver.Checked
        ref_compteur.Enabled = CheckActiver.Checked
        Textrecette.Enabled = CheckActiver.Checked
        Textcptamo.Enabled = CheckActiver.Checked
        Textcptmut.Enabled = CheckActiver.Checked
        Textcptrecette.Enabled = CheckActiver.Checked
        Checkddeag.Enabled = CheckActiver.Checked
        Comboacte2035.Enabled = CheckActiver.Checked
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub CheckActiverBCB_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckActiverBCB.CheckStateChanged
        ' The same cascade applies to the bcb frame, including the alert checkboxes,
        ' SSPanelAlertesBCB and Panel_libelle.
        Label24.Enabled = CheckActiverBCB.Checked
        TextPathBCB.Enabled = CheckActiverBCB.Checked
        Combo1.Enabled = CheckActiverBCB.Checked
        Label25.Enabled = CheckActiverBCB.Checked

        CheckBoitage.Enabled = CheckActiverBCB.Checked
        CheckPrixBCB.Enabled = CheckActiverBCB.Checked

        SSPanelAlertesBCB.Enabled = CheckActiverBCB.Checked


        CheckBoxModePrise.Enabled = CheckActiverBCB.Checked
        CheckBoxMaxPrise.Enabled = CheckActiverBCB.Checked
        CheckBoxCommentaire.Enabled = CheckActiverBCB.Checked

        CheckSAM.Enabled = CheckActiverBCB.Checked
        LabelSam.Enabled = CheckActiverBCB.Checked
        tbSAM.Enabled = CheckActiverBCB.Checked

        LBLCOMMEBCB.Enabled = CheckActiverBCB.Checked
        LBLCOMMEVIDAL.Enabled = CheckActiverBCB.Checked
        LBLPRODUITSEUL.Enabled = CheckActiverBCB.Checked

        Check_eprescription.Enabled = CheckActiverBCB.Checked
        ' Unlike the other controls, Check_eprescription also takes the checked value, so
        ' switching the link on ticks it and switching the link off unticks it.
        Check_eprescription.Checked = CheckActiverBCB.Checked

        Check_epres_DMP.Enabled = CheckActiverBCB.Checked
        Check_epres_traces.Enabled = CheckActiverBCB.Checked
        Check_epres_envoyer.Enabled = CheckActiverBCB.Checked

        CheckPrixBCB_U.Enabled = CheckActiverBCB.Checked

        _CheckAlertes_0.Enabled = CheckActiverBCB.Checked
        _CheckAlertes_1.Enabled = CheckActiverBCB.Checked
        _CheckAlertes_2.Enabled = CheckActiverBCB.Checked
        _CheckAlertes_3.Enabled = CheckActiverBCB.Checked
        _CheckAlertes_4.Enabled = CheckActiverBCB.Checked
        BTpathBCB.Enabled = CheckActiverBCB.Checked

        Panel_libelle.Enabled = CheckActiverBCB.Checked


        ' BTpathBCB.Enabled was just copied from CheckActiverBCB, so this tests the master box.
        ' When the link is on, Check_Ante_BCB and Check_ordo_BCB are forced checked and locked.
        ' When the link is off they are unlocked but keep their values. Setting
        ' Check_ordo_BCB.Checked can fire its own handler, which only raises Apply and Cancel.
        If BTpathBCB.Enabled = False Then
            Check_Ante_BCB.Enabled = True
            Check_ordo_BCB.Enabled = True
        Else
            Check_Ante_BCB.Checked = True
            Check_ordo_BCB.Checked = True
            Check_Ante_BCB.Enabled = False
            Check_ordo_BCB.Enabled = False
        End If
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub CheckActividal_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckActividal.CheckStateChanged
        ' SSPanel2.Enabled copies the checkbox and is then used as the source for every other
        ' control in the vidal frame.
        If (CheckActividal.Checked = True) Then
            SSPanel2.Enabled = True
        Else
            SSPanel2.Enabled = False
        End If
        Label29.Enabled = SSPanel2.Enabled
        Label2.Enabled = SSPanel2.Enabled
        Label5.Enabled = SSPanel2.Enabled
        Label15.Enabled = SSPanel2.Enabled
        Label14.Enabled = SSPanel2.Enabled

        Check1.Enabled = SSPanel2.Enabled
        Check2.Enabled = SSPanel2.Enabled
        Check3.Enabled = SSPanel2.Enabled
        Checkmemovidal.Enabled = SSPanel2.Enabled
        SSPanel1.Enabled = SSPanel2.Enabled
        Combotab.Enabled = SSPanel2.Enabled
        panelintervidal.Enabled = SSPanel2.Enabled
        Optionmanuvidal.Enabled = SSPanel2.Enabled
        Optionautovidal.Enabled = SSPanel2.Enabled
        Labelvidal1.Enabled = SSPanel2.Enabled
        Combovidal.Enabled = SSPanel2.Enabled
        Checkvidal1.Enabled = SSPanel2.Enabled
        Label1.Enabled = SSPanel2.Enabled
        Label18.Enabled = SSPanel2.Enabled
        btsupprimer.Enabled = SSPanel2.Enabled
        Btpurger.Enabled = SSPanel2.Enabled
        ComboCARvidal.Enabled = SSPanel2.Enabled
        Checkmemovidal.Enabled = SSPanel2.Enabled
        Checkcloseafter.Enabled = SSPanel2.Enabled
        Label26.Enabled = SSPanel2.Enabled
        Text_AdUti.Enabled = SSPanel2.Enabled
        Command4.Enabled = SSPanel2.Enabled

        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub CheckBoitage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBoitage.CheckStateChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Checkcloseafter_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkcloseafter.CheckStateChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Checkddeag_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkddeag.CheckStateChanged
        ' Changes to these ag2035 fields are routed through changeAg instead of setting the
        ' buttons directly.
        changeAg()
    End Sub

    Private Sub CheckPrixBCB_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPrixBCB.CheckStateChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
        ' CheckPrixBCB_U can be used only while CheckPrixBCB is checked.
        CheckPrixBCB_U.Enabled = CheckPrixBCB.Checked
    End Sub

    Private Sub Checkvida_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkvidal1.CheckStateChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Checkmemovidal_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkmemovidal.CheckStateChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Checkz1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkz1.CheckStateChanged
        ' Checkz1 switches between the two save configurations by the trailing "2" of g_vtypelien:
        ' checking it turns "save" into "save2", and clearing it turns "save2" back into "save".
        ' The Right tests keep the suffix single, so a repeated event cannot produce "save22" or
        ' cut a letter from "save".
        If (Checkz1.CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Microsoft.VisualBasic.Right(g_vtypelien, 1) <> "2" Then
                g_vtypelien = g_vtypelien & "2"
            End If
            ' loadconfsave2 runs after the suffix is set, so the type string and the loaded
            ' settings agree.
            loadconfsave2()
        Else
            If Microsoft.VisualBasic.Right(g_vtypelien, 1) = "2" Then
                g_vtypelien = Microsoft.VisualBasic.Left(g_vtypelien, Len(g_vtypelien) - 1)
            End If
            loadconfsave()
            cmdApply.Enabled = False
        End If
        ' Both branches end with Apply and OK enabled, so toggling Checkz1 always counts as a
        ' pending change.
        cmdApply.Enabled = True
        cmdOK.Enabled = True
    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        ' saveconfig's result is read as in FormClosing, where True keeps the form open; here a
        ' True result disables Cancel. Apply is cleared in either case, so a later close does not
        ' prompt again.
        cmdCancel.Enabled = Not saveconfig()
        cmdApply.Enabled = False
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Clearing Apply drops the pending-change flag that FormClosing checks before offering to
        ' save; closing (not disposing inside the dialog) gives the settings hub back.
        cmdApply.Enabled = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Close raises FormClosing, which offers to save while Apply is still enabled, so OK never
        ' discards pending edits without asking.
        Me.Close()
    End Sub

    Private Sub Combo_Copies_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_Copies.SelectedIndexChanged
        cmdApply.Enabled = True
        cmdOK.Enabled = True
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Comboacte2035_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboacte2035.SelectedIndexChanged
        changeAg()
    End Sub

    Private Sub ComboCARvidal_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboCARvidal.TextChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub ComboCARvidal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboCARvidal.SelectedIndexChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Combotab_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combotab.SelectedIndexChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Combovidal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combovidal.SelectedIndexChanged
        cmdApply.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub Command_def_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command_def.Click
        ' The open dialog is shared through MDIForm1, so Filter, Title, FileName and
        ' InitialDirectory are reset on every use. The current path preloads the dialog only when
        ' that file exists.
        With MDIForm1.CMDialog1Open
            .Filter = "*.bks|*.bks|*.*|*.*"
            .Title = Label12.Text
            If Text_def.Text <> "" And System.IO.File.Exists(Text_def.Text) Then
                .FileName = RecupererNomFichierexe(Text_def.Text)
                .InitialDirectory = RecupererPath(Text_def.Text)
            Else
                .FileName = ""
                .InitialDirectory = ""
            End If
            .ShowDialog()
            ' An empty FileName after the dialog leaves Text_def unchanged.
            If Len(.FileName) = 0 Then
                Exit Sub
            End If
            Text_def.Text = .FileName
        End With
    End Sub

    Private Sub Command_def_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command_def.Enter
        cmdApply.Enabled = True
        cmdOK.Enabled = True
        ' Entering Command_def also refreshes Label_drive2 from the current Drive_desti2 text.
        Label_drive2.Text = UCase(Microsoft.VisualBasic.Left(Drive_desti2.Text, 1))
    End Sub

    Private Sub Command_def1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command_def1.Click
        With MDIForm1.CMDialog1Open
            .Filter = "*.*|*.*"
            .Title = "Fichier à sauvegarder"
            .InitialDirectory = ""
            ' Only the folder of an existing file is preloaded. FileName starts empty, so leaving
            ' the dialog without a pick gives an empty name and the method exits.
            If text_exesave2.Text <> "" And System.IO.File.Exists(text_exesave2.Text) Then
                .FileName = ""
                .InitialDirectory = RecupererPath(text_exesave2.Text)
            Else
                .FileName = ""
                .InitialDirectory = ""
            End If
            .ShowDialog()
            If Len(.FileName) = 0 Then
                Exit Sub
            End If
            ' Text_def2 holds a comma-separated list. With "C:\a.txt" already present, picking
            ' "C:\b.txt" gives "C:\a.txt,C:\b.txt". Folders from Command_def2 are appended to the
            ' same list.
            If Text_def2.Text = "" Then
                Text_def2.Text = .FileName
            Else
                Text_def2.Text = Text_def2.Text + "," + .FileName
            End If
        End With
    End Sub

    Private Sub Command_def2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command_def2.Click
        With MDIForm1.CMDialog1FolderBrowser
            .Description = "Dossier à sauvegarder"
            .RootFolder = Environment.SpecialFolder.MyComputer
            ' Any result other than OK, or an empty selection, leaves the list untouched.
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            If Len(.SelectedPath) = 0 Then
                Exit Sub
            End If
            If Text_def2.Text = "" Then
                Text_def2.Text = .SelectedPath
            Else
                Text_def2.Text = Text_def2.Text + "," + .SelectedPath
            End If
        End With
    End Sub

    Private Sub Command_option_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command_option.Click
        ' Title, Msg, DgDef and Response are not local. DgDef and Response hold numeric MsgBox
        ' values as strings, which CDbl converts back.
        Title = "Sauvegarde"
        Msg = "Attention vous allez entrer dans les options de la ligne de commande"
        Msg = Msg & vbLf & vbCr & "du fichier 'robocopy.exe'."
        Msg = Msg & vbLf & vbCr & vbLf & vbCr & "Voulez vous vraiment poursuivre ?"

        ' No is the default button, so pressing Enter backs out without reaching the command-line
        ' prompt.
        DgDef = CStr(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2)
        Response = CStr(MsgBox(Msg, CDbl(DgDef), Title))
        If CDbl(Response) = MsgBoxResult.No Then
            Exit Sub
        End If

        Msg = "Ligne de commande du fichier 'robocopy.exe'."
        Msg = Msg & vbLf & vbCr & "Si rien de spécifier prend les parametres suivant:"
        Msg = Msg & vbLf & vbCr & "      '/MIR /R:10 /W:10'"
        ' The prompt's outcome is read back from v_type_MSG_C: MSG_C_check tells whether it was
        ' confirmed, and MSG_C_name holds the typed text.
        inputMSG_C(Msg, "", "", True, "Sauvegarde", "", Nothing)
        If v_type_MSG_C.MSG_C_check Then
            ' Command_option.Tag changes only for a non-blank value that differs from the '/MIR
            ' /R:10 /W:10' default. A blank or default entry keeps the previous Tag but still
            ' raises Apply and Cancel.
            If Trim(v_type_MSG_C.MSG_C_name) <> "" And Trim(v_type_MSG_C.MSG_C_name) <> "/MIR /R:10 /W:10" Then
                Command_option.Tag = Trim(v_type_MSG_C.MSG_C_name)
            End If
            cmdApply.Enabled = True
            cmdCancel.Enabled = True
        End If
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' All texts come from numbered resources through FlashScreen.ChargerRessource. The same
        ' title resource is reused for the error box below.
        g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        g_MSG1 = FlashScreen.ChargerRessource(302, "", "", "", "", "") 'charge le msg dans g_msg1
        g_MSG2 = FlashScreen.ChargerRessource(303, "", "", "", "", "") 'charge le msg dans g_msg2
        DgDef = CStr(MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2)
        Response = CStr(MsgBox(g_MSG1 & vbCrLf & vbCrLf & g_MSG2, CDbl(DgDef), g_MSG_titre))

        Select Case Response
            Case CStr(MsgBoxResult.Yes)
                ' The Textrecette program is run only when its path is filled in and the file
                ' exists; otherwise an information box is shown and nothing runs.
                If Textrecette.Text <> "" And System.IO.File.Exists(Textrecette.Text) Then

                    ' TopMost is dropped for the call to execution_synchrone and set again once
                    ' that call returns.
                    TopMost = False
                    Teleservices.fonctionsCommunes.execution_synchrone(Textrecette.Text, "", Nothing)

                    TopMost = True
                Else
                    g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
                    g_MSG1 = FlashScreen.ChargerRessource(283, "", "", "", "", "") 'charge le msg dans g_msg1
                    MsgBox(g_MSG1, vbInformation, g_MSG_titre)
                End If
        End Select
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        With MDIForm1.CMDialog1Open
            .Filter = "*.exe|*.exe|*.bat|*.bat|*.*|*.*"
            .Title = Label13.Text
            If text_exesave2.Text <> "" And System.IO.File.Exists(text_exesave2.Text) Then
                .FileName = RecupererNomFichierexe(text_exesave2.Text)
                .InitialDirectory = RecupererPath(text_exesave2.Text)
            Else
                .FileName = ""
                .InitialDirectory = ""
            End If
            ' Only an OK result copies the chosen file into text_exesave2 and framesave2.Tag and
            ' raises Apply and OK.
            If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                text_exesave2.Text = .FileName
                framesave2.Tag = .FileName
                cmdApply.Enabled = True
                cmdOK.Enabled = True
            End If
            framesave2.Tag = .FileName
        End With
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        With MDIForm1.CMDialog1Open
            .Filter = "*.exe|*.exe|*.bat|*.bat|*.*|*.*"
            .Title = Label13.Text
            If Text_def2.Text <> "" And System.IO.File.Exists(Text_def2.Text) Then
                .FileName = RecupererNomFichierexe(Text_def2.Text)
                .InitialDirectory = RecupererPath(Text_def2.Text)
            Else
                .FileName = ""
                .InitialDirectory = ""
            End If
            ' The picked executable replaces Text_def2 as a whole, unlike the comma-list pickers.
            If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                Text_def2.Text = .FileName
                cmdApply.Enabled = True
                cmdOK.Enabled = True
            End If
        End With
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        With MDIForm1.CMDialog1Open
            .Title = Label6.Text
            ' The filter lists only files named infoadresses.htm.
            .Filter = "*.htm|infoadresses.htm"
            .FileName = ""
            .InitialDirectory = ""
            If Text_AdUti.Text <> "" And System.IO.File.Exists(Text_AdUti.Text) Then
                .FileName = RecupererNomFichierexe(Text_AdUti.Text)
                .InitialDirectory = RecupererPath(Text_AdUti.Text)
            Else
                .FileName = ""
                .InitialDirectory = ""
            End If
            If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                Text_AdUti.Text = .FileName
                cmdApply.Enabled = True
                cmdOK.Enabled = True
            End If
        End With
    End Sub

    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        With MDIForm1.CMDialog1FolderBrowser

            .Description = "Sélectionner un dossier à exclure"
            .RootFolder = Environment.SpecialFolder.MyComputer
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            If Len(.SelectedPath) = 0 Then
                Exit Sub
            End If
            ' Excluded folders build the comma-separated Text_def3 list the same way Text_def2 is
            ' built: "D:\tmp" then "D:\cache" gives "D:\tmp,D:\cache".
            If Text_def3.Text = "" Then
                Text_def3.Text = .SelectedPath
            Else
                Text_def3.Text = Text_def3.Text + "," + .SelectedPath
            End If
            cmdApply.Enabled = True
            cmdOK.Enabled = True
        End With
    End Sub

    Private Sub Drive_desti_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Drive_desti.SelectedIndexChanged
        cmdApply.Enabled = True
        cmdOK.Enabled = True
        ' Label_drive shows the upper-cased first character of the selected drive, so "c:\" gives
        ' "C".
        Label_drive.Text = UCase(Microsoft.VisualBasic.Left(Drive_desti.Text, 1))
    End Sub

    Private Sub Drive_desti_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Drive_desti.Enter
        cmdApply.Enabled = True
        cmdOK.Enabled = True
        ' Entering the list also refreshes the label, so it is set even when the selection never
        ' changes.
        Label_drive.Text = UCase(Microsoft.VisualBasic.Left(Drive_desti.Text, 1))
    End Sub

    Private Sub Drive_desti2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Drive_desti2.SelectedIndexChanged
        cmdApply.Enabled = True
        cmdOK.Enabled = True
        Label_drive2.Text = UCase(Microsoft.VisualBasic.Left(Drive_desti2.Text, 1))
    End Sub

    Private Sub Drive_desti2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Drive_desti2.Enter
        cmdApply.Enabled = True
        cmdOK.Enabled = True
        Label_drive2.Text = UCase(Microsoft.VisualBasic.Left(Drive_desti2.Text, 1))
    End Sub

    Private Sub Formparamfliens_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed once closed, so it cannot be shown again and a new instance is
        ' needed to reopen it.
        Me.Dispose()
    End Sub

    Private Sub Formparamfliens_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' cmdApply.Enabled is the unsaved-changes flag, and the prompt appears only while it is
        ' on.
        If cmdApply.Enabled Then
            Title = Me.Text
            Msg = "Voulez vous enregistrer les modifications ?"
            DgDef = CStr(MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
            ' Yes is the default button. Yes saves, and the form stays open when saveconfig
            ' returns True. Cancel keeps the form open without saving. No closes the form and
            ' drops the edits.
            Response = CStr(MsgBox(Msg, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, Title))
            Select Case Response
                Case CStr(MsgBoxResult.Yes)
                    e.Cancel = saveconfig()
                    If Not e.Cancel Then
                        ' Any text already in l_message is shown ahead of the restart notice, and
                        ' l_message is then emptied.
                        l_message = l_message + "Vous devez relancer IXRANIX pour" + Chr(10) + Chr(13) + "prendre en compte toutes les modifications."
                        MsgBox(l_message, vbInformation, "Information")
                        l_message = ""
                    End If
                Case CStr(MsgBoxResult.Cancel)
                    e.Cancel = True
                Case CStr(MsgBoxResult.No)

            End Select
        End If
    End Sub

    Public Sub Formparamfliens_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The form gets a fixed size. Each setup frame is moved to its top-left corner and brought
        ' to the front, so one dialog serves every type.
        Me.Height = 613
        Me.Width = 650

        Drive_desti2.DataSource = My.Computer.FileSystem.Drives
        Drive_desti2.DataSource = My.Computer.FileSystem.Drives

        ' Any other g_vtypelien value brings no frame forward and loads no settings.
        Select Case g_vtypelien
            Case "ag2035"
                Me.Text = "Configuration lien Ag2035"
                frameag2035.Top = 0
                frameag2035.Left = 4
                frameag2035.BringToFront()
                loadconfag2035()
                ' CheckStateChanged fires only when the state actually changes. When loading
                ' leaves the box unchecked, the handler is called by hand so the dependent
                ' controls are greyed out.
                If (CheckActiver.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
                    CheckActiver_CheckStateChanged(CheckActiver, New System.EventArgs())
                End If
                ' Handlers fired during loading enable Apply, so it is cleared here to start with
                ' no pending changes.
                cmdApply.Enabled = False
                ref_sufixe.Visible = True
                ref_compteur.Visible = True
                Label17.Visible = True
            Case "vidal"
                Me.Text = "Configuration lien Vidal"
                framevidal.Top = 0
                framevidal.Left = 4
                framevidal.BringToFront()
                Labelvidal2.Text = "Date de validité : " & G_dateVidalVAL
                Labelvidal3.Text = G_versionVidal
                loadconfvidal()
                If (CheckActividal.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
                    CheckActividal_CheckStateChanged(CheckActividal, New System.EventArgs())
                End If
                cmdApply.Enabled = False
            Case "bcb"
                Check_eprescription.Visible = True
                Me.Text = "Configuration lien Banque Claude Bernard"
                FrameBCB.Top = 0
                FrameBCB.Left = 4
                FrameBCB.BringToFront()
                loadconfBCB()
                If CheckActiverBCB.Checked = False Then
                    CheckActiverBCB_CheckStateChanged(CheckActiverBCB, New System.EventArgs())
                End If
                cmdApply.Enabled = False

            Case "save"
                Me.Text = "Configuration de la sauvegarde"
                ' On Windows NT, the first three characters of OSVersion decide. "6.1.7601" gives
                ' Val("6.1") = 6.1, which is 6 or more, so the form goes straight to save2 with no
                ' Checkz1 choice. "5.1.2600" gives 5.1, which shows Checkz1 and reads the choice
                ' from the ini file.
                If My.Computer.Info.OSPlatform = "Win32NT" Then
                    Dim osver As String = My.Computer.Info.OSVersion
                    osver = Microsoft.VisualBasic.Left(osver, 3)
                    If Val(osver) >= 6 Then
                        g_vtypelien = g_vtypelien & "2"
                        loadconfsave2()
                        cmdApply.Enabled = False
                    Else
                        Checkz1.Visible = True
                        appnameini = "Options"
                        ' GetPrivateProfileInt reads compressionZip from the Options section of
                        ' Filenameini and returns 0 when the key is missing, in which case the
                        ' plain save configuration is loaded.
                        If DeclareCS32.GetPrivateProfileInt(appnameini, "compressionZip", 0, Filenameini) = 0 Then
                            loadconfsave()
                            cmdApply.Enabled = False
                        Else
                            ' Checking Checkz1 runs its handler, which switches to save2 and loads it.
                            Checkz1.Checked = True
                            cmdApply.Enabled = False
                        End If
                    End If
                Else
                    loadconfsave()
                    cmdApply.Enabled = False
                End If
        End Select
    End Sub

    Private Sub Label_drive2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' When called, this only raises Apply and Cancel.
        cmdApply.Enabled = True
        cmdCancel.Enabled = True

    End Sub

    Private Sub Optionautovidal_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionautovidal.CheckedChanged
        ' CheckedChanged fires for the option losing its check as well as for the one gaining it,
        ' so only the newly selected option raises the buttons. eventSender.Checked is resolved by
        ' late binding.
        If eventSender.Checked Then
            cmdApply.Enabled = True
            cmdCancel.Enabled = True
        End If
    End Sub

    Private Sub Optionmanuvidal_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionmanuvidal.CheckedChanged
        If eventSender.Checked Then
            cmdApply.Enabled = True
            cmdCancel.Enabled = True
        End If
    End Sub

    Private Sub ref_compteur_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ref_compteur.TextChanged
        ' Every text change, including each typed digit, goes through changeAg.
        changeAg()
    End Sub

    Private Sub ref_compteur_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ref_compteur.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Only characters that pass IsNumeric and Backspace (8) get through. "7" passes, while "a"
        ' fails IsNumeric, is replaced by Chr(0) and is marked Handled, so the box never receives
        ' it.
        If Not IsNumeric(Chr(KeyAscii)) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

End Class
