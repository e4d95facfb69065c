' Builds, shows and closes the consultation window for the current patient. The load routine reads
' window size, colours, text formats and the chrono option from the consultation section of the
' INI file, then copies patient labels from Form2 and fills the consultation-type, text and
' sub-text combos from the database. Me.Tag carries edit state between handlers: 0 or "0" after
' loading, 1 once motif_TextChanged sees content, "" when empty. FormClosing reads that tag to
' decide whether to save, and it normally cancels the close so the form is reset and hidden for
' reuse. The PA panel handlers let the user drag the border between a panel and its partner listed
' in antearray.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports DAO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads settings, layout and data into the form; enresize stays True until the end so resize
    ''' handlers stay idle while sizes change.
    ''' </summary>
    Private Sub load_Function()

        On Error GoTo erreur
        enresize = True 'pas de resize
        Me.BackColor = MDIForm1.BackColor
        varformulaire = ("Form3")
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        vdowncombo = 0
        vkeycombo = 0
        vopenconsult = -1 'nv. objet consult passé à vrai
        ReDim arraynewobjetconsult(0)
        varnewobjetconsult = 0
        varcomboconsultdate = -1

        ' MDIForm1.Tag is used as a counter and goes up by one on each load; this form's own Tag
        ' starts at 0 as the edit state.
        MDIForm1.Tag = MDIForm1.Tag + 1
        Me.Tag = 0

        'enregistrement du resize
        If WindowState <> FormWindowState.Maximized And g_form_max = False Then
            ' The INI stores twips, and dividing by 15 gives pixels, so the default width 9870
            ' becomes 658 and height 6285 becomes 419. The saved geometry is only applied when the
            ' form is not maximized.
            Width = GetPrivateProfileInt("consultation", "width", 9870, Filenameini) / 15
            Height = GetPrivateProfileInt("consultation", "height", 6285, Filenameini) / 15
            Top = GetPrivateProfileInt("consultation", "top", 60, Filenameini) / 15
            Left = GetPrivateProfileInt("consultation", "left", 90, Filenameini) / 15
        End If
        Dim cpt_error As Object
        Dim vcolor As String, vlong As Integer
        vcolor = Space(255)
        ' GetPrivateProfileString returns the number of characters it copied, and Left cuts the
        ' space-filled buffer down to that length. Val reads the &H hex text as an OLE colour
        ' number.
        vlong = GetPrivateProfileString("consultation", "color", "&H00FFFFC0", vcolor, 12, Filenameini)
        vcolor = VB.Left(vcolor, vlong)
        BackColor = ColorTranslator.FromOle(Val(vcolor))

        BCOLOR = loadsize(Me, "consultation")

        TLP2.Controls.Add(TLP2_2, 0, 1) ' Ajoute l'objet
        Choix_Column_TLP2_2(1)
        TLP2_2.Dock = DockStyle.Fill

        If g_form_max = True Then
            WindowState = FormWindowState.Maximized
        End If

        Label2.BackColor = motif.BackColor
        Label3.BackColor = motif.BackColor
        Label5.BackColor = motif.BackColor
        Label2.ForeColor = motif.ForeColor
        Label3.ForeColor = motif.ForeColor
        Label5.ForeColor = motif.ForeColor

        text2.ForeColor = Combodate.ForeColor
        text2.ForeColor = Color.Black
        text2.BackColor = Color.Beige

        Labelnbs.ForeColor = Color.DarkRed
        Labelnbs.BackColor = Color.Beige

        load_choix_Consult_Ordo()

        appnameini = "consultation"
        vcolor = Space(255)
        vlong = GetPrivateProfileString(appnameini, "supconsultold", "yes", vcolor, 255, Filenameini)
        vcolor = VB.Left(vcolor, vlong)
        If vcolor = "yes" Then
            vsupconsultold = True
        Else
            vsupconsultold = False
        End If

        appnameini = "consultation"
        vcolor = Space(255)
        vlong = GetPrivateProfileString(appnameini, "prixacte", "no", vcolor, 255, Filenameini)
        vcolor = VB.Left(vcolor, vlong)
        ' The first = assigns and the second compares, so v_prixact is True only when the setting
        ' is exactly "yes".
        v_prixact = vcolor = "yes"

        load_message()

        Text1.Text = Now.ToString("dd/MM/yyyy")

        Label2.Text = " " + Form2.nom.Text
        Label3.Text = " " + Form2.Prenom.Text
        ' If the death label on Form2 is visible, its tooltip text is shown here; otherwise
        ' Label20's text is shown.
        If Form2.Label_deces.Visible Then
            Label5.Text = Form2.ToolTip1.GetToolTip(Form2.Label_deces)
        Else
            Label5.Text = Form2.Label20.Text
        End If

        Choix_Column_TLP3_2(0)
        Fix_Column_TLP2_2_1_2()
        panelformat.BackColor = SystemColors.ButtonFace
        loadpa()

        l_savetextante = False
        load_menu_ante()
        loadphysio(False)
        l_savephysio = False

        ' The controlobjet call only runs when controle_droit grants the "Création" right.
        ' active_control_droit runs only when the date combo is still empty.
        If controle_droit("Form3", "Création") Then controlobjet(Me.Name)
        If Combodate.Items.Count = 0 Then active_control_droit("Form3")
        SSPanel3.Item(3).TextAlign = ContentAlignment.TopLeft

        If g_form_max = True Then
            WindowState = FormWindowState.Maximized
        End If

        Dim j As Object
        ' Three text formats, indexes 0 to 2, are read from keys whose names end in the index;
        ' Trim(j) turns the number into that suffix. The default font size is 8, and a format is
        ' enabled only when its formatRTF key reads 1.
        ReDim Preserve formatTab(2)
        For j = 0 To 2
            Dim vrtftext, vFont As String, vlongRTF, vlongFont As Integer
            vrtftext = Space(1000)
            vlongRTF = GetPrivateProfileString("consultation", "formatTEXTRTF" & Trim(j), " ", vrtftext, 1000, Filenameini)
            vrtftext = VB.Left(vrtftext, vlongRTF)
            formatTab(j).rtftext = vrtftext
            vFont = Space(255)
            vlongFont = GetPrivateProfileString("consultation", "formatFont" & Trim(j), "Microsoft Sans Serif", vFont, 255, Filenameini)
            vFont = VB.Left(vFont, vlongFont)
            formatTab(j).FontName = vFont
            formatTab(j).FontSize = GetPrivateProfileInt("consultation", "formatSize" & Trim(j), 8, Filenameini)
            vlongRTF = GetPrivateProfileInt("consultation", "formatRTF" & Trim(j), 0, Filenameini)
            If vlongRTF = "1" Then
                formatTab(j).enabled = True
            Else
                formatTab(j).enabled = False
            End If
        Next j

        ' When format 2 is enabled, si_vide_format handles the consultation box. Otherwise the
        ' consultation and Text3 boxes turn bold only when vstyletext is on and g_police_resize is
        ' off.
        If formatTab(2).enabled Then
            si_vide_format(consultation)
        Else
            If vstyletext = True And g_police_resize = False Then
                consultation.Font = New Font(consultation.Font, FontStyle.Bold)
                Text3.Font = New Font(Text3.Font, FontStyle.Bold)
            Else
                consultation.Font = New Font(consultation.Font, FontStyle.Regular)
                Text3.Font = New Font(Text3.Font, FontStyle.Regular)
            End If
        End If

        Text3.Text = ""

        AnteStruct1.FMFontsize = text0.Font.SizeInPoints
        AnteStruct1.TreeView1.BackColor = text0.BackColor
        AnteStruct1.TreeView1.ForeColor = text0.ForeColor

        loadconsultype()

        majlistcombo()

        comboprecedente()

        ToolTip1.SetToolTip(Comboconsultype, Comboconsultype.Text)
        ToolTip1.SetToolTip(Combodate, Combodate.Text)
        ToolTip1.SetToolTip(Comboconsultype, Comboconsultype.Text)
        ToolTip1.SetToolTip(Comboconsultation, Comboconsultation.Text)

        ' The toolbar image is copied into a new Bitmap so yellow pixels can be made transparent
        ' before it is assigned back.
        Dim bm As New Bitmap(Command3D2.Image)

        bm.MakeTransparent(Color.Yellow)
        Command3D2.Image = bm

        'chrono
        vcolor = Space(255)
        vlong = GetPrivateProfileString("consultation", "Chrono", "no", vcolor, 255, Filenameini)
        vcolor = VB.Left(vcolor, vlong)
        ' With Chrono set to "yes", the chrono panel is shown at the front with its buttons
        ' hidden, and the timer starts at once.
        If vcolor = "yes" Then
            PanelChrono.Top = 1000
            PanelChrono.Visible = True
            PanelChrono.BringToFront()
            _BtChrono_0.Visible = False
            _BtChrono_1.Visible = False
            _BtChrono_2.Visible = False
            TimerChrono.Enabled = True
        End If
        PanelChrono.BackColor = Line1.BackColor
        ' Not on each byte channel inverts the colour for contrast, so a background of
        ' (200,100,50) gives a label colour of (55,155,205).
        LabelChrono.ForeColor = System.Drawing.Color.FromArgb(Not PanelChrono.BackColor.R, Not PanelChrono.BackColor.G, Not PanelChrono.BackColor.B)

        enresize = False
        TLP0.Dock = DockStyle.Fill
        Me.Tag = "0"
        TLP0.Visible = True
        ResizeWallpaper(Me, Me.Name)
        Color_Barre(Me.BackColor, False)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        On Error GoTo 0
        Exit Sub
