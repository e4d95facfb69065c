' Handles events for part of the form: a row of text boxes tied to max_ante, saving the form's
' fields to the patient table, a checkbox that writes the "ald" field, dragging between stacked PA
' panels, formatting buttons, and a row of icons that launch files. Both database writers,
' save_physio and SSRibbonALD_Click, decide from the INI file Filenameini whether to ask first.
' They then edit the single patient row whose identifiant equals identgene inside a DAO
' transaction. Afterwards they push the result to Form2, and save_physio also refreshes Form3.
' Checkbox clicks only set the l_savephysio flag and enable the buttons; nothing reaches the
' database until save_physio runs. The icon handlers find their PictureBox by Name and use its Tag
' as a zero-based index into the icon list.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Teleservices

Partial Friend Class Form4ord
	Inherits System.Windows.Forms.Form
	
    Private Sub textante_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles textante.DoubleClick
        Dim Index As Short = textante.GetIndex(eventSender)
        ' The control-array index is zero-based, but max_ante is given it plus one.
        max_ante(TLP_Ante, Index + 1)

    End Sub

    Private Sub textante_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles textante.Enter
        Dim Index As Short = textante.GetIndex(eventSender)
        Dim tantefocus As Integer
        ' Reads the integer key antefocus from section ordonnance, defaulting to 0. Entering a box
        ' acts like a double-click only when the key is 1; under Option Strict Off the comparison
        ' with "1" converts the string to a number.
        tantefocus = DeclareCS32.GetPrivateProfileInt("ordonnance", "antefocus", 0, Filenameini)

        If tantefocus = "1" Then max_ante(TLP_Ante, Index + 1)

    End Sub

    Private Sub textante_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles textante.Leave
        Dim Index As Short = textante.GetIndex(eventSender)


        textante(Index).Tag = ""
        ' Saves only when TVS_Form2 is loaded and a pending-change flag is set. The flag is then
        ' cleared, so leaving another box without further edits does not save again.
        If is_form_load("TVS_Form2", False) And l_savetextante = True Then
            save_antetext()
            l_savetextante = False
        End If

    End Sub

    Private Sub Timer_load_ico_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer_load_ico.Tick
        ' Disabled first so this tick runs once; the icon list is loaded and Checkbz is made to
        ' match Form2.CheckALD.
        Timer_load_ico.Enabled = False

        load_liste_icone_new()

        Checkbz.Checked = Form2.CheckALD.Checked

    End Sub

    Private Sub HScroll_ico_new_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs)
        ' Only EndScroll is forwarded, so the change handler runs once per finished scroll rather
        ' than for every intermediate position.
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScroll_ico_new_Change(eventArgs.NewValue)
        End Select
    End Sub

    Private Sub HScroll_liste_icone_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs)
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScroll_liste_icone_Change(eventArgs.NewValue)
        End Select
    End Sub

    ''' <summary>
    ''' Saves without asking when the saveauto key is 1; otherwise it asks Yes/No. Yes writes every
    ''' field below in one transaction. No reloads the form through loadphysio(False), which
    ''' discards the on-screen edits.
    ''' </summary>
    Public Sub save_physio()
        Dim mrsphystemp As DAO.Recordset
        appnameini = "ordonnance"
        If DeclareCS32.GetPrivateProfileInt(appnameini, "saveauto", 0, Filenameini) = 1 Then
            Response = vbYes
        Else

            g_MSG_titre = FlashScreen.ChargerRessource(103)
            g_MSG1 = FlashScreen.ChargerRessource(370)
            DgDef = vbYesNo + vbExclamation
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)

        End If
        If Response = vbYes Then
            mrsphystemp = mydb.OpenRecordset("select * from patient where identifiant = " & identgene, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' Nothing is written and no transaction starts when the query returns no row.
            If Not (mrsphystemp.BOF And mrsphystemp.EOF) Then
                UpgradeSupport.DAODBEngine_definst.BeginTrans()
                mrsphystemp.Edit()
                mrsphystemp.Fields("poids").Value = _textinf1_0.Text
                mrsphystemp.Fields("taille").Value = _textinf1_1.Text
                mrsphystemp.Fields("pouls").Value = _textinf1_2.Text
                mrsphystemp.Fields("tamax").Value = _textinf1_3.Text
                mrsphystemp.Fields("tamin").Value = _textinf1_4.Text
                ' DFG goes through zerosivide, while the other first-row boxes are written exactly
                ' as typed.
                mrsphystemp.Fields("DFG").Value = fonctionsCommunes.zerosivide(_textinf1_7.Text)

                ' An empty box in the second row stores 0 instead of an empty string, since these
                ' fields take numbers or dates.
                If _textinf2_0.Text = "" Then
                    mrsphystemp.Fields("dpoids").Value = 0
                Else
                    mrsphystemp.Fields("dpoids").Value = _textinf2_0.Text
                End If
                If _textinf2_1.Text = "" Then
                    mrsphystemp.Fields("dtaille").Value = 0
                Else
                    mrsphystemp.Fields("dtaille").Value = _textinf2_1.Text
                End If
                If _textinf2_2.Text = "" Then
                    mrsphystemp.Fields("dpouls").Value = 0
                Else
                    mrsphystemp.Fields("dpouls").Value = _textinf2_2.Text
                End If
                If _textinf2_3.Text = "" Then
                    mrsphystemp.Fields("dtamax").Value = 0
                Else
                    mrsphystemp.Fields("dtamax").Value = _textinf2_3.Text
                End If
                If _textinf2_4.Text = "" Then
                    mrsphystemp.Fields("dtamin").Value = 0
                Else
                    mrsphystemp.Fields("dtamin").Value = _textinf2_4.Text
                End If
                ' Check states are stored as the text "1" for checked and an empty string for
                ' unchecked, not as booleans.
                If SSCheck1.Checked = True Then
                    mrsphystemp.Fields("lentilles").Value = "1"
                Else
                    mrsphystemp.Fields("lentilles").Value = ""
                End If

                If SSCheck2.Checked = True Then
                    mrsphystemp.Fields("pdent").Value = "1"
                Else
                    mrsphystemp.Fields("pdent").Value = ""
                End If

                mrsphystemp.Fields("pautres").Value = Text13.Text
                mrsphystemp.Fields("Creatinine").Value = Trim(_textinf1_5.Text)
                If _textinf2_5.Text = "" Then
                    mrsphystemp.Fields("dcreatinine").Value = 0
                Else
                    mrsphystemp.Fields("dcreatinine").Value = _textinf2_5.Text
                End If

                If _textinf2_6.Text = "" Then
                    ' An empty DateAmeno box stores 0, whereas empty dateDFG and dateAllait boxes
                    ' below store the current time.
                    mrsphystemp.Fields("DateAmeno").Value = 0
                Else
                    mrsphystemp.Fields("DateAmeno").Value = _textinf2_6.Text
                End If
                If _textinf2_7.Text = "" Then
                    mrsphystemp.Fields("dateDFG").Value = Date.Now
                Else
                    mrsphystemp.Fields("dateDFG").Value = _textinf2_7.Text
                End If
                ' The author-tracking value comes from Form2.getCompAuteurPhysio; an empty string
                ' is stored when Form2.compAuteurPhysio is DBNull.
                If Not (IsDBNull(Form2.compAuteurPhysio)) Then
                    mrsphystemp.Fields("compAuteurPhysio").Value = Form2.getCompAuteurPhysio
                Else
                    mrsphystemp.Fields("compAuteurPhysio").Value = ""
                End If

                If SSCheckAllait.Checked = True Then
                    mrsphystemp.Fields("Allaitement").Value = "1"
                Else
                    mrsphystemp.Fields("Allaitement").Value = ""
                End If


                If _textinf2_8.Text = "" Then
                    mrsphystemp.Fields("dateAllait").Value = Date.Now
                Else
                    mrsphystemp.Fields("dateAllait").Value = _textinf2_8.Text
                End If

                ' Only the last character of the combo text is kept, and only when it is A, B or
                ' C. For example, text ending in "B" stores "B", and text ending in any other
                ' character stores an empty string.
                Select Case VB.Right(ComboHepatique.Text, 1)
                    Case "A", "B", "C"
                        mrsphystemp.Fields("InsuffisanceHepatique").Value = VB.Right(ComboHepatique.Text, 1)
                    Case Else
                        mrsphystemp.Fields("InsuffisanceHepatique").Value = ""
                End Select

                ' Stored as text, day first with a 24-hour clock, in the pattern dd/MM/yyyy
                ' HH:mm:ss.
                mrsphystemp.Fields("Datemaj").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")
                mrsphystemp.Update(1)
                ' The commit happens before Form2 and Form3 are refreshed, so their reloads run
                ' after the write has been committed.
                UpgradeSupport.DAODBEngine_definst.CommitTrans(0)
                mrsphystemp.Close()
                mrsphystemp = Nothing
                update_physio_form2(False)
                If is_form_load("Form3") Then Form3.loadphysio(False)

            End If
        Else
            loadphysio(False)
        End If
	End Sub
	
	
    Private Sub SSCheck1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Marks unsaved changes only: it enables the save and cancel buttons and sets
        ' l_savephysio, and save_physio does the writing.
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True


    End Sub

    Private Sub SSCheckAllait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheckAllait.Click

        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
        ' Checking the box clears element 6 of textinf2, then tells Form2 which item changed so it
        ' can update its author-tracking value.
        If SSCheckAllait.Checked Then textinf2(6).Text = ""
        Form2.updateCompAuteurPhysio("allaitement")

    End Sub

    Private Sub SSCheck2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True


    End Sub

	''' <summary>
	''' Writes the checkbox state to the patient's ald field as "1" or "0" after an optional
	''' confirmation. If the user refuses, the checkbox is put back to its previous state.
	''' </summary>
	Private Sub SSRibbonALD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSRibbonALD.Click
        Dim MrsaldTemp As DAO.Recordset
        Dim msgsave$
        Dim a, b As Integer
        ' Runs before the guard below, so Checkbz is checked even when the rest of the handler is
        ' skipped.
        If SSRibbonALD.Checked = True Then Checkbz.Checked = True

        ' The Tag acts as a busy flag; while it is "en cours", a nested call, for example one
        ' raised by reverting Checked below, returns at once.
        If SSRibbonALD.Tag = "en cours" Then Exit Sub
        SSRibbonALD.Tag = "en cours"
        ' The API copies at most 250 characters into this 255-space buffer and returns the count
        ' copied. Left then trims the buffer to that count, so the comparison with "no" works.
        msgsave$ = Space(255)

        b = DeclareCS32.GetPrivateProfileString("option", "msgsave", "yes", msgsave$, 250, Filenameini)
        msgsave$ = Microsoft.VisualBasic.Left(msgsave$, b)

        If msgsave$ = "no" Then

            Response = vbYes
        Else

            g_MSG_titre = FlashScreen.ChargerRessource(103)
            g_MSG1 = FlashScreen.ChargerRessource(293)
            DgDef = vbYesNo + vbExclamation
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
        End If
        If Response = vbYes Then


            MrsaldTemp = mydb.OpenRecordset("select * from patient where identifiant = " & identgene, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' True when the recordset holds at least one row; the recordset is closed whether or
            ' not a row was found.
            If Not MrsaldTemp.BOF = True Or Not MrsaldTemp.EOF = True Then

                UpgradeSupport.DAODBEngine_definst.BeginTrans()
                MrsaldTemp.Edit()
                If SSRibbonALD.Checked = True Then
                    MrsaldTemp.Fields("ald").Value = "1"
                Else
                    MrsaldTemp.Fields("ald").Value = "0"
                End If
                MrsaldTemp.Update(1)
                UpgradeSupport.DAODBEngine_definst.CommitTrans(0)
            End If
            MrsaldTemp.Close()
            MrsaldTemp = Nothing
            ' Form2.CheckALD is mirrored only after a confirmed write, so both forms show the same
            ' state.
            If SSRibbonALD.Checked = True Then
                Form2.CheckALD.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Form2.CheckALD.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        Else
            a = 1
            ' On refusal, the click is undone by flipping Checked back.
            SSRibbonALD.Checked = Not SSRibbonALD.Checked
            a = 0
        End If

        SSRibbonALD.Tag = ""
	End Sub
	
    Private Sub Panel3D4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel3D4.Click
        ' Clicking the panel focuses the combo and opens its list, so the whole panel acts as the
        ' drop-down button.
        Comboordonnance.Focus()
        Comboordonnance.DroppedDown = True

    End Sub

    Private Sub Panel3D2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel3D2.Click
        comboposologie.Focus()
        comboposologie.DroppedDown = True

    End Sub

	Private Sub Command3D6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3D6.Click
		Dim Index As Short = Command3D6.GetIndex(eventSender)
		
        ' All four buttons stay disabled until lanceobjet returns, so a second launch cannot start
        ' meanwhile. A button with a blank caption launches nothing.
        Me.Command3D6(0).Enabled = False
        Command3D6(1).Enabled = False
        Command3D6(2).Enabled = False
        Command3D6(3).Enabled = False
		If Not Command3D6(Index).Text = "" Then 
            lanceobjet(Trim(Command3D6(Index).Text), "", Trim(Me.Name), Val(Me.Handle.ToInt32), Trim(Text1.Text))
		End If


        Me.Command3D6(0).Enabled = True
        Command3D6(1).Enabled = True
        Command3D6(2).Enabled = True
        Command3D6(3).Enabled = True
	End Sub
	
	
    Private Sub PA_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PA.MouseDown
        Dim Index As Short = PA.GetIndex(eventSender)

        ' Width is scaled by 15 to match X, and presses within 50 units of either edge are
        ' ignored. For example, Width 100 gives 1500, so X = 20 and X = 1460 (1500 − 1460 = 40)
        ' both return.
        If eventArgs.X < 50 Or (15 * PA(Index).Width) - eventArgs.X < 50 Then Exit Sub
        vindex = Index
        ' A drag is armed only for panels whose index is below antearray(7); vindex records which
        ' panel is being dragged.
        If vindex < antearray(7) Then vmove = -1
    End Sub
	
    Private Sub PA_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PA.MouseUp
        Dim Index As Short = PA.GetIndex(eventSender)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X / 15
        Dim Y As Single = eventArgs.Y / 15

        ' Resizes panel vindex so it ends at vy, then moves its partner antearray(vindex) to start
        ' just below it. The partner's old bottom is saved in topold first, so its new height is
        ' topold minus vy and its bottom stays put.
        Dim topold As Integer
        vmove = 0
        If eventArgs.X < 50 Or (15 * PA(Index).Width) - eventArgs.X < 50 Then
            Exit Sub
        End If
        ' With Resume Next, a failing step is skipped and the remaining steps still run.
        On Error GoTo L0
        vmove = 0
        If vindex < antearray(7) Then
            PA(vindex).Height = 15 * (vy - 15 * PA(vindex).Top)
            topold = 15 * PA(antearray(vindex)).Top + 15 * PA(antearray(vindex)).Height
            PA(antearray(vindex)).Top = 15 * (15 * PA(vindex).Top + 15 * PA(vindex).Height)
            PA(antearray(vindex)).Height = 15 * (topold - vy)
            sizeante()
        End If
        Exit Sub
L0:
        Resume Next
    End Sub
	
    Private Sub Pante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pante.Click
        Dim index As Short = Pante.GetIndex(sender)
        ' Focus goes to the matching Comboante only when it is enabled.
        If Comboante(index).Enabled = True Then Comboante(index).Focus()

    End Sub

    Private Sub Button_police_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_police.Click
        ' Each formatting button passes its own numeric code to formatRTF along with vordo.
        formatRTF(8, vordo)
    End Sub

    Private Sub Button_couleur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_couleur.Click


    End Sub

    Private Sub Button_gras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_gras.Click
        formatRTF(0, vordo)
    End Sub

    Private Sub Button_souligne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_souligne.Click
        formatRTF(1, vordo)
    End Sub

    Private Sub Button_italique_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_italique.Click
        formatRTF(2, vordo)
    End Sub


    Private Sub Button_aligne_g_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_aligne_g.Click
        formatRTF(4, vordo)
    End Sub

    Private Sub Button_centre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_centre.Click
        formatRTF(6, vordo)
    End Sub

    Private Sub Button_aligne_d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_aligne_d.Click
        formatRTF(5, vordo)
    End Sub

    Private Sub Button_defaire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_defaire.Click
        formatRTF(11, vordo)
    End Sub

    Private Sub Button_refaire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_refaire.Click
        formatRTF(12, vordo)
    End Sub

    Private Sub Button_zoomM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zoomM.Click
        formatRTF(13, vordo)
    End Sub

    Private Sub Button_zoomP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zoomP.Click
        formatRTF(14, vordo)

    End Sub

	''' <summary>
	''' Rebuilds l_panel as a row of PictureBoxes, one for each of the first total_ico entries of
	''' liste_ico. Entries are spaced LargeurEcran_Orig(36) apart and aligned with
	''' _panel_icone_0.Top. Each box's Tag holds its zero-based list index; for example, i = 3 is
	''' placed two steps from the left, has Tag 2 and shows liste_ico(2).
	''' </summary>
	Public Sub show_liste_icon(ByRef vpos As Short, ByRef total_ico As Short, ByRef show_retour As type_var_show, ByRef l_panel As System.Windows.Forms.Panel, ByRef HScroll_liste As System.Windows.Forms.HScrollBar, ByRef liste_ico() As type_liste_ico)
        Dim i As Integer
        Dim _panel_new_icone_0() As System.Windows.Forms.PictureBox

        clear_liste_icones(l_panel)
        ' The panel is cleared first, so a total of zero or less leaves it empty.
        If total_ico <= 0 Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        On Error GoTo L0
        For i = 1 To total_ico

            ' ReDim without Preserve reallocates the local array on every pass, so the panel's
            ' Controls collection is what keeps the boxes alive.
            ReDim _panel_new_icone_0(i)

            _panel_new_icone_0(i) = New PictureBox
            _panel_new_icone_0(i).TabIndex = i
            _panel_new_icone_0(i).Left = (i - 1) * DecoupeGRI.LargeurEcran_Orig(36)
            ' Str adds a leading space for positive numbers, giving names like "Icone 3". The
            ' click handlers match on this Name, so each name must be unique within the panel.
            _panel_new_icone_0(i).Name = "Icone" & Str(i)
            _panel_new_icone_0(i).Top = Val(_panel_icone_0.Top)
            _panel_new_icone_0(i).SizeMode = PictureBoxSizeMode.AutoSize
            _panel_new_icone_0(i).Enabled = True
            _panel_new_icone_0(i).Visible = True
            _panel_new_icone_0(i).ContextMenuStrip = ContextMenuStrip_objet
            ' The panel named "panel_liste" gets the _panel_icone_0 handlers, and any other panel
            ' gets the _panel_new_icone_0 handlers.
            If l_panel.Name = "panel_liste" Then
                AddHandler _panel_new_icone_0(i).MouseEnter, AddressOf _panel_icone_0_MouseEnter
                AddHandler _panel_new_icone_0(i).MouseLeave, AddressOf _panel_icone_0_MouseLeave
                AddHandler _panel_new_icone_0(i).DoubleClick, AddressOf _panel_icone_0_DoubleClick
                AddHandler _panel_new_icone_0(i).Click, AddressOf _panel_icone_0_Click
                AddHandler _panel_new_icone_0(i).LostFocus, AddressOf _panel_icone_0_LostFocus
                AddHandler _panel_new_icone_0(i).PreviewKeyDown, AddressOf _panel_icone_0_PreviewKeyDown
            Else
                AddHandler _panel_new_icone_0(i).MouseEnter, AddressOf _panel_new_icone_0_MouseEnter
                AddHandler _panel_new_icone_0(i).MouseLeave, AddressOf _panel_new_icone_0_MouseLeave
                AddHandler _panel_new_icone_0(i).DoubleClick, AddressOf _panel_new_icone_0_DoubleClick
                AddHandler _panel_new_icone_0(i).Click, AddressOf _panel_new_icone_0_Click
                AddHandler _panel_new_icone_0(i).LostFocus, AddressOf _panel_new_icone_0_LostFocus
                AddHandler _panel_new_icone_0(i).PreviewKeyDown, AddressOf _panel_new_icone_0_PreviewKeyDown
            End If
            vio = liste_ico(i - 1).fichier_icone
            If My.Computer.FileSystem.FileExists(vio) Then
                ' Takes the file's first icon (index 0) and keeps its handle in the list entry. A
                ' missing file shows the _28 resource image instead.
                liste_ico(i - 1).extract_icone = ExtractIcon(0, (vio), 0)

                _panel_new_icone_0(i).Image = System.Drawing.Bitmap.FromHicon(New System.IntPtr(liste_ico(i - 1).extract_icone))
            Else
                _panel_new_icone_0(i).Image = My.Resources._28
            End If
            _panel_new_icone_0(i).Tag = i - 1
            _panel_new_icone_0(i).Parent = l_panel

        Next i


        ' Errors inside the loop resume at the next statement, so one bad entry does not stop the
        ' remaining boxes or this final resize.
        rezize_panel_ico(l_panel)

        Cursor.Current = Cursors.Default

        Exit Sub
L0:
        Resume Next
    End Sub

    Private Sub _panel_new_icone_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _panel_new_icone_0.Click


        Dim x As System.Windows.Forms.Control
        ' Focuses the panel control with the sender's name, which makes the GotFocus handler
        ' highlight it.
        For Each x In panel_new_liste.Controls
            If x.Name = sender.name Then
                x.Focus()
                Exit For
            End If
        Next x


    End Sub

	Private Sub _panel_new_icone_0_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _panel_new_icone_0.DoubleClick
        Dim indexx As Short
        Dim repertoire, fic_doc, fic_exe As String
		Dim ctrl As System.Windows.Forms.Control
		
		
        ' Reads the clicked box's Tag to get its index into liste_ico_new; indexx stays 0 if no
        ' name matches.
        For Each ctrl In panel_new_liste.Controls
            If ctrl.Name = sender.name Then
                indexx = ctrl.Tag
                Exit For
            End If
        Next ctrl


        Cursor.Current = Cursors.WaitCursor
        repertoire = ""
        fic_doc = liste_ico_new(indexx).fichier_doc
        fic_exe = liste_ico_new(indexx).fichier_exe

        On Error GoTo L0
        ' With no program set, the user is asked whether to go on, with No as the default button;
        ' No stops here.
        If fic_exe = "" Then


            g_MSG_titre = FlashScreen.ChargerRessource(131)
            g_MSG1 = FlashScreen.ChargerRessource(132)
            DgDef = vbYesNo + vbExclamation + vbDefaultButton2
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)

            If Response = vbNo Then
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        End If

        ' When Dir finds no file at fic_doc, " /i" and the INI path are appended to it as extra
        ' arguments.
        If Dir(fic_doc) = "" Then
            repertoire = " /i" & Filenameini
            fic_doc = fic_doc & repertoire
        End If
        executefichier(fic_exe, fic_doc, Val(Me.Handle.ToInt32))
        Cursor.Current = Cursors.Default
        Exit Sub
L0:
        Cursor.Current = Cursors.Default

        ' Error 53 is Visual Basic's file-not-found error and gets its own message. Any other
        ' error shows a message whose title includes the error number.
        Select Case Err.Number
            Case 53

                g_MSG_titre = FlashScreen.ChargerRessource(103)
                g_MSG1 = FlashScreen.ChargerRessource(133)
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)

            Case Else

                g_MSG_titre = FlashScreen.ChargerRessource(110, Str(Err.Number))
                g_MSG1 = FlashScreen.ChargerRessource(134)
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)

        End Select

    End Sub

    Private Sub _panel_new_icone_0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _panel_new_icone_0.GotFocus

        ' Highlights whichever control is active when an icon gains focus; LostFocus below
        ' restores the panel's background color.
        Me.ActiveControl.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.MenuHighlight)

    End Sub

    Private Sub _panel_new_icone_0_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _panel_new_icone_0.LostFocus

        Dim x As System.Windows.Forms.Control
        ' Finds the control by the sender's name and gives it the panel's own background color,
        ' undoing the GotFocus highlight.
        For Each x In panel_new_liste.Controls
            If x.Name = sender.name Then
                x.BackColor = panel_new_liste.BackColor

                Exit For
            End If
        Next x

    End Sub

End Class
