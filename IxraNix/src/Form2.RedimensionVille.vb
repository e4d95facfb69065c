' Event handlers and helpers for one form: the two "suite" buttons, resizing of the layout panels
' and grid columns, the option buttons that show or hide the note and date fields, the city combo
' box with its postal-code lookup through CP_VILLE, and marking the focused list view row when the
' list loses focus. Several handlers share state kept outside this code. TLP0.Tag caches the last
' client size. The enresize and inloadform2 flags suppress resize work. A non-zero width on TLP0
' column 3 makes the city and Combomedtrait handlers skip their usual work. ville_DropDown must
' run before ville_SelectedIndexChanged for the postal-code lookup to happen.
Imports System.Reflection
Partial Friend Class Form2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' A right click only opens Formparamprop as a dialog and returns. A left click runs an
    ''' optional save, then a cancel, then minute2(1), then a screen reload. The button is disabled
    ''' while this sequence runs, with a wait cursor, and re-enabled at the end.
    ''' </summary>
    Private Sub _Bt_suite_0_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _Bt_suite_0.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Formparamprop.ShowDialog()
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        _Bt_suite_0.Enabled = False
        Dim car As String
        ' Only the first character of the returned action string is tested. For example, "1…"
        ' saves first and "0…" does not. An empty string gives an empty Mid result, so nothing is
        ' saved.
        car = load_btsuite_action(1)
        If Mid(car, 1, 1) = "1" Then
            If BTenregistrer2.Enabled = True Then
                ' The save is only triggered when BTenregistrer2 is enabled, so a left click never
                ' forces a save the form has not allowed.
                BTenregistrer2.PerformClick()
            End If
        End If
        ' The cancel click comes after the possible save, so any save has finished before
        ' BTannuler's handler runs. It is clicked whether or not a save happened.
        Call BTannuler.PerformClick()
        Dim nof As Short
        nof = 1
        ' minute2 receives a local Short variable set to 1 rather than a literal.
        Call minute2(nof)
        Call load_btsuite_ecran(1)
        _Bt_suite_0.Enabled = True
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' The right click behaves as in _Bt_suite_0. A left click only reloads screen 1 through
    ''' load_btsuite_ecran, with no save, cancel or minute2 step.
    ''' </summary>
    Private Sub _Bt_suite_1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _Bt_suite_1.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Formparamprop.ShowDialog()
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        _Bt_suite_1.Enabled = False
        Call load_btsuite_ecran(1)
        _Bt_suite_1.Enabled = True
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Lays out the form again only when the client size has really changed, and skips the work
    ''' while the MDI parent or this form is minimized. The list view is disabled while this form is
    ''' minimized and enabled again on the next resize event that finds the form not minimized.
    ''' </summary>
    Private Sub TLP0_Resize(sender As Object, e As EventArgs) Handles TLP0.Resize
        If MDIForm1.WindowState = FormWindowState.Minimized Then
            ' Resetting the cached size to 0 while the parent is minimized means the size check
            ' below no longer matches after a restore, so the layout is recomputed then.
            TLP0.Tag = 0
            Exit Sub
        End If
        If Me.WindowState = FormWindowState.Minimized Then
            ListViewVirtualMode.Enabled = False
            Exit Sub
        Else
            ListViewVirtualMode.Enabled = True
        End If
        ' The enresize and inloadform2 flags let other code resize or load the form without
        ' triggering this layout pass.
        If enresize = True Then Exit Sub
        If inloadform2 Then Exit Sub
        ' The cache holds "height,width" as a string. For example, a client area 600 high and 800
        ' wide gives "600,800", and repeated events with that same size stop here.
        If Me.TLP0.Tag = CType(Me.ClientSize.Height, String) & "," & CType(Me.ClientSize.Width, String) Then
            Exit Sub
        End If
        Me.TLP0.Tag = CType(Me.ClientSize.Height, String) & "," & CType(Me.ClientSize.Width, String)
        ' Any of the four floating panels that is open is closed whenever the size really changes.
        If Panel_phone.Visible Then
            Panel_phone.Visible = False
        End If
        If Panel_liens.Visible Then
            Panel_liens.Visible = False
        End If
        If Panel_Free.Visible Then
            Panel_Free.Visible = False
        End If
        If Panel_identite.Visible Then
            Panel_identite.Visible = False
        End If
        TLP0.Tag = CType(Me.ClientSize.Height, String) & "," & CType(Me.ClientSize.Width, String)
        ' Layout is suspended around the font and column updates, so the table panel computes its
        ' layout once, at ResumeLayout, instead of after each change.
        Me.TLP0.SuspendLayout()
        Call Gere_Resize_police(Me, False)
        Call resize_col_ListViewVirtualMode()
        Me.TLP0.ResumeLayout()

    End Sub
    Private Sub SSCommand8_Click_1(sender As Object, e As EventArgs) Handles SSCommand8.Click
        Panel_Free.Visible = False
    End Sub
    ''' <summary>
    ''' Option buttons raise CheckedChanged both when they become checked and when they become
    ''' unchecked, and none of these handlers test Checked. So each runs on both transitions, and
    ''' each calls change() before setting the fields. This first option clears and hides both the
    ''' note and the date, together with their labels.
    ''' </summary>
    Private Sub _Option3_0_CheckedChanged(sender As Object, e As EventArgs) Handles _Option3_0.CheckedChanged
        change()
        notesitu.Text = ""
        datesitu.Text = ""
        notesitu.Visible = False
        datesitu.Visible = False
        Ldatesitu.Visible = False
        Label_autre_cas.Visible = False
        notesitu.Text = ""
        datesitu.Text = ""
        notesitu.Visible = False
        datesitu.Visible = False
        Ldatesitu.Visible = False
    End Sub
    ''' <summary>
    ''' Same result as the first option: the note and date are cleared and hidden, and
    ''' Label_autre_cas is hidden.
    ''' </summary>
    Private Sub _Option3_1_CheckedChanged(sender As Object, e As EventArgs) Handles _Option3_1.CheckedChanged
        change()
        notesitu.Text = ""
        datesitu.Text = ""
        notesitu.Visible = False
        datesitu.Visible = False
        Ldatesitu.Visible = False
        Label_autre_cas.Visible = False
    End Sub
    ''' <summary>
    ''' This option shows the date field and its label and hides and clears the note. The date text
    ''' is left as it was, so an earlier date is still shown.
    ''' </summary>
    Private Sub _Option3_2_CheckedChanged(sender As Object, e As EventArgs) Handles _Option3_2.CheckedChanged
        change()
        notesitu.Visible = False
        datesitu.Visible = True
        Ldatesitu.Visible = True
        notesitu.Text = ""
        Label_autre_cas.Visible = False

        notesitu.Visible = False
        datesitu.Visible = True
        Ldatesitu.Visible = True
        notesitu.Text = ""
    End Sub
    ''' <summary>
    ''' This choice clears and hides the note and the date: only the fifth one (other case) has a note.
    ''' </summary>
    Private Sub _Option3_3_CheckedChanged(sender As Object, e As EventArgs) Handles _Option3_3.CheckedChanged
        change()
        notesitu.Text = ""
        datesitu.Text = ""
        notesitu.Visible = False
        datesitu.Visible = False
        Ldatesitu.Visible = False
        Label_autre_cas.Visible = False
        datesitu.Visible = False
        Ldatesitu.Visible = False
        notesitu.Visible = False
        datesitu.Text = ""
    End Sub
    ''' <summary>
    ''' This option shows the note and Label_autre_cas and hides the date. Both texts are cleared,
    ''' so the note starts empty each time the option changes.
    ''' </summary>
    Private Sub _Option3_4_CheckedChanged(sender As Object, e As EventArgs) Handles _Option3_4.CheckedChanged
        change()
        datesitu.Visible = False
        Ldatesitu.Visible = False
        notesitu.Visible = True
        Label_autre_cas.Visible = True
        datesitu.Text = ""
        notesitu.Text = ""
        datesitu.Text = ""
        notesitu.Visible = True
        datesitu.Visible = False
        Ldatesitu.Visible = False
    End Sub
    ''' <summary>
    ''' Sets Tag to "R" on the combo with the given index (0 to 6) in Form4ord and then in Form3.
    ''' Any other index changes nothing. Each form has its own Try block, so an exception on the
    ''' first form does not stop the second, and exceptions are dropped without any report. Index is
    ''' ByRef but is never written.
    ''' </summary>
    Public Sub refreshform2ante(ByRef Index As Short)
        Try
            Select Case Index
                Case 0
                    Form4ord._Comboante_0.Tag = "R"
                Case 1
                    Form4ord._Comboante_1.Tag = "R"
                Case 2
                    Form4ord._Comboante_2.Tag = "R"
                Case 3
                    Form4ord._Comboante_3.Tag = "R"
                Case 4
                    Form4ord._Comboante_4.Tag = "R"
                Case 5
                    Form4ord._Comboante_5.Tag = "R"
                Case 6
                    Form4ord._Comboante_6.Tag = "R"
            End Select
        Catch ex As Exception

        End Try
        Try
            Select Case Index
                Case 0
                    Form3._Comboante_0.Tag = "R"
                Case 1
                    Form3._Comboante_1.Tag = "R"
                Case 2
                    Form3._Comboante_2.Tag = "R"
                Case 3
                    Form3._Comboante_3.Tag = "R"
                Case 4
                    Form3._Comboante_4.Tag = "R"
                Case 5
                    Form3._Comboante_5.Tag = "R"
                Case 6
                    Form3._Comboante_6.Tag = "R"
            End Select
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' DoubleBuffered is a protected property of Control, so it cannot be set from outside the
    ''' control. Each lookup therefore uses reflection with the Instance and NonPublic flags and
    ''' then sets the property to True on the form, the list views, the table layout panels,
    ''' panel_new_liste and Combomedtrait.
    ''' </summary>
    Private Sub sub_DoubleBuffered()
        Dim dgvType As Type = Me.GetType()
        ' Pas obligé de mettre DoubleBuffered dans le sélecteur de propriété, ni de le faire en lisant ! (progiciel ?)
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' GetProperty on the runtime type finds the inherited protected property. If a lookup
        ' returned Nothing, SetValue would throw a NullReferenceException and the remaining
        ' controls would not be set.
        pi.SetValue(Me, True, Nothing)

        ' Each control is looked up through its own runtime type, so a control of a derived type
        ' still resolves the property it inherits.
        Dim dgvType_ListViewVirtualMode As Type = Me.ListViewVirtualMode.GetType()
        ' Pas obligé de mettre DoubleBuffered dans le sélecteur de propriété, ni de le faire en lisant ! (progiciel ?)
        Dim pi_ListViewVirtualMode As PropertyInfo = dgvType_ListViewVirtualMode.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_ListViewVirtualMode.SetValue(Me.ListViewVirtualMode, True, Nothing)
        Dim dgvType_TLP0 As Type = Me.TLP0.GetType()
        Dim pi_TLP0 As PropertyInfo = dgvType_TLP0.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0.SetValue(Me.TLP0, True, Nothing)
        Dim dgvType_TLP0_1 As Type = Me.TLP0_1.GetType()
        Dim pi_TLP0_1 As PropertyInfo = dgvType_TLP0_1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_1.SetValue(Me.TLP0_1, True, Nothing)

        Dim dgvType_TLP0_1_1 As Type = Me.TLP0_1_1.GetType()
        Dim pi_TLP0_1_1 As PropertyInfo = dgvType_TLP0_1_1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_1_1.SetValue(Me.TLP0_1_1, True, Nothing)
        Dim dgvType_TLP0_1_2 As Type = Me.TLP0_1_2.GetType()
        Dim pi_TLPO_1_2 As PropertyInfo = dgvType_TLP0_1_2.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLPO_1_2.SetValue(Me.TLP0_1_2, True, Nothing)
        Dim dgvType_TLP0_1_3 As Type = Me.TLP0_1_3.GetType()
        Dim pi_TLPO_1_3 As PropertyInfo = dgvType_TLP0_1_3.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLPO_1_3.SetValue(Me.TLP0_1_3, True, Nothing)
        Dim dgvType_TLP0_2 As Type = Me.TLP0_2.GetType()
        Dim pi_TLP0_2 As PropertyInfo = dgvType_TLP0_2.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_2.SetValue(Me.TLP0_2, True, Nothing)
        Dim dgvType_TLP0_2_0 As Type = Me.TLP0_2_0.GetType()
        Dim pi_TLP0_2_0 As PropertyInfo = dgvType_TLP0_2_0.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_2_0.SetValue(Me.TLP0_2_0, True, Nothing)
        Dim dgvType_TLP0_2_1 As Type = Me.TLP0_2_1.GetType()
        Dim pi_TLP0_2_1 As PropertyInfo = dgvType_TLP0_2_1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_2_1.SetValue(Me.TLP0_2_1, True, Nothing)
        Dim dgvType_TLP0_2_2 As Type = Me.TLP0_2_2.GetType()
        Dim pi_TLP0_2_2 As PropertyInfo = dgvType_TLP0_2_2.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_2_2.SetValue(Me.TLP0_2_2, True, Nothing)
        Dim dgvType_TLP0_2_3 As Type = Me.TLP0_2_3.GetType()
        Dim pi_TLP0_2_3 As PropertyInfo = dgvType_TLP0_2_3.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_2_3.SetValue(Me.TLP0_2_3, True, Nothing)
        Dim dgvType_TLP0_2_3_Panel1 As Type = Me.TLP0_2_3_Panel1.GetType()
        Dim pi_TLP0_2_3_Panel1 As PropertyInfo = dgvType_TLP0_2_3_Panel1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_2_3_Panel1.SetValue(Me.TLP0_2_3_Panel1, True, Nothing)
        Dim dgvType_TLP0_3 As Type = Me.TLP0_3.GetType()
        Dim pi_TLP0_3 As PropertyInfo = dgvType_TLP0_3.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_3.SetValue(Me.TLP0_3, True, Nothing)
        Dim dgvType_TLP0_4 As Type = Me.TLP0_4.GetType()
        Dim pi_TLP0_4 As PropertyInfo = dgvType_TLP0_4.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_4.SetValue(Me.TLP0_4, True, Nothing)
        Dim dgvType_TLP0_4_1 As Type = Me.TLP0_4_1.GetType()
        Dim pi_TLP0_4_1 As PropertyInfo = dgvType_TLP0_4_1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_4_1.SetValue(Me.TLP0_4_1, True, Nothing)
        Dim dgvType_TLP0_4_2 As Type = Me.TLP0_4_2.GetType()
        Dim pi_TLP0_4_2 As PropertyInfo = dgvType_TLP0_4_2.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_4_2.SetValue(Me.TLP0_4_2, True, Nothing)
        Dim dgvType_TLP0_4_3 As Type = Me.TLP0_4_3.GetType()
        Dim pi_TLP0_4_3 As PropertyInfo = dgvType_TLP0_4_3.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_4_3.SetValue(Me.TLP0_4_3, True, Nothing)
        Dim dgvType_TLP0_4_4 As Type = Me.TLP0_4_4.GetType()
        Dim pi_TLP0_4_4 As PropertyInfo = dgvType_TLP0_4_4.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_4_4.SetValue(Me.TLP0_4_4, True, Nothing)
        Dim dgvType_TLP0_4_5 As Type = Me.TLP0_4_5.GetType()
        Dim pi_TLP0_4_5 As PropertyInfo = dgvType_TLP0_4_5.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_4_5.SetValue(Me.TLP0_4_5, True, Nothing)
        Dim dgvType_TLP0_4_6 As Type = Me.TLP0_4_6.GetType()
        Dim pi_TLP0_4_6 As PropertyInfo = dgvType_TLP0_4_6.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP0_4_6.SetValue(Me.TLP0_4_6, True, Nothing)
        Dim dgvType_TLP As Type = Me.TLP.GetType()
        Dim pi_TLP As PropertyInfo = dgvType_TLP.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_TLP.SetValue(Me.TLP, True, Nothing)
        Dim dgvType_TLP_Ante As Type = Me.TLP_Ante.GetType()
        Dim pi_LTP_Ante As PropertyInfo = dgvType_TLP_Ante.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_Ante.SetValue(Me.TLP_Ante, True, Nothing)
        Dim dgvType_TLP_Ante_1 As Type = Me.TLP_Ante_1.GetType()
        Dim pi_LTP_Ante_1 As PropertyInfo = dgvType_TLP_Ante_1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_Ante_1.SetValue(Me.TLP_Ante_1, True, Nothing)
        Dim dgvType_TLP_Assu As Type = Me.TLP_Assu.GetType()
        Dim pi_LTP_Assu As PropertyInfo = dgvType_TLP_Assu.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_Assu.SetValue(Me.TLP_Assu, True, Nothing)
        Dim dgvType_TLP_dnaiss As Type = Me.TLP_dnaiss.GetType()
        Dim pi_LTP_dnaiss As PropertyInfo = dgvType_TLP_dnaiss.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_dnaiss.SetValue(Me.TLP_dnaiss, True, Nothing)
        Dim dgvType_TLP_free1 As Type = Me.TLP_free1.GetType()
        Dim pi_LTP_free1 As PropertyInfo = dgvType_TLP_free1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_free1.SetValue(Me.TLP_free1, True, Nothing)
        Dim dgvType_TLP_free2 As Type = Me.TLP_free2.GetType()
        Dim pi_LTP_free2 As PropertyInfo = dgvType_TLP_free2.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_free2.SetValue(Me.TLP_free2, True, Nothing)
        Dim dgvType_TLP_free3 As Type = Me.TLP_free3.GetType()
        Dim pi_LTP_free3 As PropertyInfo = dgvType_TLP_free3.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_free3.SetValue(Me.TLP_free3, True, Nothing)
        Dim dgvType_TLP_free4 As Type = Me.TLP_free4.GetType()
        Dim pi_LTP_free4 As PropertyInfo = dgvType_TLP_free4.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_free4.SetValue(Me.TLP_free4, True, Nothing)
        Dim dgvType_TLP_info As Type = Me.TLP_info.GetType()
        Dim pi_LTP_info As PropertyInfo = dgvType_TLP_info.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_info.SetValue(Me.TLP_info, True, Nothing)
        Dim dgvType_TLP_lien1 As Type = Me.TLP_lien1.GetType()
        Dim pi_LTP_lien1 As PropertyInfo = dgvType_TLP_lien1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_lien1.SetValue(Me.TLP_lien1, True, Nothing)
        Dim dgvType_TLP_prat_assos As Type = Me.TLP_prat_assos.GetType()
        Dim pi_LTP_prat_assos As PropertyInfo = dgvType_TLP_prat_assos.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_prat_assos.SetValue(Me.TLP_prat_assos, True, Nothing)
        Dim dgvType_TLP_sex As Type = Me.TLP_sex.GetType()
        Dim pi_LTP_sex As PropertyInfo = dgvType_TLP_sex.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_sex.SetValue(Me.TLP_sex, True, Nothing)
        Dim dgvType_TLP_TLD As Type = Me.TLP_TLD.GetType()
        Dim pi_LTP_TLD As PropertyInfo = dgvType_TLP_TLD.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_TLD.SetValue(Me.TLP_TLD, True, Nothing)
        Dim dgvType_TLP_TLD_1 As Type = Me.TLP_TLD_1.GetType()
        Dim pi_LTP_TLD_1 As PropertyInfo = dgvType_TLP_TLD_1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_TLD_1.SetValue(Me.TLP_TLD_1, True, Nothing)
        Dim dgvType_TLP_TLD_2 As Type = Me.TLP_TLD_2.GetType()
        Dim pi_LTP_TLD_2 As PropertyInfo = dgvType_TLP_TLD_2.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_LTP_TLD_2.SetValue(Me.TLP_TLD_2, True, Nothing)
        Dim dgvType_panel_new_liste As Type = Me.panel_new_liste.GetType()
        Dim pi_panel_new_liste As PropertyInfo = dgvType_panel_new_liste.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_panel_new_liste.SetValue(Me.panel_new_liste, True, Nothing)
        Dim dgvType_ListViewVirtualMode1 As Type = Me.ListViewVirtualMode.GetType()
        Dim pi_ListViewVirtualMode1 As PropertyInfo = dgvType_ListViewVirtualMode1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_ListViewVirtualMode1.SetValue(Me.ListViewVirtualMode, True, Nothing)
        Dim dgvType_ListView1 As Type = Me.ListView1.GetType()
        Dim pi_ListView1 As PropertyInfo = dgvType_ListView1.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_ListView1.SetValue(Me.ListView1, True, Nothing)
        Dim dgvType_Combomedtrait As Type = Me.Combomedtrait.GetType()
        Dim pi_Combomedtrait As PropertyInfo = dgvType_Combomedtrait.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi_Combomedtrait.SetValue(Me.Combomedtrait, True, Nothing)
    End Sub
    ''' <summary>
    ''' Restores the two Combomedtrait-related columns of TLP_prat_assos to 100 and 17 when the
    ''' combo loses focus. Whether these are pixels or percentages depends on each ColumnStyle's
    ''' SizeType, which is set elsewhere.
    ''' </summary>
    Private Sub Combomedtrait_Leave(sender As Object, e As EventArgs) Handles Combomedtrait.Leave
        TLP_prat_assos.ColumnStyles.Item(1).Width = 100
        TLP_prat_assos.ColumnStyles.Item(2).Width = 17
    End Sub
    ''' <summary>
    ''' When the gauge is visible and its value has reached listViewCacheSize, it is reset to 0, so
    ''' the progress starts over. For example, with a cache size of 100, a value of 100 goes back to
    ''' 0.
    ''' </summary>
    Private Sub gauge1_Invalidated(sender As Object, e As InvalidateEventArgs) Handles gauge1.Invalidated
        If gauge1.Visible Then
            If gauge1.Value = listViewCacheSize Then
                gauge1.Value = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shares the grid width among four columns by fixed divisors. For a width of 840, CInt gives
    ''' 336, 162 (from 161.5), 227 and 100, which total 825, so about 2% of the width is left
    ''' unused.
    ''' </summary>
    Private Sub Grid2_Resize(sender As Object, e As EventArgs) Handles Grid2.Resize
        If enresize Then Exit Sub
        ' Skipped while enresize is set or while the form is hidden, so column widths are only
        ' computed for a visible grid.
        If Not Me.Visible Then Exit Sub
        Grid2.Columns.Item(0).Width = CInt(Grid2.Width / 2.5)
        Grid2.Columns.Item(1).Width = CInt(Grid2.Width / 5.2)
        Grid2.Columns.Item(2).Width = CInt(Grid2.Width / 3.7)
        Grid2.Columns.Item(3).Width = CInt(Grid2.Width / 8.4)
    End Sub
    Private Sub nom_Resize(sender As Object, e As EventArgs) Handles nom.Resize
    End Sub
    Private Sub Combopro_Resize(sender As Object, e As EventArgs) Handles Combopro.Resize
    End Sub
    ''' <summary>
    ''' Passes focus from the panel to the recherche field, so focusing the panel puts the caret in
    ''' the search box. The next handler does the same for recherche2.
    ''' </summary>
    Private Sub Panel_recherche_GotFocus(sender As Object, e As EventArgs)
        recherche.Focus()
    End Sub
    Private Sub Panel_recherche2_GotFocus(sender As Object, e As EventArgs)
        recherche2.Focus()
    End Sub
    ''' <summary>
    ''' Keeps nom exactly as tall as ranggem.
    ''' </summary>
    Private Sub ranggem_Resize(sender As Object, e As EventArgs) Handles ranggem.Resize
        nom.Height = ranggem.Height
    End Sub
    ''' <summary>
    ''' The panel gets a single-line border only when it is taller than 20 pixels. A height of 21
    ''' shows the border, and 20 or less removes it. Nothing changes while the form is minimized.
    ''' </summary>
    Private Sub panel_new_liste_Resize(sender As Object, e As EventArgs) Handles panel_new_liste.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If panel_new_liste.Height > 20 Then
            bordure_panel_new_liste(BorderStyle.FixedSingle)
        Else
            bordure_panel_new_liste(BorderStyle.None)
        End If
    End Sub
    ''' <summary>
    ''' Switches a panel of icons between a fixed height of 55 and auto-size with a base height of
    ''' 38. The width needed is the first control's width times (Count − 1), plus 4 pixels each. For
    ''' example, 5 controls 32 wide need 32×4 + 4×4 = 144, so a panel 140 wide goes to the fixed
    ''' height. Panels with fewer than two controls are left unchanged.
    ''' </summary>
    Private Sub rezize_panel_ico(ByVal l_panel As Panel)
        If l_panel.Controls.Count > 1 Then
            If l_panel.Width < (l_panel.Controls(0).Width * (l_panel.Controls.Count - 1) + (l_panel.Controls.Count - 1) * 4) Then
                ' The AutoSize tests make the sizes change only when the state flips, so repeated
                ' calls do not reset the heights each time.
                If l_panel.AutoSize Then
                    l_panel.AutoSize = False
                    l_panel.Height = 55
                End If
                Exit Sub
            End If
            If l_panel.AutoSize = False Then
                l_panel.Height = 38
                l_panel.AutoSize = True
                l_panel.AutoSizeMode = AutoSizeMode.GrowAndShrink
                l_panel.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps SSCommandplus 2 pixels taller than the city field. The next handler does the same for
    ''' SSCommand6 and telp.
    ''' </summary>
    Private Sub ville_Resize(sender As Object, e As EventArgs) Handles ville.Resize
        SSCommandplus.Height = ville.Height + 2
    End Sub
    Private Sub telp_Resize(sender As Object, e As EventArgs) Handles telp.Resize
        SSCommand6.Height = telp.Height + 2
    End Sub
    Private Sub DnaissTP_ValueChanged(sender As Object, e As EventArgs) Handles DnaissTP.ValueChanged
        change()
    End Sub
    Private Sub DnaissTP_MouseLeave(sender As Object, e As EventArgs) Handles DnaissTP.MouseLeave
        Check_Mode_Modif()
    End Sub
    ''' <summary>
    ''' The city only marks the record as changed while TLP0 column 3 is collapsed to width 0.
    ''' ville_Leave and Combomedtrait_DropDownClosed test the same column.
    ''' </summary>
    Private Sub ville_TextChanged(sender As Object, e As EventArgs) Handles ville.TextChanged
        If TLP0.ColumnStyles(3).Width <> 0 Then Exit Sub
        change()
    End Sub
    ''' <summary>
    ''' The postal-code lookup runs only when ville_DropDown has set cbocp, so index changes made
    ''' when no dropdown was opened skip it. The flag is cleared before the CP_VILLE calls, so any
    ''' SelectedIndexChanged they raise does not run the lookup again.
    ''' </summary>
    Private Sub ville_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ville.SelectedIndexChanged
        change()
        If CP_VILLE.cbocp Then
            CP_VILLE.cbocp = False
            ' The postal code is searched from the city only when CP does not hold exactly five
            ' characters. For example, an empty CP or "1234" triggers the search, and a
            ' five-character code is kept. The city is then positioned in both cases.
            If Len(CP.Text) <> 5 Then
                CP_VILLE.rechercher_cp(CP, ville, Declaration.varpathcdb)
            End If
            CP_VILLE.positionner_ville(CP, ville, Declaration.varpathcdb)
        End If
    End Sub
    Private Sub ville_DropDown(sender As Object, e As EventArgs) Handles ville.DropDown
        ' Setting cbocp here is what allows ville_SelectedIndexChanged to run the postal-code
        ' lookup after the user picks an item. The list height is set from the MDI parent's height
        ' and the mouse's vertical position.
        CP_VILLE.cbocp = True
        Call HeightDropDownCombo(ville, MDIForm1.Height, MousePosition.Y)
    End Sub
    Private Sub ville_Enter(sender As Object, e As EventArgs) Handles ville.Enter
        Check_Mode_Modif()
    End Sub
    ''' <summary>
    ''' The key code is copied into a Short and passed to del_cpville together with the postal code
    ''' and city fields, and the record is marked as changed after every key press.
    ''' </summary>
    Private Sub ville_KeyDown(sender As Object, e As KeyEventArgs) Handles ville.KeyDown
        Dim KeyCode As Short
        Dim Shift As Short
        KeyCode = e.KeyCode
        Shift = e.KeyData \ &H10000
        Call CP_VILLE.del_cpville(KeyCode, CP, ville, Declaration.varpathcdb)
        change()
    End Sub
    Private Sub ville_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ville.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)
        ' A typed double quote (34) is replaced by an apostrophe (39), so the city text never
        ' contains a double quote. Only a NUL character is marked as handled.
        If KeyAscii = 34 Then KeyAscii = 39
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Runs only while TLP0 column 3 is collapsed. The city text goes through majtext and is cut to
    ''' 50 characters, so a 60-character name keeps its first 50. A non-empty city is saved with its
    ''' postal code, and focus then moves to SSCommandplus.
    ''' </summary>
    Private Sub ville_Leave(sender As Object, e As EventArgs) Handles ville.Leave
        If TLP0.ColumnStyles(3).Width <> 0 Then Exit Sub
        ville.Text = majtext(ville.Text)
        If Len(ville.Text) > 50 Then ville.Text = Strings.Left(ville.Text, 50)
        If ville.Text <> "" Then
            Call CP_VILLE.save_cpville(CP, ville, Declaration.varpathcdb)
        End If
        SSCommandplus.Focus()
        SSCommandplus.Select()
    End Sub

    ''' <summary>
    ''' Saves the focused row's fore colors, back color and index into my_Row_color, then paints the
    ''' row white on HotTrack, so the row stays marked after the list loses focus. This happens only
    ''' when vload is 0. A row already on HotTrack is skipped, so the saved colors are never
    ''' overwritten by the highlight colors.
    ''' </summary>
    Private Sub ListViewVirtualMode_LostFocus(sender As Object, e As EventArgs) Handles ListViewVirtualMode.LostFocus
        l_KeyUp = False
        Try
            If ListViewVirtualMode.FocusedItem Is Nothing Then
                Exit Sub
            End If
            If vload = 0 Then
                x = ListViewVirtualMode.FocusedItem.Index
                If ListViewVirtualMode.Items.Item(x).BackColor = SystemColors.HotTrack Then Exit Sub

                ' Sub-items 1 to 5 are read, so each row needs at least six columns. A shorter row
                ' throws, and the catch drops the error without any report, leaving my_Row_color
                ' partly updated. Only the item's back color is saved, not the sub-items' back
                ' colors.
                my_Row_color.forecolor1 = ListViewVirtualMode.Items.Item(x).ForeColor
                my_Row_color.forecolor2 = ListViewVirtualMode.Items.Item(x).SubItems.Item(1).ForeColor
                my_Row_color.forecolor3 = ListViewVirtualMode.Items.Item(x).SubItems.Item(2).ForeColor
                my_Row_color.forecolor4 = ListViewVirtualMode.Items.Item(x).SubItems.Item(3).ForeColor
                my_Row_color.forecolor5 = ListViewVirtualMode.Items.Item(x).SubItems.Item(4).ForeColor
                my_Row_color.forecolor6 = ListViewVirtualMode.Items.Item(x).SubItems.Item(5).ForeColor
                my_Row_color.backcolor = ListViewVirtualMode.Items.Item(x).BackColor
                my_Row_color.index = x

                If ListViewVirtualMode.Items.Item(x).BackColor <> SystemColors.HotTrack Then
                    ListViewVirtualMode.Items.Item(x).ForeColor = Color.White
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(1).ForeColor = Color.White
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(2).ForeColor = Color.White
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(3).ForeColor = Color.White
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(4).ForeColor = Color.White
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(5).ForeColor = Color.White

                    ListViewVirtualMode.Items.Item(x).BackColor = SystemColors.HotTrack
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(1).BackColor = SystemColors.HotTrack
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(2).BackColor = SystemColors.HotTrack
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(3).BackColor = SystemColors.HotTrack
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(4).BackColor = SystemColors.HotTrack
                    ListViewVirtualMode.Items.Item(x).SubItems.Item(5).BackColor = SystemColors.HotTrack
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When TLP0 column 3 is open, closing the list only runs Check_Mode_Modif. Otherwise the
    ''' TLP_prat_assos columns are given the same widths that Combomedtrait_Leave sets.
    ''' </summary>
    Private Sub Combomedtrait_DropDownClosed(sender As Object, e As EventArgs) Handles Combomedtrait.DropDownClosed
        If TLP0.ColumnStyles(3).Width <> 0 Then
            Call Check_Mode_Modif()
        Else
            TLP_prat_assos.ColumnStyles.Item(2).Width = 17
            TLP_prat_assos.ColumnStyles.Item(1).Width = 100
        End If

    End Sub

End Class
