''' <summary>
''' Shows and edits the "biologie" section of the settings file held in Filenameini: two checkboxes
''' and a message colour shown on SSPanel3. loadini fills the controls when the form loads, and
''' savini writes them back. btOK.Tag works as a "changed" flag. Editing a checkbox or picking a new
''' colour sets it to True. On closing, a set flag makes the user confirm whether to save.
''' </summary>
Friend Class formparamBio
    Inherits System.Windows.Forms.Form
    Dim l_rtf As Control
    Private Sub btOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        btOK.Tag = True
    End Sub

    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        btOK.Tag = True
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        btOK.Tag = False
        Me.Close()
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' bio_rapport is reused as a modal viewer with its print buttons hidden. Hide() comes
        ' first because ShowDialog fails on a form that is already visible.
        With bio_rapport
            .Hide()
            .Btdirectprint.Visible = False
            .SSCommand1.Visible = False
            .SSCommand2.Text = "&Fermer"

            .ShowDialog()
        End With
    End Sub


    Private Sub formparamBio_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub formparamBio_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        centerform(Me)
        loadini()
        ' Setting the checkboxes in loadini fires their CheckStateChanged handlers, which set the
        ' flag to True. It is reset here so that a freshly opened form does not count as modified.
        btOK.Tag = False
        Command1.Visible = True
        Label1.Visible = True

    End Sub
    Public Sub loadini()
        Dim i As Integer
        Dim buf As String
        Dim ret As Short
        ' appnameini is a shared variable, so it is set here before each read.
        appnameini = "biologie"
        i = GetPrivateProfileInt(appnameini, "supexamold", 0, Filenameini)
        ' Only a stored value of 1 ticks the box. A missing key reads as the default 0.
        If i = 1 Then
            Check1.CheckState = CheckState.Checked
        Else
            Check1.CheckState = CheckState.Unchecked
        End If

        appnameini = "biologie"
        i = GetPrivateProfileInt(appnameini, "msg", 0, Filenameini)
        If i = 1 Then
            Check2.CheckState = CheckState.Checked
        Else
            Check2.CheckState = CheckState.Unchecked
        End If

        ' If parsing the colour fails, the failing statement is skipped and loading carries on.
        On Error GoTo diag
        buf = System.Convert.ToString(Space(255))
        i = GetPrivateProfileString(appnameini, "colormsg", "", buf, 255, Filenameini)
        buf = Trim(buf)
        ' The API writes a null terminator after the value into the space-filled buffer. Trim
        ' removes the leftover spaces, and this line drops the null. A missing key leaves only the
        ' null, so buf becomes "" and the colour stays unchanged.
        buf = Strings.Left(buf, Len(buf) - 1)
        If buf <> "" Then
            SSPanel3.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(buf))
        End If

        btOK.Tag = False

        SSTab3.BackColor = Me.BackColor
        Exit Sub
diag:
        Resume Next
    End Sub
    Sub savini()
        Dim ret As Short

        If is_form_load("Formparam", False) = True Then
            Formparam.cmdOK.Tag = True
        End If

        Dim buf As String

        ' CheckState converts to "1" or "0", which loadini compares against 1.
        buf = Check1.CheckState
        ret = WritePrivateProfileString("biologie", "supexamold", buf, Filenameini)
        buf = Check2.CheckState
        ret = WritePrivateProfileString("biologie", "msg", buf, Filenameini)

        buf = System.Drawing.ColorTranslator.ToOle(SSPanel3.BackColor).ToString
        ret = WritePrivateProfileString("biologie", "colormsg", buf, Filenameini)
    End Sub

    Private Sub formparamBio_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If btOK.Tag Then
            g_MSG_titre = FlashScreen.ChargerRessource(273, "", "", "", "", "")
            g_MSG1 = FlashScreen.ChargerRessource(263, "", "", "", "", "")

            ' 48 + 4 asks for the exclamation icon with Yes/No buttons.
            DgDef = 48 + 4
            response = MsgBox(g_MSG1, DgDef, g_MSG_titre)

            Select Case response
                ' 6 is Yes and saves the settings. 2 keeps the form open. 7 closes without saving.
                Case 6
                    'OK
                    Call savini()
                Case 2
                    'Annuler 
                    Cancel = True
                Case 7
                    'Non
            End Select
        End If
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub SSPanel3_Click(sender As System.Object, e As System.EventArgs) Handles SSPanel3.Click
        ' The old colour is kept so the flag is set only when the dialog actually changes it.
        SSPanel3.Tag = System.Drawing.ColorTranslator.ToOle(SSPanel3.BackColor)
        MDIForm1.CMDialog1Color.FullOpen = True
        MDIForm1.CMDialog1Color.Color = SSPanel3.BackColor
        MDIForm1.CMDialog1Color.ShowDialog()
        SSPanel3.BackColor = MDIForm1.CMDialog1Color.Color
        If SSPanel3.Tag <> System.Drawing.ColorTranslator.ToOle(SSPanel3.BackColor).ToString Then btOK.Tag = True
    End Sub

End Class
