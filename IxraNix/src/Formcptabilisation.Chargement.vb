' Sets up and tears down the accounting-entry form. Setup reads layout, currency, payment and
' coding-assistant options from the INI file named by Filenameini, and fills the patient fields
' from Form2. load_function does the whole setup in one pass. The same work is split between
' load_function_form, which covers the INI-driven form setup, and load_function_patient, which
' covers dates, patient names, payment mode and payment type. Window geometry is stored in twips,
' divided by 15 on load and multiplied by 15 when FormClosed_function saves it. Shared state such
' as appnameini, varformulaire, enresize, g_ccam and gf_acteeuro ties these routines to the rest
' of the program.
Partial Class Formcptabilisation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does the full form and patient setup in one call. It combines the work of load_function_form
    ''' and load_function_patient, except for the g_form_max borderless sizing and the option colour
    ''' copying, which only load_function_form does.
    ''' </summary>
    Public Sub load_Function()
        Dim nbReprises As Short
        Dim strsize As String = ""
        Dim reponse As String = ""
        Dim intsize As Integer
        ' enresize stays True for the whole setup and is cleared just before the font-resize call
        ' at the end.
        enresize = True
        BackColor = MDIForm1.BackColor
        btenregistrer.Tag = False
        varfin = 0
        varformulaire = "Formcptabilisation"
        TLP0.Top = 1000
        vchange = 0 'pas modification
        FCPTA = -1
        appnameini = "comptabilisation"

        ' A maximized window or the global g_form_max flag keeps the current size; otherwise the
        ' stored geometry is applied.
        If WindowState = FormWindowState.Maximized Or g_form_max Then
        Else
            ' INI values are in twips and 15 twips make one pixel at 96 dpi, so the default width
            ' 9870 gives 658 pixels and height 6285 gives 419.
            Me.Width = GetPrivateProfileInt(appnameini, "width", 9870, Filenameini) / 15
            Me.Height = GetPrivateProfileInt(appnameini, "height", 6285, Filenameini) / 15
            Me.Top = GetPrivateProfileInt(appnameini, "top", 60, Filenameini) / 15
            Me.Left = GetPrivateProfileInt(appnameini, "left", 90, Filenameini) / 15
        End If
        ' GetPrivateProfileString writes into a preallocated buffer and returns the number of
        ' characters copied, so the buffer is filled with spaces first and cut with Left
        ' afterwards.
        strsize = Space(255)
        ' Only 12 characters are read here, enough for an ampersand-H hexadecimal value of the
        ' default's length.
        intsize = GetPrivateProfileString(appnameini, "color", "&H00FFFFC0", strsize, 12, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        ' Val understands the ampersand-H hexadecimal prefix, and FromOle turns the resulting OLE
        ' colour number into a Color.
        BackColor = ColorTranslator.FromOle(Val(strsize))
        BCOLOR = loadsize(Me, appnameini)

        ' Disables the parent window's search button and enables its close button while this form
        ' is open.
        TSB_Button_enabled(MDIForm1.ToolStrip1, "rechercher", False)
        TSB_Button_enabled(MDIForm1.ToolStrip1, "fermer", True)
        MDIForm1._menuecran_9.Enabled = False
        'bt location

        strsize = Space(255)
        intsize = GetPrivateProfileString(appnameini, "bt_location", "no", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        ' Only the exact text "yes" rearranges the layout; any other value, including the default
        ' "no", keeps the designer layout.
        If strsize = "yes" Then
            ' Moves the control in column 1, row 2 of TLP0 up to row 0, and makes the control in
            ' row 1 span two rows.
            Dim c As Control = TLP0.GetControlFromPosition(1, 2)
            Dim c1 As Control = TLP0.GetControlFromPosition(1, 1)
            If c IsNot Nothing Then TLP0.SetRow(c, 0)
            If c1 IsNot Nothing Then TLP0.SetRowSpan(c1, 2)
            TableLayoutPanel4.Margin = New Padding(1, 0, 0, 3)
            ' Moves the control at column 4, row 0 of TableLayoutPanel3_1 into TableLayoutPanel4
            ' at column 5, row 0.
            Dim C4 As Control = TableLayoutPanel3_1.GetControlFromPosition(4, 0)
            TableLayoutPanel4.Controls.Add(C4, 5, 0)
            c = Text1
            ' The three name boxes then span four columns, taking up the room left by the moved
            ' control.
            If c IsNot Nothing Then TableLayoutPanel3_1.SetColumnSpan(c, 4)
            c = Text3
            If c IsNot Nothing Then TableLayoutPanel3_1.SetColumnSpan(c, 4)
            c = Text9
            If c IsNot Nothing Then TableLayoutPanel3_1.SetColumnSpan(c, 4)
        End If

        'compterecette
        reponse = Space(255)
        ' Receipt and cash account codes fall back to the text "error" when the INI has no entry.
        intsize = GetPrivateProfileString(appnameini, "compterecette", "error", reponse, 250, Filenameini)
        varcrecette = Microsoft.VisualBasic.Left(reponse, intsize)

        'comptecaisse
        reponse = Space(255)
        intsize = GetPrivateProfileString(appnameini, "comptecaisse", "error", reponse, 250, Filenameini)
        varccaisse = Microsoft.VisualBasic.Left(reponse, intsize)

        'printdef
        strsize = Space(255)
        ' The default print choice is kept as text in Command3D2.Tag for later use.
        intsize = GetPrivateProfileString(appnameini, "printdef", "1", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        Command3D2.Tag = strsize
        'euro franc
        strsize = Space(255)
        ' The currency label comes from the shared "option" section rather than this form's
        ' section.
        intsize = GetPrivateProfileString("option", "symbolong", "Francs", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        _Option_f_e_0.Text = strsize

        Dim intmode As Integer
        ' Maps the stored payment mode 0 to 3 onto one of four option buttons; any other number
        ' leaves every button as it is.
        intmode = GetPrivateProfileInt("comptabilisation", "modedereg", 1, Filenameini)
        Select Case intmode
            Case 0
                Option3d1.Checked = True
            Case 1
                Option3D2.Checked = True
            Case 2
                Option3d4.Checked = True
            Case 3
                Option3D3.Checked = True
        End Select

        varoption1 = Space(255)
        intsize = GetPrivateProfileString(appnameini, "caseuro", "1", varoption1, 250, Filenameini)
        varoption1 = Microsoft.VisualBasic.Left(varoption1, intsize)
        ' When caseuro is 0, the euro option and the three euro amount boxes are hidden, and
        ' column 2 of the amounts table collapses to zero width.
        If Val(varoption1) = 0 Then
            _Option_f_e_1.Visible = False
            TextMTE.Visible = False
            TextMDE.Visible = False
            TextMPE.Visible = False

            TableLayoutPanel3_4.ColumnStyles(2).Width = 0.0

        End If

        strsize = Space(255)
        ' casfranc defaults to 0, which would hide the franc column.
        intsize = GetPrivateProfileString(appnameini, "casfranc", "0", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        ' Forcing casfranc to 1 when the euro column is hidden keeps at least one currency column
        ' on screen.
        If Val(varoption1) = 0 Then
            strsize = "1"
        End If
        If Val(strsize) = 0 Then
            _Option_f_e_0.Visible = False
            textMT.Visible = False
            TextMD.Visible = False
            TextMP.Visible = False
            TableLayoutPanel3_4.ColumnStyles(1).Width = 0.0
        End If
        strsize = Space(255)
        ' gf_acteeuro is True for any acteuro value that Val does not read as zero, including the
        ' default "1".
        intsize = GetPrivateProfileString(appnameini, "acteuro", "1", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        If Val(strsize) = 0 Then
            gf_acteeuro = False
        Else
            gf_acteeuro = True
        End If

        strsize = Space(255)
        ' eurodef picks which currency option starts checked: 0 selects the first option, anything
        ' else the euro option.
        intsize = GetPrivateProfileString(appnameini, "eurodef", "1", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        If Val(strsize) = 0 Then
            _Option_f_e_0.Checked = True
        Else
            _Option_f_e_1.Checked = True
        End If
        ' The g_ag2035 mode loads its own extra settings before the acts are loaded.
        If g_ag2035 Then
            loadiniag2035()
        End If

        loadactes()
        verif_mdbc()
        ' The CCAM coding assistant.
        g_ccam = False
        strsize = Space(255)
        ' The CCAM assistant loads only when lienccam is "yes" and fileccam names a file that
        ' exists; otherwise g_ccam stays False.
        intsize = GetPrivateProfileString("comptabilisation", "lienccam", "no", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        If strsize = "yes" Then
            strsize = Space(255)
            intsize = GetPrivateProfileString("comptabilisation", "fileccam", "", strsize, 250, Filenameini)
            strsize = Microsoft.VisualBasic.Left(strsize, intsize)
            If strsize <> "" Then
                If System.IO.File.Exists(strsize) Then
                    load_assistant_ccam()
                    g_ccam = True
                End If
            End If
        Else
            ' With the link off, row 1 of TableLayoutPanel1_1 is given zero height. When the link
            ' is on but the file is missing, that row stays visible.
            TableLayoutPanel1_1.RowStyles(1).Height = 0
        End If

        ' Both date fields get today's date as text, with a two-digit day and month followed by a
        ' four-digit year.
        Text10.Value = Format(Now, "dd/MM/yyyy")
        text2.Value = Format(Now, "dd/MM/yyyy")
        loadcombobanque()
        loadcombotype()

        ' Text9 holds the surname and first name joined by a space; Text1 and Text3 hold each part
        ' alone.
        Text9.Text = Form2.nom.Text & " " & Form2.Prenom.Text
        Text1.Text = Form2.nom.Text
        Text3.Text = Form2.Prenom.Text
        ' Panels, the checkbox and the labels take their colours from Option3d1 so the payment
        ' area matches.
        Panel3D5.BackColor = Option3d1.BackColor
        Checkhp.BackColor = Option3d1.BackColor
        Label19.ForeColor = Option3d1.ForeColor
        Label18.ForeColor = Option3d1.ForeColor
        Label2.ForeColor = Option3d1.ForeColor
        Label4.ForeColor = Option3d1.ForeColor
        Label5.ForeColor = Option3d1.ForeColor
        Label15.ForeColor = Label11.ForeColor
        Label16.ForeColor = Label11.ForeColor
        ' The ENC field, its label and Panel3D5 are shown only in g_ag2035 mode.
        initmenuobjet()
        Grid1.Focus()
        If g_ag2035 Then
            Text_ENC.Visible = True
            Label_ENC.Visible = True
            Panel3D5.Visible = True
        End If
        ' Turns off error trapping, so errors in the calls below go straight to the caller.
        On Error GoTo 0
        Cursor.Current = Cursors.Default
        active_control_droit(Me.Name)

        enresize = False
        ' The font resize is skipped while the form is minimized.
        If WindowState <> FormWindowState.Minimized Then Gere_Resize_police(Me, False)
        TLP0.Dock() = DockStyle.Fill
        ResizeWallpaper(Me, Me.Name)
        Color_Barre(BackColor, False)
        Exit Sub
MsgErr:
        ' Error 5 retries the same statement. On the eleventh error nbReprises exceeds 10, is
        ' reset to 0, and execution skips past the statement with Resume Next.
        Select Case Err.Number
            Case 5
                nbReprises = nbReprises + 1
                If nbReprises > 10 Then
                    nbReprises = 0
                    Resume Next
                Else
                    Resume
                End If
            Case Else
        End Select
        ' Every other error is reported in a critical message box showing the error number,
        ' source, description and resource text 102.
        g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source
        g_MSG1 = Err.Description & vbLf & vbCr & FlashScreen.ChargerRessource(102)
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        enresize = False
    End Sub
    ''' <summary>
    ''' Form-level setup that does not depend on the current patient: geometry, colour, layout
    ''' options, currency columns, accounts, acts, the CCAM assistant and the combo lists.
    ''' </summary>
    Public Sub load_function_form()
        'tout ce qui concerne l'init du formulaire

        Dim nbReprises As Short
        Dim strsize As String = ""
        Dim reponse As String = ""
        Dim intsize As Integer
        enresize = True
        BackColor = MDIForm1.BackColor
        btenregistrer.Tag = False
        varfin = 0
        varformulaire = "Formcptabilisation"
        TLP0.Top = 1000
        vchange = 0 'pas modification
        FCPTA = -1
        appnameini = "comptabilisation"

        ' Uses the same twips-to-pixels rule as load_function.
        If WindowState = FormWindowState.Maximized Or g_form_max Then
        Else
            Me.Width = GetPrivateProfileInt(appnameini, "width", 9870, Filenameini) / 15
            Me.Height = GetPrivateProfileInt(appnameini, "height", 6285, Filenameini) / 15
            Me.Top = GetPrivateProfileInt(appnameini, "top", 60, Filenameini) / 15
            Me.Left = GetPrivateProfileInt(appnameini, "left", 90, Filenameini) / 15
        End If
        strsize = Space(255)
        intsize = GetPrivateProfileString(appnameini, "color", "&H00FFFFC0", strsize, 12, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        BackColor = ColorTranslator.FromOle(Val(strsize))
        BCOLOR = loadsize(Me, appnameini)
        ' In g_form_max mode the form becomes borderless and fills the g_client_W by g_client_H
        ' area from the top-left corner. WindowState is set to Normal so these bounds take effect.
        If g_form_max Then
            FormBorderStyle = Windows.Forms.FormBorderStyle.None
            MaximizeBox = False
            MinimizeBox = False
            ControlBox = False
            Me.Top = 0
            Me.Left = 0
            Me.Width = g_client_W
            Me.Height = g_client_H
            WindowState = FormWindowState.Normal
        End If
        TSB_Button_enabled(MDIForm1.ToolStrip1, "rechercher", False)
        TSB_Button_enabled(MDIForm1.ToolStrip1, "fermer", True)
        MDIForm1._menuecran_9.Enabled = False

        'bt location
        strsize = Space(255)
        intsize = GetPrivateProfileString(appnameini, "bt_location", "no", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        If strsize = "yes" Then
            Dim c As Control = TLP0.GetControlFromPosition(1, 2)
            Dim c1 As Control = TLP0.GetControlFromPosition(1, 1)
            If c IsNot Nothing Then TLP0.SetRow(c, 0)
            If c1 IsNot Nothing Then TLP0.SetRowSpan(c1, 2)
            TableLayoutPanel4.Margin = New Padding(1, 0, 0, 3)
            Dim C4 As Control = TableLayoutPanel3_1.GetControlFromPosition(4, 0)
            TableLayoutPanel4.Controls.Add(C4, 5, 0)
            c = Text1
            If c IsNot Nothing Then TableLayoutPanel3_1.SetColumnSpan(c, 4)
            c = Text3
            If c IsNot Nothing Then TableLayoutPanel3_1.SetColumnSpan(c, 4)
            c = Text9
            If c IsNot Nothing Then TableLayoutPanel3_1.SetColumnSpan(c, 4)
        End If

        'label enc
        Label_ENC.BackColor = Text9.BackColor
        ' Copies Text9's background and text colours onto the ENC label, the payment panel, the
        ' checkbox and the four payment option buttons.
        Panel3D5.BackColor = Label_ENC.BackColor
        Checkhp.BackColor = Label_ENC.BackColor
        Option3d1.BackColor = Label_ENC.BackColor
        Option3D2.BackColor = Label_ENC.BackColor
        Option3D3.BackColor = Label_ENC.BackColor
        Option3d4.BackColor = Label_ENC.BackColor

        Option3d1.ForeColor = Text9.ForeColor
        Option3D2.ForeColor = Option3d1.ForeColor
        Option3D3.ForeColor = Option3d1.ForeColor
        Option3d4.ForeColor = Option3d1.ForeColor
        Label_ENC.ForeColor = Option3d1.ForeColor
        Panel3D5.ForeColor = Option3d1.ForeColor
        Checkhp.ForeColor = Option3d1.ForeColor

        'compterecette
        reponse = Space(255)
        intsize = GetPrivateProfileString(appnameini, "compterecette", "error", reponse, 250, Filenameini)
        varcrecette = Microsoft.VisualBasic.Left(reponse, intsize)

        'comptecaisse
        reponse = Space(255)
        intsize = GetPrivateProfileString(appnameini, "comptecaisse", "error", reponse, 250, Filenameini)
        varccaisse = Microsoft.VisualBasic.Left(reponse, intsize)

        'printdef
        strsize = Space(255)
        intsize = GetPrivateProfileString(appnameini, "printdef", "1", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        Command3D2.Tag = strsize
        'euro franc
        strsize = Space(255)
        intsize = GetPrivateProfileString("option", "symbolong", "Francs", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        _Option_f_e_0.Text = strsize

        varoption1 = Space(255)
        intsize = GetPrivateProfileString(appnameini, "caseuro", "1", varoption1, 250, Filenameini)
        varoption1 = Microsoft.VisualBasic.Left(varoption1, intsize)
        If Val(varoption1) = 0 Then
            _Option_f_e_1.Visible = False
            TextMTE.Visible = False
            TextMDE.Visible = False
            TextMPE.Visible = False

            TableLayoutPanel3_4.ColumnStyles(2).Width = 0.0

        End If

        strsize = Space(255)
        intsize = GetPrivateProfileString(appnameini, "casfranc", "0", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        ' Compares the text to "0" exactly, unlike the Val test above. A value such as "00"
        ' therefore hides the euro column without forcing the franc column back on.
        If varoption1 = "0" Then
            strsize = "1"
        End If
        If Val(strsize) = 0 Then
            _Option_f_e_0.Visible = False
            textMT.Visible = False
            TextMD.Visible = False
            TextMP.Visible = False
            TableLayoutPanel3_4.ColumnStyles(1).Width = 0.0
        End If
        strsize = Space(255)
        intsize = GetPrivateProfileString(appnameini, "acteuro", "1", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        If Val(strsize) = 0 Then
            gf_acteeuro = False
        Else
            gf_acteeuro = True
        End If

        strsize = Space(255)
        intsize = GetPrivateProfileString(appnameini, "eurodef", "1", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        If Val(strsize) = 0 Then
            _Option_f_e_0.Checked = True
        Else
            _Option_f_e_1.Checked = True
        End If
        If g_ag2035 Then
            loadiniag2035()
        End If

        loadactes()
        verif_mdbc()
        ' The CCAM coding assistant.
        g_ccam = False
        strsize = Space(255)
        intsize = GetPrivateProfileString("comptabilisation", "lienccam", "no", strsize, 250, Filenameini)
        strsize = Microsoft.VisualBasic.Left(strsize, intsize)
        If strsize = "yes" Then
            strsize = Space(255)
            intsize = GetPrivateProfileString("comptabilisation", "fileccam", "", strsize, 250, Filenameini)
            strsize = Microsoft.VisualBasic.Left(strsize, intsize)
            If strsize <> "" Then
                If System.IO.File.Exists(strsize) Then
                    load_assistant_ccam()
                    g_ccam = True
                End If
            End If
        Else
            TableLayoutPanel1_1.RowStyles(1).Height = 0
        End If

        ' Bank and type lists are filled here, before load_function_patient sets
        ' Combotype.SelectedIndex.
        loadcombobanque()
        loadcombotype()

        Panel3D5.BackColor = Option3d1.BackColor
        Checkhp.BackColor = Option3d1.BackColor
        Label19.ForeColor = Option3d1.ForeColor
        Label18.ForeColor = Option3d1.ForeColor
        Label2.ForeColor = Option3d1.ForeColor
        Label4.ForeColor = Option3d1.ForeColor
        Label5.ForeColor = Option3d1.ForeColor
        ' The ENC label follows the option colours, which were taken from Text9 earlier.
        Label_ENC.ForeColor = Option3d1.ForeColor
        Label15.ForeColor = Label11.ForeColor
        Label16.ForeColor = Label11.ForeColor
        initmenuobjet()
        Grid1.Focus()
        If g_ag2035 Then
            Text_ENC.Visible = True
            Label_ENC.Visible = True
            Panel3D5.Visible = True
        End If
        ' Error trapping is off from here on, as in load_function.
        On Error GoTo 0
        Cursor.Current = Cursors.Default
        active_control_droit(Me.Name)
        enresize = False
        If WindowState <> FormWindowState.Minimized Then Gere_Resize_police(Me, False)
        TLP0.Dock() = DockStyle.Fill
        ResizeWallpaper(Me, Me.Name)
        Color_Barre(BackColor, False)
        Exit Sub
MsgErr:
        Select Case Err.Number
            Case 5
                nbReprises = nbReprises + 1
                If nbReprises > 10 Then
                    nbReprises = 0
                    Resume Next
                Else
                    Resume
                End If
            Case Else
        End Select
        g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source
        g_MSG1 = Err.Description & vbLf & vbCr & FlashScreen.ChargerRessource(102)
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        enresize = False
    End Sub

    ''' <summary>
    ''' Resets the patient-dependent fields for the current patient: the dates, the cleared ENC
    ''' field, the names from Form2, the default payment mode and the payment type.
    ''' </summary>
    Public Sub load_function_patient()
        actionSuite = False
        enresize = True
        ' Layout is suspended while several controls change and resumed once at the end.
        Me.SuspendLayout()

        me_hided = False
        Text10.Value = Format(Now, "dd/MM/yyyy")
        text2.Value = Format(Now, "dd/MM/yyyy")
        ' The ENC text is emptied so a value from the previous patient is not kept.
        Text_ENC.Text = ""
        Text9.Text = Form2.nom.Text & " " & Form2.Prenom.Text
        Text1.Text = Form2.nom.Text
        Text3.Text = Form2.Prenom.Text

        Dim intmode As Integer
        ' Same mode-to-button mapping as in load_function; out-of-range values leave the buttons
        ' unchanged.
        intmode = GetPrivateProfileInt("comptabilisation", "modedereg", 1, Filenameini)
        Select Case intmode
            Case 0
                Option3d1.Checked = True
            Case 1
                Option3D2.Checked = True
            Case 2
                Option3d4.Checked = True
            Case 3
                Option3D3.Checked = True
        End Select
        Grid1.Focus()
        Dim strsize As String = Space(255)
        ' Setting SelectedIndex to a value at or beyond the item count throws, so Combotype must
        ' already hold at least typedereg plus one entries. It needs at least one entry in
        ' g_ag2035 mode.
        If g_ag2035 Then
            Combotype.SelectedIndex = 0
        Else
            Combotype.SelectedIndex = GetPrivateProfileInt("comptabilisation", "typedereg", 1, Filenameini)
        End If
        Me.ResumeLayout()
        enresize = False
    End Sub

    ''' <summary>
    ''' Runs when the form closes: it releases the parent window's menus and saves the window
    ''' geometry and colour in twips for the next load.
    ''' </summary>
    Public Sub FormClosed_function()
        ' MDIForm1.Tag is used as a number and decremented once per closed form.
        MDIForm1.Tag -= 1
        Cursor.Current = Cursors.WaitCursor
        MDIForm1._menufichier_0.Enabled = True
        MDIForm1._menuecran_9.Enabled = True
        MDIForm1._menuecran_9.Enabled = True
        ' The statements above run before any error handler is set.
        varformulaire = "aucun"
        FCPTA = False
        ' From here, any error skips the failing statement and continues.
        On Error GoTo MsgErr
        ' Restores a minimized window so the saved size is the normal one.
        If WindowState = FormWindowState.Minimized Then
            WindowState = FormWindowState.Normal
        End If
        Cursor.Current = Cursors.Default
        'save size and position windows
        If Me.Left <> Me.Width Then ' Qd la fenètre est minimisé Me.Left en mscomctl redescend à - 3780 (l'icone) sous dao il descend à -4 ?
            ' Geometry is saved only while the parent's option menu item 6 is checked.
            If MDIForm1._menuoption_6.Checked = True Then
                appnameini = "comptabilisation"
                ' Multiplies by 15 to return to twips, so a width of 658 pixels is stored as 9870.
                ' The colour is stored in OLE form, matching FromOle on load.
                savesize(Me.Width * 15, Me.Height * 15, Me.Top * 15, Me.Left * 15, Me.WindowState, ColorTranslator.ToOle(Me.BackColor), appnameini)
            End If
        End If
        varformulaire = "aucun"

        ' In g_form_max mode, check_Form2_visible is called with this form's name.
        If g_form_max Then
            check_Form2_visible(Me.Name)
        End If
        Exit Sub
MsgErr:
        Resume Next
    End Sub
    ''' <summary>
    ''' Returns -1 when the g_banque file is missing, after a message; otherwise it returns the
    ''' Short default 0.
    ''' </summary>
    Function demoaglic() As Short
        ' In g_ag2035 mode nothing is checked and 0 is returned.
        If Not g_ag2035 Then
            ' Dir returns an empty string when no normal file matches g_banque.
            If Dir(g_banque, FileAttribute.Normal) = "" Then
                MsgBox("Impossible de trouver le fichier  " & g_banque & "  vérifiez s'il n'a pas été supprimé ou déplacé." & "Les banques émettrices ne correspondront pas avec celle de votre comptabilité. ", MsgBoxStyle.Critical, "Attention")
                Cursor.Current = Cursors.Default
                Return -1
            End If
            Msg = "select * from agfuser"
            Dim rsag As DAO.Recordset
            ' Reads the whole agfuser table through the shared db connection as a dynaset.
            rsag = db.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' BOF and EOF are both True only for an empty recordset, so MoveFirst runs only when
            ' there is at least one row.
            If Not (rsag.BOF And rsag.EOF) Then
                rsag.MoveFirst()
                Dim Pos As Short
                Pos = 0
                Do While Not rsag.EOF
                    ' Counts into Pos the rows whose nom equals a fixed text.
                    If rsag.Fields("nom").Value = "Société Exemple. Tél. 00 00 00 00 00" Then
                        Pos = Pos + 1
                    End If
                    rsag.MoveNext()
                Loop
            End If
            rsag.Close()
            ' Closes the shared db as well as the recordset, so later code using db needs it open
            ' again.
            db.Close()
        End If
    End Function
End Class
