' Edits the prescription settings kept in the INI file named by Filenameini, reading and writing
' numbers with GetPrivateProfileInt and WritePrivateProfileString. loadIni_OrdoStruct fills the
' controls from the file and saveini_OrdoStruct writes them back, with the same section, key and
' value mapping in both directions. Nearly every change handler sets btOK.Tag to True, so the tag
' works as a "something changed" flag; cmdCancel clears it before closing. Check_ActiverOrdoStruct
' acts as a master switch: its handler enables or disables the dependent controls, and a BCB/Lien
' value of 1 locks it in the Indeterminate state. The two Command buttons let the user choose an
' A4 or A5 template file and open it in an external program.
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Friend Class formparamordo
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stored under ordonnance/ImpressionDirecte. No handler in this class reacts to it, so
    ''' toggling it leaves btOK.Tag unchanged.
    ''' </summary>
    Public WithEvents cbImpDirecte As System.Windows.Forms.CheckBox
    Public Sub loadIni_OrdoStruct()
        ' With Resume Next, a line that raises is skipped and loading goes on with the next
        ' control. For example, an out-of-range SelectedIndex only loses that one setting.
        On Error GoTo bb
        ' When BCB/Lien is 1, the stored ordo_struct value is ignored and the master box is shown
        ' as Indeterminate. The change handler repeats this test, so the user cannot move it out
        ' of that state.
        If GetPrivateProfileInt("BCB", "Lien", 0, Filenameini) = 1 Then
            Check_ActiverOrdoStruct.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Else
            ' The stored integer is used directly as a CheckState: 0 is Unchecked, 1 is Checked,
            ' and 2 would be Indeterminate.
            Check_ActiverOrdoStruct.CheckState = GetPrivateProfileInt("ordo_struct", "ordo_struct", 0, Filenameini)
        End If
        cbImpDirecte.CheckState = GetPrivateProfileInt("ordonnance", "ImpressionDirecte", 0, Filenameini)
        Check_ordostructshow.CheckState = GetPrivateProfileInt("ordo_struct", "ordostructshow", 1, Filenameini)
        Check_ordostructfull.CheckState = GetPrivateProfileInt("ordo_struct", "ordostructfull", 0, Filenameini)

        Check_Presentation.CheckState = GetPrivateProfileInt("ordo_struct", "AfficherPresentation", 1, Filenameini)
        Check_Nbre.CheckState = GetPrivateProfileInt("ordo_struct", "AfficherNbre", 1, Filenameini)
        Check_Prix.CheckState = GetPrivateProfileInt("ordo_struct", "AfficherPrix", 1, Filenameini)
        ' This key is stored inverted. A missing key gives the default 0, and Abs(0 - 1) = 1,
        ' which is Checked. A stored 1 gives Abs(1 - 1) = 0, which is Unchecked.
        ' saveini_OrdoStruct applies the same inversion, so the value survives a load and save
        ' round trip.
        Check_Quadriage.CheckState = Abs(GetPrivateProfileInt("ordo_struct", "AfficherQuadriage", 0, Filenameini) - 1)
        Check_Supp.CheckState = GetPrivateProfileInt("ordo_struct", "AfficherSuppr", 1, Filenameini)
        ' Inverted like AfficherQuadriage, but with a default of 1. A missing key therefore gives
        ' Abs(1 - 1) = 0, so this box starts Unchecked.
        Check_TtesOrdoType.CheckState = Abs(GetPrivateProfileInt("ordo_struct", "AfficherTtesOrdoType", 1, Filenameini) - 1)
        Check_OrdoTypeStruct.CheckState = GetPrivateProfileInt("ordo_struct", "AfficherOrdoTypeStruct", 0, Filenameini)

        Check_Inter.CheckState = GetPrivateProfileInt("ordo_struct", "InterContinu", 1, Filenameini)

        Check_bt_location_top.CheckState = GetPrivateProfileInt("ordonnance", "bt_location_top", 1, Filenameini)

        ' Str adds a leading space to non-negative numbers, so 1 becomes " 1". When saving, Val
        ' ignores that space.
        text_duree.Text = Str(GetPrivateProfileInt("ordo_struct", "Duree", 1, Filenameini))
        Dim i_tmp As Integer
        i_tmp = GetPrivateProfileInt("ordo_struct", "DureeEn", 4, Filenameini)
        ' Only indexes 0 to 9 are accepted. Anything else, such as the -1 written when nothing was
        ' selected, falls back to index 5, while a missing key gives 4.
        If i_tmp >= 0 And i_tmp <= 9 Then
            Combo_duree.SelectedIndex = i_tmp
        Else
            Combo_duree.SelectedIndex = 5
        End If
        ' These start disabled. The handler called at the end of this method enables them again if
        ' the master box is Checked.
        Label_duree.Enabled = False
        text_duree.Enabled = False
        Combo_duree.Enabled = False

        CheckBox_NumEpresc.Visible = True
        CheckBox_NumEpresc.CheckState = GetPrivateProfileInt("ordonnance", "ColorLienEpresc", 1, Filenameini)

        ' The handler is called directly because assigning the CheckState the box already has
        ' raises no CheckStateChanged event. This call brings the enabled states into line with
        ' the loaded value. As a side effect, btOK.Tag ends up True right after loading.
        Check_ActiverOrdoStruct_CheckStateChanged(Check_ActiverOrdoStruct, New System.EventArgs())

        Exit Sub