' For error 5, Resume retries the failing statement. After more than 10 such errors the counter
' resets and Resume Next skips the statement. Any other error is reported with resource text 102,
' and then the form is closed.
erreur:
        Select Case Err.Number
            Case 5
                cpt_error += 1
                If cpt_error > 10 Then
                    cpt_error = 0
                    Resume Next
                End If
                Resume
        End Select
        g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source
        g_MSG1 = Err.Description & vbLf & vbCr & FlashScreen.ChargerRessource(102, "", "", "", "", "")
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        Resume LABEL1
LABEL1:
        Me.Close()
    End Sub
    ''' <summary>
    ''' Suspends layout and hides TLP0 while loading so the user does not see partial redraws. The
    ''' patient part is loaded only outside the maximized mode; in that mode chargee marks the form
    ''' as loaded.
    ''' </summary>
    Private Sub Form3_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        sub_DoubleBuffered()
        Me.SuspendLayout()
        TLP0.Visible = False
        AddClickHandlers(Me)
        load_function_form()
        If g_form_max = False Then load_function_patient()
        TLP0.Visible = True
        Me.ResumeLayout()
        enresize = False
        If g_form_max = True Then
            chargee = True
        End If
    End Sub
    ''' <summary>
    ''' Closing is usually turned into a hide. Unless varEXIT is set, the form is reset with
    ''' RAZ_function and kept alive with Cancel = True.
    ''' </summary>
    Private Sub Form3_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim vn As Integer
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Once the form has been hidden, a close request outside of a program exit is simply
        ' refused.
        If varEXIT = False And me_hided = True Then
            eventArgs.Cancel = True
            Exit Sub
        End If
        ' Pending antecedent text and physiological data are saved first, and their dirty flags
        ' are cleared so they are not saved twice.
        If l_savetextante Then
            save_antetext()
            vn = minute2(1)
            l_savetextante = False
        End If
        If l_savephysio Then
            save_physio()
            vn = minute2(1)
            l_savephysio = False
        End If
        ' Tag 1 means motif_TextChanged saw content. With Option Strict Off, the numeric 1
        ' compares equal to "1". The user is asked Yes/No/Cancel only when varenregistrer is 0;
        ' otherwise the consultation is saved without asking.
        If Me.Tag = "1" And varnosave = 0 Then
            If varenregistrer = 0 Then
                g_MSG_titre = FlashScreen.ChargerRessource(125, "", "", "", "", "")
                g_MSG1 = FlashScreen.ChargerRessource(152, "", "", "", "", "")
                DgDef = MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation
                Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                Select Case Response
                    Case vbYes
                        ' saveconsultation's return value becomes Cancel, so a True result keeps
                        ' the form open.
                        Cancel = saveconsultation()
                    Case vbNo
                        BtAnnuler_Click(Btannuler, New System.EventArgs())
                        ' BtAnnuler_Click sets Btannuler.Tag to "true" when the close must stop;
                        ' the tag is cleared after it is read.
                        If Btannuler.Tag = "true" Then
                            Cancel = True
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                            Btannuler.Tag = ""
                        Else
                            Cancel = False
                        End If
                    Case vbCancel
                        Cancel = True
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                End Select
            Else
                Cancel = saveconsultation()
            End If
        End If
        ' When varenregistrer is set, the handler returns before Cancel is copied into eventArgs.
        If varenregistrer Then Exit Sub
        eventArgs.Cancel = Cancel
        If Cancel Then Exit Sub
        If Not varEXIT Then
            enresize = True
            Me.SuspendLayout()
            RAZ_function()
            me_hided = True
            ' Outside the maximized mode the form is hidden and activerDossierApresFermeture runs.
            ' In the maximized mode it is sent to the back only when both name labels are empty.
            If g_form_max = False Then
                Me.Hide()
                activerDossierApresFermeture()
            Else
                If Label2.Text = "" And Label3.Text = "" Then Me.SendToBack()
            End If
            enresize = False
            Me.ResumeLayout()
            FormClosed_function()
            eventArgs.Cancel = True
            ' In the maximized mode, gereform1 is called with "LAST" when no actionSuite is
            ' pending.
            If actionSuite = False And g_form_max Then gereform1("LAST", 2, "")
        End If
    End Sub

    ''' <summary>
    ''' Only reached when the close was not cancelled, for example when varEXIT is set; cleanup then
    ''' runs and the form is disposed.
    ''' </summary>
    Private Sub Form3_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormClosed_function()
        Me.Dispose()
    End Sub
#Disable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
#Disable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
    ''' <summary>
    ''' Fills Comboconsultype with titles from vtb_comboconsultype in title order and selects the
    ''' first one. Blank titles are listed as "sans titre". BOF and EOF both True means no rows, and
    ''' the selection is then left unchanged.
    ''' </summary>
    Private Sub loadconsultype()

        Comboconsultype.Items.Clear()

        Comboconsultype.BeginUpdate()

        Msg = "select * from  " & vtb_comboconsultype & "  order by titre "

        mycomboconsultype = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If Not ((mycomboconsultype.BOF = True) And (mycomboconsultype.EOF = True)) Then
            mycomboconsultype.MoveFirst()
            Do While Not mycomboconsultype.EOF
                If Trim(mycomboconsultype.Fields("Titre").Value) <> "" Then
                    Comboconsultype.Items.Add(Trim(mycomboconsultype.Fields("Titre").Value))
                Else
                    Comboconsultype.Items.Add("sans titre")
                End If
                mycomboconsultype.MoveNext()
            Loop
            Comboconsultype.SelectedIndex = 0
        End If
        mycomboconsultype.Close()
        Comboconsultype.EndUpdate()
    End Sub
