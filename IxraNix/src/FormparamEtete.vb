' Edits the application's settings in a tabbed dialog and launches a few external helper programs
' from it. On load, loadini fills the controls and btOK.Tag is reset to False; from then on,
' almost every checkbox and combo change handler sets btOK.Tag to True as a dirty flag, unless
' vinload is set. OK simply closes, Cancel clears the flag first, and FormClosing offers to save
' with savini only when the flag is still True. Formatting buttons apply font, size or colour to
' each RTB box whose background matches one fixed OLE colour, and external programs run through
' execution_synchrone with TopMost lowered for the duration.
Option Strict Off
Option Explicit On

Imports Teleservices.fonctionsCommunes

Partial Friend Class FormparamEtete
    Inherits System.Windows.Forms.Form

    Public WithEvents cbWIA As System.Windows.Forms.CheckBox
    Public WithEvents cbINSAutoCourrier As System.Windows.Forms.CheckBox
    Public WithEvents CheckNomFichier As System.Windows.Forms.CheckBox
    Friend WithEvents _sstab1_TabPage7 As System.Windows.Forms.TabPage
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents btarchive As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents TextBoxLexique As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' While True, the change handlers below return before touching btOK.Tag, so values set by code
    ''' are not taken as user edits; it is only read here.
    ''' </summary>
    Dim vinload As Boolean
    ''' <summary>
    ''' Refreshes every caption that names the report type, using the custom name in _Text3_0 when
    ''' SSCheck1 is checked and the default label otherwise.
    ''' </summary>
    Sub namecrochange()

        Dim vcro As String

        If SSCheck1.Checked Then vcro = _Text3_0.Text Else vcro = "C.R.O"

        ' Tab captions are capped at eight characters plus a dot, e.g. a 12-character name "Compte
        ' rendu" becomes "Compte r." while "C.R.O" (5 characters) is shown whole; TabPages(3) is
        ' the fourth tab because the index is zero-based.
        If Len(vcro) > 8 Then
            sstab1.TabPages(3).Text = Microsoft.VisualBasic.Left(vcro, 8) & "."
        Else
            sstab1.TabPages(3).Text = vcro
        End If

        ' The panel and checkbox texts get the full, untruncated name.
        _SSPanel5_7.Text = "Tri de la liste des anciens " & vcro
        Checktitrecro.Text = "Proposer un titre pour les nouveaux " & vcro

    End Sub
    ''' <summary>
    ''' Asks twice for confirmation, then runs the program whose path is stored in btarchive.Tag,
    ''' passing the settings file path Filenameini as its argument.
    ''' </summary>
    Private Sub btarchive_Click(eventSender As Object, eventArgs As EventArgs)

        Dim vrep As Object

        vrep = MsgBox("ATTENTION !!!!" & Chr(10) & Chr(13) & "Vous entrez dans une fonction avancée de la gestion de document." & Chr(10) & Chr(13) & "L'archivage peut entrainer des incohérences, voire des dysfonctionnements du logiciel." & Chr(10) & Chr(13) & Chr(10) & Chr(13) & "Contactez le service technique IxraNix avant l'utilisation de cette fonction." & Chr(10) & Chr(13) & Chr(10) & Chr(13) & "Voulez-vous continuer ?", MsgBoxStyle.YesNo, "Attention")
        If vrep = MsgBoxResult.No Then Exit Sub
        vrep = MsgBox("ATTENTION !!!!" & Chr(10) & Chr(13) & "Nous déclinons toute responsabilité en cas de mauvaise utilisation de cet utilitaire" & Chr(10) & Chr(13) & Chr(10) & Chr(13) & "Voulez-vous absolument continuer ?", MsgBoxStyle.YesNo, "Attention")
        If vrep = MsgBoxResult.No Then Exit Sub

        ' Dir returns an empty string when no file matches, so nothing is launched if the Tag path
        ' does not exist.
        If FileSystem.Dir(CStr(btarchive.Tag)) <> "" Then

            ' Lowering TopMost lets the launched program's window come above this form; it is
            ' restored once execution_synchrone returns.
            TopMost = False

            vrep = execution_synchrone(CStr(btarchive.Tag), Filenameini, Nothing)

            TopMost = True

        End If

    End Sub
    ''' <summary>
    ''' Closing here goes through FormClosing, which asks about saving if btOK.Tag was set by an
    ''' edit.
    ''' </summary>
    Private Sub btOK_Click(eventSender As Object, eventArgs As EventArgs) Handles btOK.Click
        Close()
    End Sub
    ''' <summary>
    ''' Uses the open-file dialog shared on MDIForm1 to pick the scanner program, writing the chosen
    ''' path into Text43.
    ''' </summary>
    Private Sub btpar_Click(eventSender As Object, eventArgs As EventArgs) Handles btpar.Click

        With My.Forms.MDIForm1.CMDialog1Open

            .Filter = "*.exe|*.exe|*.bat|*.bat|*.*|*.*"
            .Title = "Application du scanner"
            .FileName = ""
            .InitialDirectory = ""

            ' When Text43 already points to an existing file, the dialog opens on that file and
            ' folder; otherwise both are cleared so a path left over from another use of the
            ' shared dialog is not offered.
            If Text43.Text <> "" And System.IO.File.Exists(Text43.Text) Then
                .FileName = RecupererNomFichierexe(Text43.Text)
                .InitialDirectory = RecupererPath(Text43.Text)
            Else
                .FileName = ""
                .InitialDirectory = ""
            End If

            ' Cancelling the dialog leaves Text43 unchanged.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Text43.Text = .FileName
            End If

        End With

    End Sub
    ''' <summary>
    ''' Each change handler of this shape marks the settings as modified by setting btOK.Tag to
    ''' True, which FormClosing reads to decide whether to prompt for saving; the vinload guard
    ''' keeps programmatic changes from counting.
    ''' </summary>
    Private Sub Check_impRTF_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Check_impRTF.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcertifdef_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcertifdef.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcorresdef_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcorresdef.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcourrierassis_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcourrierassis.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub CheckCourrierdef_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles CheckCourrierdef.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcourriersaisie_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcourriersaisie.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcreersipas_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcreersipas.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcreersipas2_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcreersipas2.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcreersipas3_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcreersipas3.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcreersipas4_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcreersipas4.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcreersyste_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcreersyste.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcreersyste2_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcreersyste2.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcreersyste3_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcreersyste3.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcreersyste4_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcreersyste4.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcroassis_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcroassis.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcrodef_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcrodef.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkcrosaisie_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkcrosaisie.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkgenerer_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkgenerer.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub Checkgenerer2_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checkgenerer2.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    Private Sub CheckimpC_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles CheckimpC.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub

    Private Sub CheckimpO_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles CheckimpO.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub

    ''' <summary>
    ''' CBool of CheckState is False only for Unchecked (0), so both Checked and Indeterminate
    ''' enable the title box and the generate option.
    ''' </summary>
    Private Sub Checktitrecourrier_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checktitrecourrier.CheckStateChanged

        TextTitre.Enabled = CBool(Checktitrecourrier.CheckState)

        Checkgenerer.Enabled = CBool(Checktitrecourrier.CheckState)

        ' The enabling above runs before the vinload check, so the dependent controls follow the
        ' checkbox even while values are being loaded.
        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub

    Private Sub Checktitrecro_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Checktitrecro.CheckStateChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    ''' <summary>
    ''' Clearing the dirty flag before Close makes FormClosing skip the save prompt, so pending
    ''' edits are discarded.
    ''' </summary>
    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click

        btOK.Tag = False

        Close()

    End Sub
    Private Sub Combo_type_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles Combo_type.SelectedIndexChanged

        If vinload Then Exit Sub

        btOK.Tag = True

    End Sub
    ''' <summary>
    ''' Applies the colour formatting through format_couleur to each of RTB0 to RTB14 whose
    ''' background equals the OLE colour 12648447; boxes with any other background are left
    ''' untouched.
    ''' </summary>
    Private Sub Combo15_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs)

        If RTB0.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB0)
        If RTB1.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB1)
        If RTB2.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB2)
        If RTB3.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB3)
        If RTB4.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB4)
        If RTB5.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB5)
        If RTB6.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB6)
        If RTB7.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB7)
        If RTB8.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB8)
        If RTB9.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB9)
        If RTB10.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB10)
        If RTB11.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB11)
        If RTB12.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB12)
        If RTB13.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB13)
        If RTB14.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_couleur(RTB14)

    End Sub

    ''' <summary>
    ''' Both typing into the combo and picking from its list mark the settings as modified.
    ''' </summary>
    Private Sub Combo21_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles Combo21.TextChanged

        If vinload Then Exit Sub
        btOK.Tag = True

    End Sub
    Private Sub Combo21_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles Combo21.SelectedIndexChanged

        If vinload Then Exit Sub
        btOK.Tag = True

    End Sub
    Private Sub Combo22_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles Combo22.TextChanged

        If vinload Then Exit Sub
        btOK.Tag = True

    End Sub
    Private Sub Combo22_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles Combo22.SelectedIndexChanged

        If vinload Then Exit Sub
        btOK.Tag = True

    End Sub
    ''' <summary>
    ''' Same background test as the colour handler, here applying format_taille to the matching
    ''' boxes.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles Combo5.SelectedIndexChanged

        If RTB0.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB0)
        If RTB1.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB1)
        If RTB2.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB2)
        If RTB3.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB3)
        If RTB4.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB4)
        If RTB5.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB5)
        If RTB6.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB6)
        If RTB7.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB7)
        If RTB8.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB8)
        If RTB9.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB9)
        If RTB10.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB10)
        If RTB11.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB11)
        If RTB12.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB12)
        If RTB13.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB13)
        If RTB14.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_taille(RTB14)

    End Sub
    ''' <summary>
    ''' Applies format_Police to the matching boxes under a wait cursor, which is reset to the
    ''' default after the fifteen checks.
    ''' </summary>
    Private Sub Command19_Click(eventSender As Object, eventArgs As EventArgs) Handles Command19.Click

        Cursor.Current = Cursors.WaitCursor

        If RTB0.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB0)
        If RTB1.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB1)
        If RTB2.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB2)
        If RTB3.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB3)
        If RTB4.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB4)
        If RTB5.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB5)
        If RTB6.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB6)
        If RTB7.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB7)
        If RTB8.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB8)
        If RTB9.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB9)
        If RTB10.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB10)
        If RTB11.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB11)
        If RTB12.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB12)
        If RTB13.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB13)
        If RTB14.BackColor = System.Drawing.ColorTranslator.FromOle(12648447) Then format_Police(RTB14)

        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Opens the RTF template chosen by the _SSOption1 buttons, either directly or through
    ''' fisipad.exe, after warning that changes are saved straight to the file.
    ''' </summary>
    Private Sub Command4_Click(eventSender As Object, eventArgs As EventArgs) Handles Command4.Click

        Dim varpathprog As String
        Dim vsave, vlesave As String
        Dim vrep As Integer

        vsave = ""
        vlesave = ""
        varpathprog = ""

        Title = "Fichier Modèle"
        Msg = "Attention les modifications seront directement enregistrées ?"
        Msg = Msg & Chr(10) & Chr(13) & Chr(10) & Chr(13) & "Voulez vous poursuivre ?"
        DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation
        ' MsgBox returns a MsgBoxResult, which CStr turns into its numeric text; with Option
        ' Strict Off the comparison below converts it back, so No (7) becomes "7" and still
        ' matches.
        Response = CStr(MsgBox(Msg, CType(DgDef, MsgBoxStyle), Title))

        ' Answering No leaves without opening anything.
        If Response = MsgBoxResult.No Then Exit Sub

        ' The checks are independent, so if several options were checked the last one wins; each
        ' pairs a template file with a per-template setting read from vcerttxdef, vcouttxdef,
        ' vcrottxdef or vconfttxdef.
        If _SSOption1_0.Checked Then
            varpathprog = varpathmod & "modcert.rtf"
            vlesave = vcerttxdef
        End If
        If _SSOption1_1.Checked Then
            varpathprog = varpathmod & "modcourt.rtf"
            vlesave = vcouttxdef
        End If
        If _SSOption1_2.Checked Then
            varpathprog = varpathmod & "modcrot.rtf"
            vlesave = vcrottxdef
        End If
        If _SSOption1_3.Checked Then
            varpathprog = varpathmod & "modflast.rtf"
            ' modflast.rtf has no such setting and is fixed to "no", so it always opens through
            ' fisipad.exe.
            vlesave = "no"
        End If

        If _SSOption1_4.Checked Then
            varpathprog = varpathmod & "modliste.rtf"
            vlesave = vconfttxdef
        End If

        If FileSystem.Dir(varpathprog) = "" Then
            MsgBox("Impossible de trouver le fichier '" & varpathprog & "'." & vbCr & vbLf & "Vérifier s'il n'a pas été supprimé ou déplacé. ", MsgBoxStyle.Critical, "Attention")
            Exit Sub
        End If

        ' With "yes" the template path itself is passed as the program to run and the argument is
        ' left empty; any other value runs fisipad.exe, found in the folder taken from varpathelp
        ' by jusquainverse, with the template path as its argument.
        If vlesave = "yes" Then
            vsave = varpathprog
            varpathprog = ""
        Else
            vsave = jusquainverse(varpathelp, "\") & "fisipad.exe"
        End If

        ' TopMost is lowered so the editor can appear above this form, and raised again after
        ' execution_synchrone returns.
        TopMost = False

        vrep = execution_synchrone(vsave, varpathprog, Nothing)

        TopMost = True

    End Sub

    ''' <summary>
    ''' Disposes the form once it has closed, so each opening of the dialog gets a fresh instance of
    ''' its controls.
    ''' </summary>
    Private Sub FormparamEtete_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        MyBase.Dispose()

    End Sub

    Private Sub FormparamEtete_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        ' A fixed size is applied at every load, overriding whatever size was set before.
        Me.Width = 763
        Me.Height = 533

        loadini()

        ' The dialog always opens on the first tab, whatever tab was last shown.
        sstab1.SelectedIndex = 0

        ' Reset after loadini so any change events raised while filling the controls do not leave
        ' the form marked as modified.
        btOK.Tag = False

    End Sub
    ''' <summary>
    ''' When btOK.Tag shows unsaved edits, asks Yes/No/Cancel with texts loaded from resources 273
    ''' and 263: Yes saves through savini and closes, No closes without saving, Cancel keeps the
    ''' form open.
    ''' </summary>
    Private Sub FormparamEtete_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        ' The current Cancel value is copied into a local, possibly changed by the prompt, and
        ' written back at the end; when the flag is False it passes through unchanged.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If CBool(btOK.Tag) Then

            g_MSG_titre = FlashScreen.ChargerRessource(273, "", "", "", "", "")

            g_MSG1 = FlashScreen.ChargerRessource(263, "", "", "", "", "")

            DgDef = MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation

            Response = CStr(MsgBox(g_MSG1, CType(DgDef, MsgBoxStyle), g_MSG_titre))

            Select Case Response

                Case MsgBoxResult.Yes

                    ' savini is called before the form closes, while the controls still hold the
                    ' edited values.
                    savini()

                Case MsgBoxResult.Cancel

                    Cancel = True

                Case MsgBoxResult.No

            End Select

        End If

        eventArgs.Cancel = Cancel

    End Sub

End Class
