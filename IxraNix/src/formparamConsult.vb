Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class formparamConsult
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' After the form closes, btOK.Tag tells whether any option changed. Every change handler sets
    ''' it True. Load, the end of loadini and cmdCancel set it False, and btOK_Click closes without
    ''' touching it.
    ''' </summary>
    Public WithEvents btOK As System.Windows.Forms.Button
    Public WithEvents LabelZone As System.Windows.Forms.Label
    Public WithEvents Check7 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Used as a colour swatch: loadini sets its BackColor from the OLE colour stored under the
    ''' colormsg key.
    ''' </summary>
    Public WithEvents SSPanel8 As System.Windows.Forms.Button
    Public WithEvents _RichTextBox_2 As System.Windows.Forms.RichTextBox
    Public WithEvents _Checkformat_2 As System.Windows.Forms.CheckBox
    Public WithEvents Check5 As System.Windows.Forms.CheckBox
    Public WithEvents CheckChrono As System.Windows.Forms.CheckBox
    Public WithEvents CheckMemoChrono As System.Windows.Forms.CheckBox
    Public WithEvents ComboZone As System.Windows.Forms.ComboBox
    Public WithEvents Comboresume As System.Windows.Forms.ComboBox
    Public WithEvents Checkicosep As System.Windows.Forms.CheckBox
    Public WithEvents Checkformatsep As System.Windows.Forms.CheckBox
    Public WithEvents RichTextBoxsep As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Its Tag counts the space pairs added around the separator preview. btspaceplus adds one per
    ''' click and btspacemoin takes one away when it strips a pair. Val turns the Tag into a number
    ''' before the arithmetic.
    ''' </summary>
    Public WithEvents btspaceplus As System.Windows.Forms.Button
    Public WithEvents Check6 As System.Windows.Forms.CheckBox
    Public WithEvents Text37 As System.Windows.Forms.TextBox
    Public WithEvents Check17 As System.Windows.Forms.CheckBox
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Check10 As System.Windows.Forms.CheckBox
    Public WithEvents Check14 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Set to 2 on load, the same suffix that loadini uses for the formatFont2, formatSize2,
    ''' formatTEXTRTF2 and formatRTF2 keys.
    ''' </summary>
    Dim l_rtf_index As Short
    ''' <summary>
    ''' Closes without resetting btOK.Tag, so any change recorded by the handlers still shows after
    ''' the form closes.
    ''' </summary>
    Private Sub btOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Removes one space from each end of the separator preview, undoing one btspaceplus click. It
    ''' does nothing while the preview is hidden, that is while Checkformatsep is unchecked.
    ''' </summary>
    Private Sub btspacemoin_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btspacemoin.Click
        If Not Me.RichTextBoxsep.Visible Then
            Exit Sub
        End If
        Dim bef As String
        bef = Me.RichTextBoxsep.Text
        ' Strips only when both the first and last characters are spaces. An empty preview, or one
        ' padded on one side only, is left alone and the counter stays as it is.
        If VB.Left(Me.RichTextBoxsep.Text, 1) = " " And VB.Right(Me.RichTextBoxsep.Text, 1) = " " Then
            Me.btspaceplus.Tag = Val(Me.btspaceplus.Tag) - 1
            Dim aft As String
            ' Drops the last character, then the first. For example "  date  " becomes " date ".
            aft = VB.Left(Me.RichTextBoxsep.Text, VB.Len(Me.RichTextBoxsep.Text) - 1)
            aft = VB.Right(aft, VB.Len(aft) - 1)
            ' The edit is made on the Rtf source rather than on Text so the preview keeps its
            ' formatting. Every occurrence of the old plain text inside the RTF markup is
            ' replaced, and nothing changes if that text does not appear there verbatim.
            Me.RichTextBoxsep.Rtf = Me.RichTextBoxsep.Rtf.Replace(bef, aft)
        End If
        Me.btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Pads the separator preview with one space on each side. Unlike btspacemoin, it runs even
    ''' while the preview is hidden.
    ''' </summary>
    Private Sub btspaceplus_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btspaceplus.Click
        Dim bef As String
        Dim aft As String
        bef = Me.RichTextBoxsep.Text
        aft = " " & Me.RichTextBoxsep.Text & " "
        ' Replaces the plain text inside the RTF markup so the formatting survives. For example "
        ' date " in the source becomes "  date  ".
        Me.RichTextBoxsep.Rtf = Me.RichTextBoxsep.Rtf.Replace(bef, aft)
        ' Keeps the count of added space pairs in step with the text.
        Me.btspaceplus.Tag = Val(Me.btspaceplus.Tag) + 1
        Me.btOK.Tag = True

    End Sub
    ''' <summary>
    ''' Check2 can be changed only while Check1 is checked. Loading Check1 in loadini fires this
    ''' handler, so the enabled state follows the stored queconsultant value.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        Me.btOK.Tag = True
        If Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.Check2.Enabled = True
        Else
            Me.Check2.Enabled = False
        End If

    End Sub
    Private Sub Check10_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check10.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    Private Sub Check14_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check14.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Check3 and Check8 are editable only while Check17 is checked.
    ''' </summary>
    Private Sub Check17_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check17.CheckStateChanged
        Me.btOK.Tag = True
        If Me.Check17.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.Check3.Enabled = True
            Me.Check8.Enabled = True
        Else
            Me.Check3.Enabled = False
            Me.Check8.Enabled = False
        End If

    End Sub
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Shows or hides the SSPanel_choix_ordo panel, which holds the Optionordo choices, depending
    ''' on Check4.
    ''' </summary>
    Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
        Me.btOK.Tag = True
        If Me.Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.SSPanel_choix_ordo.Visible = True
        Else
            Me.SSPanel_choix_ordo.Visible = False
        End If
    End Sub
    Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    Private Sub Check6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check6.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    Private Sub Check7_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check7.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    Private Sub Check8_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check8.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    Private Sub CheckAante_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.btOK.Tag = True
    End Sub
    Private Sub CheckAantefocus_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAantefocus.CheckStateChanged
        Me.btOK.Tag = True

    End Sub
    ''' <summary>
    ''' CheckMemoChrono is usable only while CheckChrono is checked.
    ''' </summary>
    Private Sub CheckChrono_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckChrono.CheckStateChanged
        Me.btOK.Tag = True
        If Me.CheckChrono.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.CheckMemoChrono.Enabled = True
        Else
            Me.CheckMemoChrono.Enabled = False
        End If


    End Sub
    Private Sub Checkformat_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Checkformat.CheckStateChanged
        Dim Index As Short = Checkformat.GetIndex(eventSender)
        Me.btOK.Tag = True

    End Sub
    ''' <summary>
    ''' The separator preview and Checkicosep follow this box. loadini repeats the same rule.
    ''' </summary>
    Private Sub Checkformatsep_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkformatsep.CheckStateChanged
        Me.btOK.Tag = True
        If Me.Checkformatsep.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.RichTextBoxsep.Visible = True
            Me.Checkicosep.Enabled = True
        Else
            Me.RichTextBoxsep.Visible = False
            Me.Checkicosep.Enabled = False
        End If
    End Sub
    Private Sub Checkicosep_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkicosep.CheckStateChanged
        Me.btOK.Tag = True

    End Sub
    Private Sub Checkimp_Click()
        Me.btOK.Tag = True

    End Sub
    Private Sub CheckMemoChrono_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMemoChrono.CheckStateChanged
        Me.btOK.Tag = True


    End Sub
    Private Sub CheckPrixActe_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPrixActe.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    Private Sub Checkrester_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkrester.CheckStateChanged
        Me.btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Clears the change flag before closing, so whoever reads btOK.Tag afterwards treats the
    ''' dialog as unchanged even if options were edited.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.btOK.Tag = False
        Me.Close()
    End Sub
    Private Sub Comboresume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboresume.SelectedIndexChanged
        Me.btOK.Tag = True
    End Sub
    Private Sub ComboZone_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboZone.SelectedIndexChanged
        Me.btOK.Tag = True
    End Sub
    ''' <summary>
    ''' loadini sets many Checked values, and each one fires a change handler that sets btOK.Tag to
    ''' True. Resetting the flag afterwards makes a freshly opened form start as unchanged.
    ''' </summary>
    Private Sub formparamConsult_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        loadini()
        l_rtf_index = 2
        Me.btOK.Tag = False
        Me.SSTab3.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills every control from the ini file Filenameini, reading several sections in turn through
    ''' the shared appnameini variable. It ends with appnameini set to "consultation" and btOK.Tag
    ''' set to False.
    ''' </summary>
    Public Sub loadini()
        ' appnameini is shared state that outlives this call. It is switched between "option" and
        ' "consultation" as the keys move between sections.
        appnameini = "option"

        Dim app As String
        Dim s_var As String
        Dim rep As Integer
        Dim Index As Integer
        ' Each string read starts with a buffer of spaces that the API fills in. The returned
        ' value rep is the number of characters copied.
        s_var = Space(255)
        rep = GetPrivateProfileString(appnameini, "consult&ordo", "no", s_var, 255, Filenameini)
        s_var = Trim(s_var)
        ' This key and a few others are cleaned by trimming and then dropping the last remaining
        ' character, rather than by cutting to rep as pj_direct and Chrono do.
        s_var = VB.Left(s_var, VB.Len(s_var) - 1)
        If s_var = "no" Then
            Me.Check4.Checked = False
        Else
            Me.Check4.Checked = True
        End If
        Me.Check6.Visible = True
        ' The stored number goes straight into CheckState. 0 is unchecked, 1 checked and 2
        ' indeterminate, and a missing key gives 1.
        rep = GetPrivateProfileInt("consultation", "panel_nbrC", 1, Filenameini)
        Me.Check6.CheckState = rep
        rep = GetPrivateProfileInt("consultation", "consults_ordo", 0, Filenameini)
        ' The stored consults_ordo value is used directly as an index into Optionordo, so it must
        ' name an existing option. A missing key selects option 0.
        Me.Optionordo(rep).Checked = True

        s_var = Space(255)
        rep = GetPrivateProfileString("consultation", "consults_ordo_text", "(Déjà présentée)", s_var, 255, Filenameini)
        ' Keeps exactly the rep characters the API copied, so the padding spaces are dropped. A
        ' missing key gives "(Déjà présentée)".
        Me.Text_deja.Text = VB.Left(s_var, rep)

        appnameini = "consultation"
        s_var = Space(255)
        rep = GetPrivateProfileString(appnameini, "pj_direct", "no", s_var, 255, Filenameini)
        s_var = VB.Left(s_var, rep)
        If s_var = "no" Then
            Me.Check5.Checked = False
        Else
            Me.Check5.Checked = True
        End If
        Me.CheckChrono.Visible = True
        s_var = Space(255)
        rep = GetPrivateProfileString(appnameini, "Chrono", "no", s_var, 255, Filenameini)
        s_var = VB.Left(s_var, rep)
        If s_var = "no" Then
            Me.CheckChrono.Checked = False
            ' Setting Checked to False raises CheckStateChanged only when the state actually
            ' changes. This line therefore disables CheckMemoChrono directly instead of relying on
            ' the CheckChrono handler.
            Me.CheckMemoChrono.Enabled = False
        Else
            Me.CheckChrono.Checked = True
        End If
        s_var = Space(255)
        rep = GetPrivateProfileString(appnameini, "MemoChrono", "no", s_var, 255, Filenameini)
        s_var = VB.Left(s_var, rep)
        If s_var = "no" Then
            Me.CheckMemoChrono.Checked = False
        Else
            Me.CheckMemoChrono.Checked = True
        End If

        appnameini = "consultation"
        s_var = Space(255)
        rep = GetPrivateProfileString(appnameini, "prixacte", "no", s_var, 255, Filenameini)
        s_var = Trim(s_var)
        s_var = VB.Left(s_var, VB.Len(s_var) - 1)
        If s_var = "no" Then
            Me.CheckPrixActe.Checked = False
        Else
            Me.CheckPrixActe.Checked = True
        End If
        appnameini = "consultation"
        s_var = Space(255)
        rep = GetPrivateProfileString(appnameini, "msg", "1", s_var, 255, Filenameini)
        s_var = Trim(s_var)
        s_var = VB.Left(s_var, VB.Len(s_var) - 1)
        If s_var = "1" Then
            Me.Check7.Checked = True
        Else
            Me.Check7.Checked = False
        End If
        s_var = Space(255)
        rep = GetPrivateProfileString(appnameini, "colormsg", "", s_var, 255, Filenameini)
        s_var = Trim(s_var)
        s_var = VB.Left(s_var, VB.Len(s_var) - 1)
        ' A non-empty value is parsed as an integer OLE colour. Otherwise SSPanel8 keeps its
        ' designer colour.
        If s_var <> "" Then
            Me.SSPanel8.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(s_var))
        End If
        ' Check10 comes from the in-memory Varconsultantcons flag, not from the ini file.
        If Varconsultantcons = True Then
            Me.Check10.Checked = True
        Else
            Me.Check10.Checked = False
        End If
        ' Only the value 1 counts as on. A missing key or any other number leaves Check1
        ' unchecked.
        rep = GetPrivateProfileInt("consultation", "queconsultant", 0, Filenameini)
        If rep = 1 Then
            Me.Check1.Checked = True
        Else
            Me.Check1.Checked = False
        End If
        rep = GetPrivateProfileInt("consultation", "sansconsultant", 0, Filenameini)
        If rep = 1 Then
            Me.Check2.Checked = True
        Else
            Me.Check2.Checked = False
        End If
        s_var = Space(255)
        ' Unlike most keys here, supconsultold defaults to "yes", so Check14 is checked when the
        ' key is absent.
        rep = GetPrivateProfileString(appnameini, "supconsultold", "yes", s_var, 255, Filenameini)
        s_var = Trim(s_var)
        s_var = VB.Left(s_var, VB.Len(s_var) - 1)
        If s_var = "yes" Then
            Me.Check14.Checked = True
        Else
            Me.Check14.Checked = False

        End If
        ' Any nonzero g_ttes_consult checks Check17. Its handler then enables Check3 and Check8
        ' before they are loaded below.
        If g_ttes_consult <> 0 Then
            Me.Check17.Checked = True
        Else
            Me.Check17.Checked = False
        End If
        rep = GetPrivateProfileInt("consultation", "ViewLinkObj", 0, Filenameini)
        If rep = 1 Then
            Me.Check3.Checked = True
        Else
            Me.Check3.Checked = False
        End If
        rep = GetPrivateProfileInt("consultation", "ViewLibObj", 0, Filenameini)
        If rep = 1 Then
            Me.Check8.Checked = True
        Else
            Me.Check8.Checked = False
        End If
        ' If g_nbs_consult compares equal to False, the first Option23 choice is selected.
        ' Otherwise the second choice is selected and its value is shown in Text37.
        If g_nbs_consult = False Then
            Me.Option23(0).Checked = True
        Else
            Me.Option23(1).Checked = True
            Me.Text37.Text = g_nbs_consult
        End If

        Me._CheckAante_0.Visible = False
        Me.ComboZone.Visible = True
        Me.LabelZone.Visible = True

        ' The four resource strings are added in a fixed order, so the stored tjsante index 0 to 3
        ' maps onto them by position.
        Me.ComboZone.Items.Add(FlashScreen.ChargerRessource(160, "", "", "", "", ""))
        Me.ComboZone.Items.Add(FlashScreen.ChargerRessource(364, "", "", "", "", ""))
        Me.ComboZone.Items.Add(FlashScreen.ChargerRessource(365, "", "", "", "", ""))
        Me.ComboZone.Items.Add(FlashScreen.ChargerRessource(376, "", "", "", "", ""))
        rep = GetPrivateProfileInt(appnameini, "tjsante", 0, Filenameini)
        ' The stored index must lie within the four items just added (or be -1), or setting
        ' SelectedIndex throws.
        Me.ComboZone.SelectedIndex = rep
        rep = GetPrivateProfileInt(appnameini, "identflash", 0, Filenameini)

        ' loadcomboflash fills Comboresume and is given the stored identflash value.
        loadcomboflash(Comboresume, rep)
        ' A "- Aucun -" entry with value 0 is appended last. It is selected when identflash is 0
        ' or missing.
        Me.Comboresume.Items.Add(New Declaration.ValueDescriptionPair(0, "- Aucun -"))
        If rep = 0 Then
            Me.Comboresume.SelectedIndex = Me.Comboresume.Items.Count - 1
        End If
        Me.CheckMemoChrono.Visible = True

        Me.Optionmemo(0).Visible = True
        Me.Optionmemo(1).Visible = True
        ' 0 or a missing key selects the first Optionmemo button, and any other value selects the
        ' second. Both are set explicitly so exactly one is checked.
        rep = GetPrivateProfileInt("consultation", "MemoChronoOp", 0, Filenameini)
        If rep = 0 Then
            Me.Optionmemo(0).Checked = True
            Me.Optionmemo(1).Checked = False
        Else
            Me.Optionmemo(0).Checked = False
            Me.Optionmemo(1).Checked = True
        End If

        rep = GetPrivateProfileInt(appnameini, "saveauto", 0, Filenameini)

        If rep = 1 Then
            Me._CheckAante_1.Checked = True
        Else
            Me._CheckAante_1.Checked = False
        End If
        ' All seven boxes are cleared first, so the loop below only has to check the ones whose
        ' key reads 1.
        Me._Checkante_0.Checked = False

        Me._Checkante_1.Checked = False
        Me._Checkante_2.Checked = False
        Me._Checkante_3.Checked = False
        Me._Checkante_4.Checked = False
        Me._Checkante_5.Checked = False
        Me._Checkante_6.Checked = False

        For Index = 0 To 6

            ' Keys CAv0 to CAv6 default to 1. A missing key therefore checks its box: with CAv3
            ' absent, _Checkante_3 is checked, and with CAv3=0 it stays cleared.
            rep = GetPrivateProfileInt(appnameini, "CAv" & VB.Trim(CStr(Index)), 1, Filenameini)

            If rep = 1 Then

                Select Case Index
                    Case 0
                        Me._Checkante_0.Checked = True
                    Case 1
                        Me._Checkante_1.Checked = True
                    Case 2
                        Me._Checkante_2.Checked = True
                    Case 3
                        Me._Checkante_3.Checked = True
                    Case 4
                        Me._Checkante_4.Checked = True
                    Case 5
                        Me._Checkante_5.Checked = True
                    Case 6
                        Me._Checkante_6.Checked = True

                End Select

            End If

        Next Index

        rep = GetPrivateProfileInt(appnameini, "antefocus", 0, Filenameini)

        If rep = 1 Then
            Me.CheckAantefocus.Checked = True
        Else
            Me.CheckAantefocus.Checked = False
        End If

        Me.Checkrester.Visible = True
        ' The default "0" is converted to an integer under Option Strict Off. A missing standante
        ' key leaves Checkrester unchecked.
        rep = GetPrivateProfileInt(appnameini, "standante", "0", Filenameini)
        If rep = 1 Then
            Me.Checkrester.Checked = True
        Else
            Me.Checkrester.Checked = False
        End If
        Dim la As Integer
        Dim cle As String

        ' The suffix 2 picks the keys that belong to _RichTextBox_2.
        la = 2

        s_var = Space(255)
        rep = GetPrivateProfileString("consultation", "formatFont" & VB.Trim(CStr(la)), "MS sans Serif", s_var, 255, Filenameini)
        s_var = VB.Left(s_var, rep)
        ' The font name defaults to "MS sans Serif" and the size to 8. The box's current style is
        ' kept.
        Me._RichTextBox_2.Font = New System.Drawing.Font(s_var, CSng(GetPrivateProfileInt("consultation", "formatSize" & VB.Trim(CStr(la)), 8, Filenameini)), Me._RichTextBox_2.Font.Style)

        s_var = Space(1000)
        ' Reads up to 1000 characters of stored RTF. A missing key gives the single-space default,
        ' which is not empty, so add_richtextbox is still called.
        rep = GetPrivateProfileString(appnameini, "formatTEXTRTF" & VB.Trim(CStr(la)), " ", s_var, 1000, Filenameini)
        s_var = VB.Left(s_var, rep)
        If s_var <> "" Then
            Me._RichTextBox_2.Text = ""
            Me._RichTextBox_2.Rtf = ""
            add_richtextbox(Me._RichTextBox_2, s_var, "", True, 0, 0)
        End If

        ' Whatever the stored RTF held, the sample box is forced to read CONSULTATION.
        If Me._RichTextBox_2.Text <> "CONSULTATION" Then
            Me._RichTextBox_2.Text = "CONSULTATION"

        End If

        s_var = Space(255)
        la = 2
        ' formatRTF2 equal to 1 checks _Checkformat_2, and any other value clears it.
        rep = GetPrivateProfileInt(appnameini, "formatRTF" & VB.Trim(CStr(la)), 0, Filenameini)

        If rep = 1 Then
            Me._Checkformat_2.Checked = True

        Else
            Me._Checkformat_2.Checked = False

        End If

        Dim msg As String
        Dim rtfStartsep, rtfText, rtfEndsep As String

        appnameini = "option"
        ' Each label starts from the caption kept in the box's Tag. The loop below then overrides
        ' it with LibAnte0 to LibAnte6 from the "option" section when that value is not empty.
        Me._Checkante_0.Text = Me._Checkante_0.Tag
        Me._Checkante_1.Text = Me._Checkante_1.Tag
        Me._Checkante_2.Text = Me._Checkante_2.Tag
        Me._Checkante_3.Text = Me._Checkante_3.Tag
        Me._Checkante_4.Text = Me._Checkante_4.Tag
        Me._Checkante_5.Text = Me._Checkante_5.Tag
        Me._Checkante_6.Text = Me._Checkante_6.Tag
        For Index = 0 To 6

            app = Space(255)
            cle = "LibAnte" & Index

            ' The buffer holds 255 spaces but only 250 characters are requested. Cutting to rep
            ' removes the unused padding.
            rep = GetPrivateProfileString(appnameini, cle, "", app, 250, Filenameini)
            app = VB.Left(app, rep)
            If app <> "" Then
                Select Case Index
                    Case 0
                        Me._Checkante_0.Text = app
                    Case 1
                        Me._Checkante_1.Text = app
                    Case 2
                        Me._Checkante_2.Text = app
                    Case 3
                        Me._Checkante_3.Text = app
                    Case 4
                        Me._Checkante_4.Text = app
                    Case 5
                        Me._Checkante_5.Text = app
                    Case 6
                        Me._Checkante_6.Text = app

                End Select
            End If

        Next Index
        Me.RichTextBoxsep.Text = ""

        rtfStartsep = ""

        rtfEndsep = "{\colortbl;\red0\green0\blue0;\red0\green0\blue255;\red0\green255\blue255;\red0\green255\blue0;\red255\green0\blue255;\red255\green0\blue0;\red255\green255\blue0;\red255\green255\blue255;\red0\green0\blue128;\red0\green128\blue128;\red0\green128\blue0;\red128\green0\blue128;\red128\green0\blue0;\red128\green128\blue0;\red128\green128\blue128;\red192\green192\blue192;}"
        ' The separator text is resource 288 followed by the literal pattern "jj/MM/aaaa".
        msg = FlashScreen.ChargerRessource(288, "", "", "", "", "")
        msg = msg & "jj/MM/aaaa"
        s_var = Space(1000)
        rep = GetPrivateProfileString(("consultation"), "formatsep", "", s_var, 1000, Filenameini)
        s_var = VB.Left(s_var, rep)
        If s_var <> "" Then
            ' The stored separator template goes through Function_Renamed.replaceword together
            ' with msg and the marker FORMATSEP.
            rtfText = Function_Renamed.replaceword(s_var, msg, "FORMATSEP")

        Else
            ' When no template is stored, a built-in RTF is used: Arial, underlined bold at \fs24
            ' (12 pt), colour 1 as text and colour 2 as highlight. msg is padded with spaces on
            ' both sides, which lets btspacemoin strip a pair right away.
            rtfText = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Arial;}}" & "{\colortbl ;\red128\green128\blue0;\red255\green255\blue255;}" & "\viewkind4\uc1\pard\cf1\highlight2\lang1036\ul\b\fs24           " & msg & "          \par}" & """"


        End If

        ' rtfText is never empty at this point, because one of the two branches above always
        ' assigns it.
        If rtfText <> "" Then
            add_richtextbox(Me.RichTextBoxsep, rtfText, "", True, 0, 0)

        End If

        ' The preview's visibility and Checkicosep's enabled state are set directly. Checked alone
        ' raises CheckStateChanged only when the state changes.
        rep = GetPrivateProfileInt("consultation", "Checkformatsep", 0, Filenameini)
        If rep = 1 Then
            Me.Checkformatsep.Checked = True
            Me.RichTextBoxsep.Visible = True
            Me.Checkicosep.Enabled = True
        Else
            Me.Checkformatsep.Checked = False
            Me.RichTextBoxsep.Visible = False
            Me.Checkicosep.Enabled = False
        End If

        ' Checkicosep can be loaded as checked even while disabled, when Checkformatsep is off.
        rep = GetPrivateProfileInt("consultation", "Checkicosep", 0, Filenameini)
        If rep = 1 Then
            Me.Checkicosep.Checked = True
        Else
            Me.Checkicosep.Checked = False
        End If

        ' Leaves the shared appnameini on "consultation" for whatever code runs next.
        appnameini = "consultation"
        ' Clears the change flag that the handlers set while the controls were being filled.
        Me.btOK.Tag = False
        ' Gives SSTab3 the same background colour as the form.
        Me.SSTab3.BackColor = Me.BackColor

    End Sub
End Class