#Enable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
#Enable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
    ''' <summary>
    ''' Lists each distinct texte value once, thanks to GROUP BY. The loop stops early if the form's
    ''' Tag becomes "2".
    ''' </summary>
    Private Sub majlistcombo()

        Dim LC As String

        Comboconsultation.Text = ""
        Comboconsultation.Items.Clear()

        Comboconsultation.BeginUpdate()

        Msg = "SELECT " & vtb_comboconsult & ".texte FROM " & vtb_comboconsult & " GROUP BY texte"

        mycomboconsultation = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        LC = ""

        If Not (mycomboconsultation.BOF And mycomboconsultation.EOF) Then

            mycomboconsultation.MoveFirst()
            Do While Not mycomboconsultation.EOF
                If Me.Tag = "2" Then Exit Do
                If Not IsDBNull(mycomboconsultation.Fields("Texte").Value) Then
                    LC = Trim(mycomboconsultation.Fields("Texte").Value)
                Else
                    ' LSet pads "" to the previous entry's length, so a null row after "Toux" adds
                    ' four spaces. A null first row adds an empty string.
                    LC = LSet("", Len(LC))
                End If
                Comboconsultation.Items.Add(LC)
                mycomboconsultation.MoveNext()

            Loop
        End If
        mycomboconsultation.Close()
        Comboconsultation.EndUpdate()
    End Sub
    ''' <summary>
    ''' Lists the non-empty soustexte values whose texte matches the selected consultation text,
    ''' then selects the first one if any.
    ''' </summary>
    Private Sub majsousliste()

        Dim Rs As Recordset
        Combosoustexte.Text = ""
        Combosoustexte.Items.Clear()

        Combosoustexte.BeginUpdate()
        ' Each double quote in the text is doubled inside the quoted SQL literal, so ab"c is sent
        ' as "ab""c".
        Msg = "SELECT * FROM  " & vtb_comboconsult & "  where texte like """ & Replace(Trim(Comboconsultation.Text), """", """""") & """"
        Rs = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If Not ((Rs.BOF = True) And (Rs.EOF = True)) Then
            Rs.MoveFirst()
            Do While Not Rs.EOF
                If Not IsDBNull(Rs.Fields("soustexte").Value) Then
                    Cconsult = Trim(Rs.Fields("soustexte").Value)
                    If Cconsult <> "" Then
                        Combosoustexte.Items.Add(Cconsult)
                    End If
                End If
                Rs.MoveNext()
            Loop
            ' EndUpdate is called in both branches so redrawing always resumes.
            Combosoustexte.EndUpdate()
            If Combosoustexte.Items.Count() <> 0 Then Combosoustexte.SelectedIndex = 0
        Else
            Combosoustexte.EndUpdate()
        End If
        Rs.Close()
    End Sub
#Disable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
#Disable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
    Private Sub Label1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.LostFocus
        Label1.BorderStyle = BorderStyle.None
        Label1.BackColor = Color.Transparent

    End Sub

    ''' <summary>
    ''' The hover highlight added here is removed in Label1_LostFocus.
    ''' </summary>
    Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        Label1.BorderStyle = BorderStyle.FixedSingle
        Label1.BackColor = Color.FromArgb(181, 227, 255)
    End Sub

    ''' <summary>
    ''' Tooltips repeat the label text so values too long for the label can still be read.
    ''' </summary>
    Private Sub Label2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        ToolTip1.SetToolTip(Label2, Label2.Text)
    End Sub

    Private Sub Label3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.MouseEnter
        ToolTip1.SetToolTip(Label3, Label3.Text)
    End Sub

    Private Sub Label5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.MouseEnter
        ToolTip1.SetToolTip(Label5, Label5.Text)
    End Sub

    ''' <summary>
    ''' Writes "Durée: " plus the chrono time into the consultation box. With MemoChrono set to
    ''' "no", it replaces the current selection. Otherwise, when formatRTF2 is on, RTF is built by
    ''' replaceword from format 2's template and the CONSULTATION marker. MemoChronoOp 0 inserts at
    ''' the start, and any other value inserts at the end.
    ''' </summary>
    Public Sub LabelChrono_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles LabelChrono.DoubleClick
        Dim memochrono As String
        Dim vlong, vlong1 As Integer

        memochrono = Space(255)
        vlong1 = GetPrivateProfileString("consultation", "MemoChrono", "no", memochrono, 255, Filenameini)
        memochrono = VB.Left(memochrono, vlong1)
        If memochrono = "no" Then
            consultation.SelectedText = "Durée: " + LabelChrono.Text
        Else
            Dim rtf, vtext As String
            If GetPrivateProfileInt("consultation", "formatRTF2", 0, Filenameini) Then
                rtf = replaceword(formatTab(2).rtftext, "Durée: " + LabelChrono.Text, "CONSULTATION")
                vtext = ""
            Else
                rtf = ""
                vtext = "Durée: " + LabelChrono.Text
            End If
            vlong = GetPrivateProfileInt("consultation", "MemoChronoOp", 0, Filenameini)
            If vlong = "0" Then
                consultation.SelectionStart = 0
                add_richtextbox(consultation, rtf, vtext, True, 0, 1)
            Else
                consultation.SelectionStart = Len(consultation.Rtf)
                add_richtextbox(consultation, rtf, vtext, True, 1, 0)
            End If
        End If
        _BtChrono_0.Visible = False
        _BtChrono_1.Visible = False
        _BtChrono_2.Visible = False
    End Sub

    Private Sub LabelChrono_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LabelChrono.MouseDown
        ' Integer division turns the MouseButtons flag into a VB6-style number: Right (&H200000)
        ' gives 2 and Left (&H100000) gives 1.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' On a right click, _BtChrono_1 is clicked and then a time is asked for. Input such as
        ' 1:05:30 is shown as 01:05:30. Input that cannot be read as a date throws, the exception
        ' is caught, and the label keeps its old value.
        If Button = 2 Then ' une MSG si clique droit
            _BtChrono_1.PerformClick()
            inputMSG_C("Temps au format 00:00:00", LabelChrono.Text, "", False, "Entrez la valeur du paramètre", "", Nothing)
            Try
                If IsDate(Convert.ToDateTime(v_type_MSG_C.MSG_C_name).ToString("HH:mm:ss")) Then
                    LabelChrono.Text = Convert.ToDateTime(v_type_MSG_C.MSG_C_name).ToString("HH:mm:ss")
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
#Enable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
#Enable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
    Private Sub motif_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles motif.TextChanged
        ' The form counts as unmodified only when the consultation and motif are both blank and
        ' max_ico_new is 0. Then the save and cancel controls and menus are disabled; otherwise
        ' both this form and Form2 are marked modified.
        If Trim(consultation.Text) = "" And Trim(motif.Text) = "" And max_ico_new = 0 Then
            Me.Tag = ""
            BTenregistrer.Enabled = False
            Btannuler.Enabled = False
            MDIForm1._menufichier_2.Enabled = False
            TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
            l_saveconsult = False
        Else
            Form2.Tag = 1 'on marque le patient comme modifié
            Me.Tag = 1
            BTenregistrer.Enabled = True
            Btannuler.Enabled = True
            TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", True)
            MDIForm1._menufichier_2.Enabled = True
            l_saveconsult = True
        End If
    End Sub
    Private Sub PA_MouseDownEvent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PA.MouseDown


        ' Clicks within 4 pixels of a panel's left or right edge are ignored. A drag starts, with
        ' vmove = -1, only for panel indexes below antearray(7).
        Dim m As Short = PA.GetIndex(CType(sender, Panel))
        If e.X < 4 Or PA.Item(m).Width - e.X < 4 Then
            Exit Sub
        End If

        vindex = m
        If vindex < antearray(7) Then vmove = -1

    End Sub
#Disable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
#Disable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
    ''' <summary>
    ''' Shows the vertical-resize cursor away from the side edges and, while dragging, keeps vy
    ''' between limits derived from the panel's combo.
    ''' </summary>
    Private Sub PA_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PA.MouseMove

        Dim Index As Short = PA.GetIndex(CType(sender, Panel))

        Dim vcombo As ComboBox

        If e.X < 4 Or PA.Item(Index).Width - e.X < 4 Then
            PA.Item(Index).Cursor = Cursors.Default
            Exit Sub
        End If

        Select Case Index
            Case 0 : vcombo = _Comboante_0
            Case 1 : vcombo = _Comboante_1
            Case 2 : vcombo = _Comboante_2
            Case 3 : vcombo = _Comboante_3
            Case 4 : vcombo = _Comboante_4
            Case 5 : vcombo = _Comboante_5
            Case 6 : vcombo = _Comboante_6
        End Select

        PA.Item(Index).Cursor = Cursors.SizeNS
        ' The Boolean result converts to -1 for True or 0 for False, so the bitwise And with vmove
        ' is nonzero only while a drag is active on a valid panel.
        Dim m As Integer = Index < antearray(7)
        If vmove And m Then
            ' With a combo height of 21 and top of 4, vdecal is 38. For a panel at top 100, vy
            ' cannot go above 138, nor closer than 38 to the partner panel's bottom.
            Dim vdecal As Integer = vcombo.Height * 2 - vcombo.Top
            vy = e.Y + PA.Item(Index).Top
            If vy < PA.Item(Index).Top + vdecal Then vy = PA.Item(Index).Top + vdecal
            If vy > PA.Item(antearray(Index)).Top + PA.Item(antearray(Index)).Height - vdecal Then vy = PA.Item(antearray(Index)).Top + PA.Item(antearray(Index)).Height - vdecal
        End If
    End Sub
#Enable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
#Enable Warning BC42105 ' Une fonction qui ne retourne pas de valeur n'est pas valide dans une expression
    ''' <summary>
    ''' Applies the drag recorded in vindex and vy. This uses vindex from MouseDown, not the panel
    ''' under the pointer at release. Errors are skipped by Resume Next.
    ''' </summary>
    Private Sub PA_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PA.MouseUp
        Dim Index As Short = PA.GetIndex(CType(eventSender, Panel))
        vmove = 0
        If eventArgs.X < 3.3 Or PA.Item(Index).Width - eventArgs.X < 3.3 Then
            Exit Sub
        End If
        On Error GoTo erreur
        vmove = 0
        If vindex < antearray(7) Then
            ' The partner's old bottom is kept in its Tag, and the partner is moved 2 pixels below
            ' the dragged panel. Example: panel top 0, partner bottom 300, vy 200. The panel
            ' height becomes 200, the partner top 202 and the partner height 100.
            PA.Item(vindex).Height = vy - PA.Item(vindex).Top
            PA.Item(antearray(vindex)).Tag = PA.Item(antearray(vindex)).Top + PA.Item(antearray(vindex)).Height
            PA.Item(antearray(vindex)).Top = PA.Item(vindex).Top + PA.Item(vindex).Height + 2
            PA.Item(antearray(vindex)).Height = PA.Item(antearray(vindex)).Tag - vy
        End If
        Exit Sub
erreur:
        Resume Next
    End Sub

End Class