bb:
        Resume Next
    End Sub
    Public Sub saveini_OrdoStruct()
        Dim retour As Integer
        Dim tempval As String
        ' CStr on the enum gives its numeric value. Indeterminate (2) is saved as 1, so a box
        ' locked by BCB/Lien is written as active.
        tempval = CStr(Check_ActiverOrdoStruct.CheckState)
        If Val(tempval) > 1 Then tempval = CStr(1)
        retour = WritePrivateProfileString("ordo_struct", "ordo_struct", tempval, Filenameini)

        tempval = CStr(Check_ordostructshow.CheckState)
        retour = WritePrivateProfileString("ordo_struct", "ordostructshow", tempval, Filenameini)

        tempval = CStr(cbImpDirecte.CheckState)
        retour = WritePrivateProfileString("ordonnance", "ImpressionDirecte", tempval, Filenameini)

        tempval = CStr(Check_ordostructfull.CheckState)
        retour = WritePrivateProfileString("ordo_struct", "ordostructfull", tempval, Filenameini)

        tempval = CStr(Check_Presentation.CheckState)
        retour = WritePrivateProfileString("ordo_struct", "AfficherPresentation", tempval, Filenameini)

        tempval = CStr(Check_Nbre.CheckState)
        retour = WritePrivateProfileString("ordo_struct", "AfficherNbre", tempval, Filenameini)

        tempval = CStr(Check_Prix.CheckState)
        retour = WritePrivateProfileString("ordo_struct", "AfficherPrix", tempval, Filenameini)

        ' Undoes the inversion applied on load. Checked (1) is saved as 0 and Unchecked (0) as 1.
        tempval = CStr(Abs(Check_Quadriage.CheckState - 1))
        retour = WritePrivateProfileString("ordo_struct", "AfficherQuadriage", tempval, Filenameini)

        tempval = CStr(Check_Supp.CheckState)
        retour = WritePrivateProfileString("ordo_struct", "AfficherSuppr", tempval, Filenameini)

        tempval = CStr(Abs(Check_TtesOrdoType.CheckState - 1))
        retour = WritePrivateProfileString("ordo_struct", "AfficherTtesOrdoType", tempval, Filenameini)

        tempval = CStr(Check_OrdoTypeStruct.CheckState)
        retour = WritePrivateProfileString("ordo_struct", "AfficherOrdoTypeStruct", tempval, Filenameini)

        tempval = CStr(Check_Inter.CheckState)
        retour = WritePrivateProfileString("ordo_struct", "InterContinu", tempval, Filenameini)

        ' Val reads the leading number of the text and ignores anything after it. For example, "
        ' 3" gives 3 and "12abc" gives 12, while non-numeric text gives 0.
        tempval = CStr(Val(text_duree.Text))
        retour = WritePrivateProfileString("ordo_struct", "Duree", tempval, Filenameini)

        ' SelectedIndex is -1 when nothing is selected. That value is saved as-is, and the loader
        ' replaces it with 5.
        tempval = CStr(Combo_duree.SelectedIndex)
        retour = WritePrivateProfileString("ordo_struct", "DureeEn", tempval, Filenameini)

        tempval = CStr(CheckBox_NumEpresc.CheckState)
        retour = WritePrivateProfileString("ordonnance", "ColorLienEpresc", tempval, Filenameini)
        tempval = CStr(Check_bt_location_top.CheckState)
        retour = WritePrivateProfileString("ordonnance", "bt_location_top", tempval, Filenameini)
    End Sub
    ''' <summary>
    ''' Closes without writing any settings and leaves btOK.Tag as the handlers set it. Saving is
    ''' done only through saveini_OrdoStruct.
    ''' </summary>
    Private Sub btOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
    Private Sub btspacemoin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btspacemoin.Click
        ' Does nothing while the separator box at l_sep_index is hidden, which is the case when
        ' Checkformatsep is unchecked.
        If Not RichTextBoxsep.Item(l_sep_index).Visible Then Exit Sub

        Dim currstatedebutloc As String
        currstatedebutloc = RichTextBoxsep.Item(l_sep_index).Text

        ' Trims only when both ends are spaces, for example "  -  " becomes " - ". btspaceplus.Tag
        ' keeps the net number of padding steps.
        If VB.Left(RichTextBoxsep.Item(l_sep_index).Text, 1) = " " And VB.Right(RichTextBoxsep.Item(l_sep_index).Text, 1) = " " Then
            btspaceplus.Tag = Val(btspaceplus.Tag) - 1
            Dim varChaine As String
            varChaine = VB.Left(RichTextBoxsep.Item(l_sep_index).Text, Len(RichTextBoxsep.Item(l_sep_index).Text) - 1)
            varChaine = Mid(varChaine, 2)
            ' The plain text is swapped inside the RTF string, which keeps the formatting. This
            ' only has an effect when the text appears word for word in the RTF. Text that RTF
            ' escapes or splits produces no match, and the box is left unchanged.
            RichTextBoxsep.Item(l_sep_index).Rtf = RichTextBoxsep.Item(l_sep_index).Rtf.Replace(currstatedebutloc, varChaine)
        End If
        ' Marks a change even when no trimming happened.
        btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Unlike btspacemoin, there is no visibility check here. One space is added at each end and
    ''' the Tag counter goes up by one.
    ''' </summary>
    Private Sub btspaceplus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btspaceplus.Click
        Dim currstatedebutloc As String
        currstatedebutloc = RichTextBoxsep.Item(l_sep_index).Text

        Dim varChaine As String
        varChaine = " " & RichTextBoxsep.Item(l_sep_index).Text & " "
        RichTextBoxsep.Item(l_sep_index).Rtf = RichTextBoxsep.Item(l_sep_index).Rtf.Replace(currstatedebutloc, varChaine)
        btspaceplus.Tag = Val(btspaceplus.Tag) + 1
        btOK.Tag = True

    End Sub
    Private Sub btsupprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btsupprimer.Click
        Dim retour As Short
        Dim i As Object
        ' Resetting is refused while the form named Form4ord is open, and nothing is written in
        ' that case.
        If is_form_load("Form4ord", False) = True Then
            MsgBox("Pour réinitialiser les antecedents il faut fermer l'écran ordonnance.", , "Attention")
            Exit Sub
        End If
        btOK.Tag = True
        ' The loop runs for i = 0 to 6 inclusive. That covers seven cav keys, each set to "1", and
        ' seven ah keys, each emptied.
        For i = 0 To 6
            retour = WritePrivateProfileString("ordonnance", "cav" & Trim(CStr(i)), "1", Filenameini)
            retour = WritePrivateProfileString("ordonnance", "ah" & Trim(CStr(i)), "", Filenameini)
        Next
        ' The seven checkboxes are set to match the values just written for cav0 to cav6.
        _Checkanteo_0.Checked = True
        _Checkanteo_1.Checked = True
        _Checkanteo_2.Checked = True
        _Checkanteo_3.Checked = True
        _Checkanteo_4.Checked = True
        _Checkanteo_5.Checked = True
        _Checkanteo_6.Checked = True
    End Sub
    Private Sub Check_ActiverOrdoStruct_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_ActiverOrdoStruct.CheckStateChanged
        ' The INI file is read again on every change. Setting Indeterminate here raises this
        ' handler once more. That second call assigns the same state, so it raises no further
        ' event, and the recursion stops.
        If GetPrivateProfileInt("BCB", "Lien", 0, Filenameini) = 1 Then
            Check_ActiverOrdoStruct.CheckState = System.Windows.Forms.CheckState.Indeterminate
            Exit Sub
        End If
        ' A CheckState converted to Boolean is False only for Unchecked. Indeterminate has already
        ' exited above, so in practice these controls follow Checked.
        Check_ordostructshow.Enabled = Check_ActiverOrdoStruct.CheckState
        ' The "full" option needs both the master box and the "show" box to be Checked.
        If Check_ordostructshow.CheckState = System.Windows.Forms.CheckState.Checked And Check_ActiverOrdoStruct.CheckState = System.Windows.Forms.CheckState.Checked Then
            Check_ordostructfull.Enabled = True
        Else
            Check_ordostructfull.Enabled = False
        End If

        Check_Presentation.Enabled = Check_ActiverOrdoStruct.CheckState
        Check_Nbre.Enabled = Check_ActiverOrdoStruct.CheckState
        Check_Prix.Enabled = Check_ActiverOrdoStruct.CheckState
        Check_Quadriage.Enabled = Check_ActiverOrdoStruct.CheckState
        Check_Supp.Enabled = Check_ActiverOrdoStruct.CheckState
        Check_TtesOrdoType.Enabled = Check_ActiverOrdoStruct.CheckState
        Check_OrdoTypeStruct.Enabled = Check_ActiverOrdoStruct.CheckState

        Check_Inter.Enabled = Check_ActiverOrdoStruct.CheckState

        text_duree.Enabled = Check_ActiverOrdoStruct.CheckState
        Combo_duree.Enabled = Check_ActiverOrdoStruct.CheckState
        Label_duree.Enabled = Check_ActiverOrdoStruct.CheckState
        ' Sets the change flag even when called from loadIni_OrdoStruct.
        btOK.Tag = True
    End Sub
    Private Sub Check_Inter_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Inter.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check_mois_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_mois.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check_Nbre_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Nbre.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check_ordostructfull_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_ordostructfull.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check_ordostructshow_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_ordostructshow.CheckStateChanged
        btOK.Tag = True
        ' Here the "full" box follows the "show" box alone. The master handler is what combines
        ' both conditions.
        Check_ordostructfull.Enabled = Check_ordostructshow.CheckState
    End Sub
    Private Sub Check_OrdoTypeStruct_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_OrdoTypeStruct.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check_Presentation_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Presentation.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check_Prix_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Prix.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check_Supp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Supp.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check_Tmois_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Tmois.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check_TtesOrdoType_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_TtesOrdoType.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        btOK.Tag = True
        ' Check2 is usable only while Check1 is Checked.
        If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
            Check2.Enabled = True
        Else
            Check2.Enabled = False
        End If
    End Sub
    Private Sub Check11_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check11.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check12_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check12.CheckStateChanged
        btOK.Tag = True
        ' Check12 enables or disables the four month controls together, using the same CheckState
        ' to Boolean rule.
        Check_mois.Enabled = Check12.CheckState
        Combo_mois.Enabled = Check12.CheckState
        Check_Tmois.Enabled = Check12.CheckState
        Combo_Tmois.Enabled = Check12.CheckState
    End Sub
    Private Sub Check15_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check15.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check18_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check18.CheckStateChanged
        btOK.Tag = True
        ' Check3 is usable only while Check18 is Checked.
        If Check18.CheckState = System.Windows.Forms.CheckState.Checked Then
            Check3.Enabled = True
        Else
            Check3.Enabled = False
        End If
    End Sub
    Private Sub Check19_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check19.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check20_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check20.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check6.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Check8_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check8.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub CheckAantefocus_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAantefocus.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub CheckAanteo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAanteo.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Checkformat_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkformat.CheckStateChanged
        ' Checkformat is a control array. GetIndex gives the position of the box that raised the
        ' event, and that position picks the RichTextBox with the same index.
        Dim Index As Short = Checkformat.GetIndex(eventSender)
        btOK.Tag = True
        ' If there is no RichTextBox at that index, or focusing it raises an error, the error is
        ' discarded and the change flag stays set.
        On Error GoTo traitementTextefocus
        If Checkformat(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            RichTextBox(Index).Focus()
        End If
        On Error GoTo 0
        Exit Sub

traitementTextefocus:
        On Error GoTo 0
    End Sub
    Private Sub Checkformatsep_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkformatsep.CheckStateChanged
        btOK.Tag = True
        ' Showing or hiding the three separator boxes also controls whether btspacemoin does
        ' anything. Checkicosep is enabled only in the Checked state.
        If Checkformatsep.CheckState = System.Windows.Forms.CheckState.Checked Then
            RichTextBoxsep(0).Visible = True
            RichTextBoxsep(1).Visible = True
            RichTextBoxsep(2).Visible = True
            shapesep.Visible = True
            Checkicosep.Enabled = True
        Else
            RichTextBoxsep(0).Visible = False
            RichTextBoxsep(1).Visible = False
            RichTextBoxsep(2).Visible = False
            shapesep.Visible = False
            Checkicosep.Enabled = False
        End If
    End Sub
    Private Sub Checkicosep_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkicosep.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Checkimp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkimp.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub checkposoauto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkposoauto.Click
        btOK.Tag = True
    End Sub
    Private Sub Checkrester_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkrester.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub Checksautposo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checksautposo.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Clears the change flag before closing, unlike btOK, which leaves it as set.
        btOK.Tag = False
        Me.Close()

    End Sub
    Private Sub Combo_duree_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_duree.TextChanged
        btOK.Tag = True
    End Sub
    Private Sub Combo_duree_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_duree.SelectedIndexChanged
        btOK.Tag = True
    End Sub
    Private Sub Combo_mois_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_mois.TextChanged
        ' Text changes count as a change only while Check_mois is Checked. Combo_Tmois follows the
        ' same rule with Check_Tmois.
        If Check_mois.CheckState = System.Windows.Forms.CheckState.Checked Then btOK.Tag = True
    End Sub
    Private Sub Combo_Tmois_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_Tmois.TextChanged
        If Check_Tmois.CheckState = System.Windows.Forms.CheckState.Checked Then btOK.Tag = True
    End Sub
    Private Sub Combo6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo6.TextChanged
        btOK.Tag = True
    End Sub
    Private Sub Combo6_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo6.SelectedIndexChanged
        btOK.Tag = True
        ' Combo7 is enabled only when the text is exactly "Oui". Any other text or casing disables
        ' it.
        If Combo6.Text = "Oui" Then
            Combo7.Enabled = True
        Else
            Combo7.Enabled = False
        End If
    End Sub
    Private Sub Combo7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo7.TextChanged
        btOK.Tag = True
    End Sub
    Private Sub Combo7_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo7.SelectedIndexChanged
        btOK.Tag = True
    End Sub
    Private Sub Comboresume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboresume.SelectedIndexChanged
        btOK.Tag = True
    End Sub
    Private Sub Comboresume_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboresume.DropDown
    End Sub
    Private Sub ComboZone_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboZone.SelectedIndexChanged
        btOK.Tag = True
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim exec As String
        Dim fichiermod As String
        fichiermod = ""
        ' TopMost is released so the dialog and the editor can appear above this form. This
        ' handler does not restore it.
        Me.TopMost = False
        If vordottxdef = "yes" Then
            ' Show followed by Hide creates the FormMSG window and its controls before they are
            ' relabelled and shown modally.
            FormMSG.Show()
            FormMSG.Hide()
            FormMSG.Text = "Modéle d'ordonnance simple"
            FormMSG.SSFrame1.Text = "Choix du type de modéle ?"
            ' The current button caption decides which option starts selected. The caption is
            ' rewritten after each choice, so the last format picked is remembered.
            If Command1.Text = "Modifier (A5 - 2/1)" Then
                FormMSG.Option3.Checked = True
            Else
                FormMSG.Option1.Checked = True
            End If
            FormMSG.Option1.Text = "Format A4  (duplicata sur la page suivante - Portrait)     "
            FormMSG.Option2.Visible = False
            FormMSG.Option3.Text = "Format A5  (duplicata sur la même page - Paysage)"
            FormMSG.Option4.Visible = False
            FormMSG.ShowDialog()
            ' vMSG is read after the dialog closes. A value of 0 cancels, 1 selects the A4
            ' template and 3 selects the A5 template. Any other value leaves fichiermod empty.
            Select Case vMSG
                Case 0 : Exit Sub
                Case 1
                    Command1.Tag = "A4"
                    fichiermod = varpathmod & "modordo.rtf"
                    Command1.Text = "Modifier (A4 - 2/2)"
                Case 3
                    Command1.Tag = "A5"
                    fichiermod = varpathmod & "modo_A5.rtf"
                    Command1.Text = "Modifier (A5 - 2/1)"
            End Select
            btOK.Tag = True
        Else
            ' When vordottxdef is anything other than "yes", a single template is used and no
            ' format choice is offered.
            fichiermod = varpathmod & "modordf.rtf"
        End If
        Title = "Fichier Modèle"
        Msg = "Attention les modifications seront directement prises en compte ?"
        Msg = Msg & Chr(10) & Chr(13) & Chr(10) & Chr(13) & "Voulez-vous poursuivre ?"
        ' 52 is vbYesNo (4) plus vbExclamation (48), so the box offers Yes and No with a warning
        ' icon.
        DgDef = 52

        Response = MsgBox(Msg, DgDef, Title)
        If Response = vbNo Then Exit Sub
        ' Dir returns an empty string when no file matches the path.
        If Dir(fichiermod) = "" Then
            MsgBox("Impossible de trouver le fichier '" & fichiermod & "'." & Chr(13) & Chr(10) & "Vérifier s'il n'a pas été supprimé ou déplacé. ", MsgBoxStyle.Critical, "Attention")
        Else
            ' In template-choice mode no program is given. Otherwise the program path is
            ' fisipad.exe appended to what jusquainverse returns for varpathelp and "\".
            If vordottxdef = "yes" Then
                exec = ""
            Else
                exec = jusquainverse(varpathelp, "\") & "fisipad.exe"
            End If
            ' The window handle of Formparam, not of this form, is passed as a 32-bit integer.
            executefichier(exec, fichiermod, Formparam.Handle.ToInt32)
        End If
    End Sub
    Private Sub Command17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command17.Click
        purger_prescription()
    End Sub
    ''' <summary>
    ''' Works the same way as Command1 but for the ALD templates. The differences are that it stops
    ''' early when the file is missing and that it restores TopMost after the synchronous call
    ''' returns.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim fichiermod As String
        Dim exec As String
        fichiermod = ""
        Me.TopMost = False
        If vordottxdef = "yes" Then
            FormMSG.Show()
            FormMSG.Hide()
            FormMSG.Text = "Modéle d'ordonnance ALD"
            FormMSG.SSFrame1.Text = "Choix du type de modéle ?"
            If Command3.Text = "Modifier (A5 - 2/1)" Then
                FormMSG.Option3.Checked = True
            Else
                FormMSG.Option1.Checked = True
            End If
            FormMSG.Option1.Text = "Format A4  (duplicata sur la page suivante - Portrait)     "
            FormMSG.Option2.Visible = False
            FormMSG.Option3.Text = "Format A5  (duplicata sur la même page - Paysage)"
            FormMSG.Option4.Visible = False
            FormMSG.ShowDialog()
            Select Case vMSG
                Case 0 : Exit Sub
                Case 1
                    Command3.Tag = "A4"
                    fichiermod = varpathmod & "modordo2.rtf"
                    Command3.Text = "Modifier (A4 - 2/2)"
                Case 3
                    Command3.Tag = "A5"
                    fichiermod = varpathmod & "modo2_A5.rtf"
                    Command3.Text = "Modifier (A5 - 2/1)"
            End Select
            btOK.Tag = True
        Else
            fichiermod = varpathmod & "modordf2.rtf"
        End If
        Title = "Fichier Modèle"
        Msg = "Attention les modifications seront directement prises en compte ?"
        Msg = Msg & Chr(10) & Chr(13) & Chr(10) & Chr(13) & "Voulez vous poursuivre ?"
        DgDef = 52

        Response = MsgBox(Msg, DgDef, Title)
        If Response = vbNo Then Exit Sub 'Appui du bouton Non
        If Dir(fichiermod) = "" Then
            MsgBox("Impossible de trouver le fichier '" & fichiermod & "'." & Chr(13) & Chr(10) & "Vérifier s'il n'a pas été supprimé ou déplacé. ", MsgBoxStyle.Critical, "Attention")
            Exit Sub
        End If

        ' In template-choice mode the template itself becomes the thing to execute, and the
        ' argument is left empty.
        If vordottxdef = "yes" Then
            exec = fichiermod
            fichiermod = ""
        Else
            exec = jusquainverse(varpathelp, "\") & "fisipad.exe"
        End If
        ' Named as synchronous, so TopMost is set back only after this call returns.
        Teleservices.fonctionsCommunes.execution_synchrone(exec, fichiermod, Nothing)
        Me.TopMost = True
    End Sub
    Private Sub formparamordo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed as soon as it closes, so its controls and tags should be read
        ' before closing finishes rather than from this instance afterwards.
        MyBase.Dispose()
    End Sub
End Class
