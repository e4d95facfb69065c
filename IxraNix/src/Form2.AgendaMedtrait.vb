' Handles the patient form's agenda-day navigation, its list of treating doctors and its
' physiological measurements. The day buttons move the shared date g_agdate, clear the row
' highlight with Suppr_surbrillance, and then reload the virtual list through LVVM_loadList and
' LVVM_Affiche_Fiche. The context menu edits the rows of ListView1, and savemedtrait writes those
' rows back to the medtraitant table by deleting and then re-adding them. The measurement boxes
' filter keystrokes, recompute IMC, clearance, DFG and Lorentz values, stamp today's date in the
' matching _textinf2_ box, and call change().
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports adodb
Imports Teleservices


Partial Friend Class Form2
    Inherits System.Windows.Forms.Form



	Private Sub _ssCommand4_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ssCommand4_1.Click
		' Error 5 is skipped and execution resumes at the next line; any other error shows its
		' number and then ends the whole application with End.
		On Error GoTo affichefic_err
        ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "rechercher", True)

		MDIForm1._menuecran_8.Enabled = True
		If bt_requete.Tag <> "" Then
			bt_requete.Enabled = True
			Bt_requetesmall.Enabled = True
		End If
		Choix_row_TLP0_4((True), (True), (False), (False), (True), (True), (True))
        g_order_by = ""
        ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale,cocher,decocher,fichec,listecocher,recherche", True)

        ListViewVirtualMode.Items.Clear()


		ListViewVirtualMode.Visible = False
		ListViewVirtualMode.HideSelection = True
		BTnouveau.Enabled = True
		g_listeag = False
		' With g_SEGUR the list has a date-of-birth column, so varlistecol3 moves from column 2 to
		' column 3 and column 4 is hidden with width 0.
		If g_SEGUR = True Then
			ListViewVirtualMode.Columns(0).Text = "         Nom (N.Nais.[N.Ut])"

			ListViewVirtualMode.Columns(1).Text = "Prénom (Pr.1[Pr.Ut])"
			ListViewVirtualMode.Columns(2).Text = "Date de Naissance"
			ListViewVirtualMode.Columns(3).Text = varlistecol3
			If UCase(varlistecol3) = "R.D.V" Then
				' R.D.V layout: for a width of 840, column 0 gets 300 and column 1 gets 280, and
				' the remaining 260 is split into 130 for each of columns 2 and 3.
				ListViewVirtualMode.Columns(0).Width = ListViewVirtualMode.Width / 2.8
				ListViewVirtualMode.Columns(1).Width = ListViewVirtualMode.Width / 3
				ListViewVirtualMode.Columns(2).Width = (ListViewVirtualMode.Width - (ListViewVirtualMode.Columns(0).Width + ListViewVirtualMode.Columns(1).Width)) / 2
				ListViewVirtualMode.Columns(3).Width = (ListViewVirtualMode.Width - (ListViewVirtualMode.Columns(0).Width + ListViewVirtualMode.Columns(1).Width)) / 2
				ListViewVirtualMode.Columns(4).Width = 0
			Else
                ListViewVirtualMode.Columns(4).Width = 0
                ' Percentages of the client width add up to 100; a client width of 500 gives
                ' columns of 150, 150, 90 and 110.
                Dim mywidth = ListViewVirtualMode.ClientSize.Width
                ListViewVirtualMode.Columns(0).Width = (mywidth * 30) / 100
                ListViewVirtualMode.Columns(1).Width = (mywidth * 30) / 100
                ListViewVirtualMode.Columns(2).Width = (mywidth * 18) / 100
                ListViewVirtualMode.Columns(3).Width = (mywidth * 22) / 100

            End If
		Else
			ListViewVirtualMode.Columns(0).Text = "                 Nom"
			ListViewVirtualMode.Columns(1).Text = "Prénom"
			ListViewVirtualMode.Columns(2).Text = varlistecol3
			If UCase(varlistecol3) = "R.D.V" Then
				ListViewVirtualMode.Columns(0).Width = ListViewVirtualMode.Width / 3.1
				ListViewVirtualMode.Columns(1).Width = ListViewVirtualMode.Width / 3.5
				' Column 2 takes whatever width columns 0 and 1 leave, and column 3 is collapsed.
				ListViewVirtualMode.Columns(2).Width = ListViewVirtualMode.Width - (ListViewVirtualMode.Columns(0).Width + ListViewVirtualMode.Columns(1).Width)
				ListViewVirtualMode.Columns(3).Width = 0
			Else
				ListViewVirtualMode.Columns(0).Width = 150
				ListViewVirtualMode.Columns(1).Width = 120
				ListViewVirtualMode.Columns(2).Width = ListViewVirtualMode.Width - (ListViewVirtualMode.Columns(0).Width + ListViewVirtualMode.Columns(1).Width)
				ListViewVirtualMode.Columns(3).Width = 60
				ListViewVirtualMode.Columns(3).Text = varlistecol3
			End If
		End If

        resize_col_ListViewVirtualMode()


        ListViewVirtualMode.Visible = True

		vzap = 0
		Timer1.Interval = listViewCacheSize
        ' Setting Enabled to False and then True restarts the timer's countdown even if it was
        ' already running.
        Timer1.Enabled = False
        Timer1.Enabled = True
        Timer1.Tag = "**"
        vartimer = -1
		' The interval from listViewCacheSize is only in place for the restart; the tick period
		' that stays in effect afterwards is vtmpmovelist.
		Timer1.Interval = CInt((vtmpmovelist))
		Exit Sub

affichefic_err: 
		If Err.Number = 5 Then
			Resume Next
		Else
			MsgBox("Erreur n° " & Err.Number & vbCrLf & "Contacter votre revendeur.", MsgBoxStyle.OkOnly, "Attention")
			End
		End If
	End Sub


	Private Sub _SSCommand3_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSCommand3_1.Click
		' The label shows the long day name while its Tag keeps the short dd/MM/yy form of the
		' same day.
		Labelag.Text = majfirst(Now.ToString("dddd, d MMMM yyyy"))
		Labelag.Tag = Now.ToString("dd/MM/yy")
		g_agdate = Now
		' Dates are compared through dd/MM/yyyy strings, so the time of day is ignored. Today
		' takes _SSCommand3_1's colour, a past day takes _SSCommand3_0's and a future day takes
		' _SSCommand3_2's.
		If Convert.ToDateTime(g_agdate).ToString("dd/MM/yyyy") = Now.ToString("dd/MM/yyyy") Then
			Labelag.ForeColor = _SSCommand3_1.ForeColor
		Else
			If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), CDate(Convert.ToDateTime(g_agdate).ToString("dd/MM/yyyy"))) < 0 Then
				Labelag.ForeColor = _SSCommand3_0.ForeColor
			Else
				Labelag.ForeColor = _SSCommand3_2.ForeColor
			End If
		End If
        ' The highlight must be removed while my_Row_color.index still points at the old row; it
        ' is reset to 0 only after that.
        Suppr_surbrillance()
        my_Row_color.index = 0
        ListViewVirtualMode.VirtualListSize = 0
        Dim nul_where As String = ""
        Dim nul_txtstocklist As String = ""
        LVVM_loadList(nul_where, nul_txtstocklist)
		vzap = 0

		LVVM_Affiche_Fiche("0")
    End Sub

    ''' <summary>
    ''' Restores the saved fore and back colours of the row recorded in my_Row_color. It does
    ''' nothing in agenda-list mode (g_listeag) or while vload is not 0. It writes subitems 1 to 5,
    ''' so any exception, such as a row with fewer subitems or an index past the end, is swallowed
    ''' and can leave the row only partly restored.
    ''' </summary>
    Sub Suppr_surbrillance()
		If g_listeag Then Exit Sub
        Try

            If my_Row_color.index >= 0 And ListViewVirtualMode.Items.Count > 0 Then
                If vload = 0 Then
                    ListViewVirtualMode.Items(my_Row_color.index).ForeColor = my_Row_color.forecolor1
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(1).ForeColor = my_Row_color.forecolor2
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(2).ForeColor = my_Row_color.forecolor3
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(3).ForeColor = my_Row_color.forecolor4
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(4).ForeColor = my_Row_color.forecolor5
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(5).ForeColor = my_Row_color.forecolor6
                    ListViewVirtualMode.Items(my_Row_color.index).BackColor = my_Row_color.backcolor
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(1).BackColor = my_Row_color.backcolor
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(2).BackColor = my_Row_color.backcolor
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(3).BackColor = my_Row_color.backcolor
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(4).BackColor = my_Row_color.backcolor
                    ListViewVirtualMode.Items(my_Row_color.index).SubItems(5).BackColor = my_Row_color.backcolor

                End If
            End If
		Catch ex As Exception

        End Try

    End Sub

	Private Sub _SSCommand3_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSCommand3_0.Click
		' Subtracting 1 from the OLE Automation date moves back exactly one day and keeps the
		' time, e.g. 45000.5 becomes 44999.5. The label values are computed from the new day
		' before g_agdate itself is changed.
		Labelag.Text = majfirst(Convert.ToDateTime(DateTime.FromOADate(g_agdate.ToOADate - 1)).ToString("dddd, d MMMM yyyy"))
        Labelag.Tag = Convert.ToDateTime(DateTime.FromOADate(g_agdate.ToOADate - 1)).ToString("dd/MM/yy")
        ' Dropping myCache makes the reload fetch the earlier day's rows instead of reusing cached
        ' ones.
        myCache = Nothing
        g_agdate = DateTime.FromOADate(g_agdate.ToOADate - 1)
        If Convert.ToDateTime(g_agdate).ToString("dd/MM/yyyy") = Now.ToString("dd/MM/yyyy") Then
            Labelag.ForeColor = _SSCommand3_1.ForeColor
        Else
            If DateDiff(DateInterval.Day, CDate(Format(Now, "dd/MM/yyyy")), CDate(Convert.ToDateTime(g_agdate).ToString("dd/MM/yyyy"))) < 0 Then
                Labelag.ForeColor = _SSCommand3_0.ForeColor
            Else
                Labelag.ForeColor = _SSCommand3_2.ForeColor
            End If
        End If
        Suppr_surbrillance()
        Dim nul_where As String = ""
        Dim nul_txtstocklist As String = ""
        LVVM_loadList(nul_where, nul_txtstocklist)
        vzap = 0
        LVVM_Affiche_Fiche("0")

    End Sub

	''' <summary>
	''' Replaces the stored treating-doctor rows of patient identgene with the current contents of
	''' ListView1. Every existing row is deleted first, each in its own committed transaction, and
	''' then one row is added per list item. A failure part way therefore leaves the earlier
	''' deletions and additions committed. An empty list leaves the patient with no rows.
	''' </summary>
	Sub savemedtrait()
		Dim i As Object
        Msg = "select * from medtraitant where medtraitant.identgene = " & identgene
        mycombomedtrait = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not (mycombomedtrait.BOF And mycombomedtrait.EOF) Then
            mycombomedtrait.MoveFirst()
            Do While Not mycombomedtrait.EOF
                UpgradeSupport.DAODBEngine_definst.BeginTrans()

                mycombomedtrait.Delete()
                UpgradeSupport.DAODBEngine_definst.CommitTrans()

                mycombomedtrait.MoveNext()

            Loop
        End If

        ' The deletions are already committed here, so an empty list ends with nothing stored for
        ' this patient.
        If ListView1.Items.Count = 0 Then
            mycombomedtrait.Close()
            Exit Sub
        End If


        If mycombomedtrait.EOF = False Then
            mycombomedtrait.MoveFirst()
        End If

        For i = 0 To ListView1.Items.Count - 1
            UpgradeSupport.DAODBEngine_definst.BeginTrans()
            mycombomedtrait.AddNew()
            mycombomedtrait.Fields("identgene").Value = identgene

			' A blank subitem 2 leaves identconfrere unset on the new row.
			If Trim(ListView1.Items.Item(i).SubItems(2).Text) <> "" Then
				mycombomedtrait.Fields("identconfrere").Value = ListView1.Items.Item(i).SubItems(2).Text

			End If
			' The row's text colour is stored as an OLE colour integer, which is the colour chosen
			' through the "Couleur..." menu item.
			mycombomedtrait.Fields("color").Value = ColorTranslator.ToOle(ListView1.Items.Item(i).ForeColor)

			' A pink background is how the "Médecin traitant" menu item marks a row, and it is
			' stored as convention "TRT".
			If ListView1.Items.Item(i).backcolor = Color.Pink Then
				mycombomedtrait.Fields("convention").Value = "TRT"
			Else
				mycombomedtrait.Fields("convention").Value = ""
			End If
			mycombomedtrait.Update()
			UpgradeSupport.DAODBEngine_definst.CommitTrans()
		Next 
		mycombomedtrait.Close()

	End Sub

    Private Sub ContextMenuStrip_medtrait_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip_medtrait.ItemClicked
        ' Leave when the list is empty or has no focused item, because the branches below index through FocusedItem.
        If ListView1.Items.Count = 0 OrElse ListView1.FocusedItem Is Nothing Then Exit Sub
        Select Case e.ClickedItem.Text
            Case "Modifier"
                ' Edits reuse the list's double-click handler.
                ListView1_DoubleClick("", EventArgs.Empty)
            Case "Supprimer"
                ListView1.Items.RemoveAt(ListView1.FocusedItem.Index)
            Case "Couleur..."
                If MDIForm1.CMDialog1Color.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' Only the fore colour changes; savemedtrait later stores that colour.
                    ListView1.Items.Item(ListView1.FocusedItem.Index).ForeColor = MDIForm1.CMDialog1Color.Color
                End If


            Case "Médecin traitant"
                ' Toggles the pink marker together with the icon: pink gets image 1, and the
                ' list's normal background gets image 2.
                If ListView1.Items.Item(ListView1.FocusedItem.Index).BackColor = Color.Pink Then
                    ListView1.Items.Item(ListView1.FocusedItem.Index).BackColor = ListView1.BackColor
                    ListView1.Items.Item(ListView1.FocusedItem.Index).ImageIndex = 2
                Else
                    ListView1.Items.Item(ListView1.FocusedItem.Index).BackColor = Color.Pink
                    ListView1.Items.Item(ListView1.FocusedItem.Index).ImageIndex = 1
                End If

        End Select
        ' Every menu click marks the form as changed, including the menu items that matched no
        ' case.
        change()
    End Sub

    Private Sub ContextMenuStrip_medtrait_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_medtrait.Opening


        ' The menu is only usable when column 3 of TLP0 is collapsed to width 0 and there is at
        ' least one row. Otherwise the strip opens disabled instead of being cancelled.
        If TLP0.ColumnStyles.Item(3).Width = 0 And ListView1.Items.Count > 0 Then
            ContextMenuStrip_medtrait.Enabled = True
        Else
            ContextMenuStrip_medtrait.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' A non-numeric value clears IMC and clearance, and also clears DFG when automatic DFG is
    ''' checked. A numeric value recomputes them from weight, height, the value in _textinf1_5, sex
    ''' and birth date. _textinf1_0_TextChanged_1 also handles this same event, so each change runs
    ''' both handlers.
    ''' </summary>
    Private Sub _textinf1_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textinf1_0.TextChanged
		If Not IsNumeric(_textinf1_0.Text) Then
			Label_IMC.Text = ""
			Label_clairance.Text = ""
			If SSCheckDFG.Checked = True Then
				_textinf1_7.Text = ""
			End If
		Else
			Label_IMC.Text = IMC(_textinf1_0.Text, _textinf1_1.Text)
			Label_clairance.Text = CLAIRANCE(_textinf1_5.Text, _textinf1_0.Text, masculin.Checked, dnaiss.Text)
			If SSCheckDFG.Checked = True Then
				_textinf1_7.Text = DFG(_textinf1_5.Text, _textinf1_0.Text, masculin.Checked, dnaiss.Text)
			End If
		End If
        _textinf2_0.Text = Format(Now, "dd/MM/yyyy")
        change()
	End Sub

	''' <summary>
	''' Digits pass through, and so do backspace (8), apostrophe (39) and comma (44). A double quote
	''' becomes an apostrophe and a period becomes a comma, so decimals are typed with commas. Any
	''' other key becomes Chr(0), which drops it, and the control beeps.
	''' </summary>
	Private Sub _textinf1_5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_5.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			Select Case KeyAscii
				Case 8, 39, 44
					'Ok
				Case 34
					KeyAscii = 39
				Case 46
					KeyAscii = 44
				Case Else
					KeyAscii = 0
					Beep()
			End Select
			e.KeyChar = Chr(KeyAscii)
		End If
	End Sub

	Private Sub _textinf1_4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_4.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			Select Case KeyAscii
				Case 8, 39, 44
					'Ok
				Case 34
					KeyAscii = 39
				Case 46
					KeyAscii = 44
				Case Else
					KeyAscii = 0
					Beep()
			End Select
			e.KeyChar = Chr(KeyAscii)
		End If
	End Sub

	Private Sub _textinf1_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_3.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			Select Case KeyAscii
				Case 8, 39, 44
					'Ok
				Case 34
					KeyAscii = 39
				Case 46
					KeyAscii = 44
				Case Else
					KeyAscii = 0
					Beep()
			End Select
			e.KeyChar = Chr(KeyAscii)
		End If
	End Sub

	Private Sub _textinf1_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_2.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			Select Case KeyAscii
				Case 8, 39, 44
					'Ok
				Case 34
					KeyAscii = 39
				Case 46
					KeyAscii = 44
				Case Else
					KeyAscii = 0
					Beep()
			End Select
			e.KeyChar = Chr(KeyAscii)
		End If
	End Sub

	''' <summary>
	''' Same filter as the other measurement boxes, except that typing a digit unchecks SSCheckDFG
	''' so later weight or creatinine edits no longer overwrite a DFG entered by hand.
	''' </summary>
	Private Sub _textinf1_7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_7.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			Select Case KeyAscii
				Case 8, 39, 44
					'Ok
				Case 34
					KeyAscii = 39
				Case 46
					KeyAscii = 44
				Case Else
					KeyAscii = 0
					Beep()
			End Select
			e.KeyChar = Chr(KeyAscii)
		Else
			SSCheckDFG.Checked = False
		End If
	End Sub


    ''' <summary>
    ''' Normalises a height to metres with two decimals. "1.8" becomes "1,80", and "175" becomes
    ''' 1.75 because whole numbers above 2 are taken as centimetres. Empty or non-numeric text is
    ''' left as it is.
    ''' </summary>
    Private Sub _textinf1_1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textinf1_1.LostFocus

        If _textinf1_1.Text = "" OrElse Not IsNumeric(Replace(_textinf1_1.Text, ".", ",")) Then Exit Sub

        ' IndexOf <= 0 also covers text that starts with a comma, which is then treated like text
        ' with no comma.
        If _textinf1_1.Text.IndexOf(",") <= 0 Then

            If _textinf1_1.Text.IndexOf(".") > 0 Then
                _textinf1_1.Text = Replace(_textinf1_1.Text, ".", ",")
            Else

                If CDec(_textinf1_1.Text) > CDec(2) Then _textinf1_1.Text = CStr(CDbl(_textinf1_1.Text) / 100)
            End If
        End If
        _textinf1_1.Text = Format(CDec(_textinf1_1.Text), "Fixed")

        ' A result above 3 is cut to its last four characters, e.g. 12.34 formatted as "12,34"
        ' becomes "2,34".
        If CDec(_textinf1_1.Text) > CDec(3) Then _textinf1_1.Text = Strings.Right(_textinf1_1.Text, 4)
    End Sub
	Private Sub _textinf1_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textinf1_1.TextChanged

		' Tag holds the last processed height, so setting the same text again returns here without
		' recomputing.
		If _textinf1_1.Text = _textinf1_1.Tag Then Exit Sub

        Dim taille As String = _textinf1_1.Text
		
		If IsNumeric(_textinf1_1.Text) Then
			Label_IMC.Text = IMC(_textinf1_0.Text, taille)
            Label_Lorentz.Text = LORENTZ(taille, masculin.Checked)
        Else
			Label_Lorentz.Text = ""
			Label_IMC.Text = ""
		End If
        _textinf1_1.Tag = taille
		_textinf1_1.Text = taille
		' Each measurement box stamps today's date into its matching _textinf2_ box.
		_textinf2_1.Text = Now.ToString("dd/MM/yyyy")
        _textinf2_1.Text = Now.ToString("dd/MM/yyyy")
        updateCompAuteurPhysio("taille")
        change()

	End Sub

	Private Sub _textinf1_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textinf1_2.TextChanged
		_textinf2_2.Text = Now.ToString("dd/MM/yyyy")
		change()
	End Sub

	Private Sub _textinf1_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textinf1_3.TextChanged
		_textinf2_3.Text = Now.ToString("dd/MM/yyyy")
		change()
	End Sub

	Private Sub _textinf1_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textinf1_4.TextChanged
		_textinf2_4.Text = Now.ToString("dd/MM/yyyy")
		change()
	End Sub

	Private Sub _textinf1_5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textinf1_5.TextChanged
		' A non-numeric creatinine clears both IMC and clearance, and clears DFG when SSCheckDFG
		' is checked.
		If Not IsNumeric(_textinf1_5.Text) Then
			Label_IMC.Text = ""
			Label_clairance.Text = ""
			If SSCheckDFG.Checked = True Then
				_textinf1_7.Text = ""
			End If
		Else
			Label_IMC.Text = IMC(_textinf1_0.Text, _textinf1_1.Text)

			Label_clairance.Text = CLAIRANCE(_textinf1_5.Text, _textinf1_0.Text, masculin.Checked, dnaiss.Text)

			If SSCheckDFG.Checked = True Then
				_textinf1_7.Text = DFG(_textinf1_5.Text, _textinf1_0.Text, masculin.Checked, dnaiss.Text)
			End If

		End If

		' The date is stamped only when the box has text, but updateCompAuteurPhysio and change()
		' run even when it is emptied.
		If _textinf1_5.Text <> "" Then _textinf2_5.Text = Now.ToString("dd/MM/yyyy")
        updateCompAuteurPhysio("creat")
        change()
	End Sub

    Private Sub _textinf1_7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textinf1_7.TextChanged

        ' Text that is partly typed and not numeric is ignored. An empty value, for example when
        ' other handlers clear DFG, still stamps the date and reports the change.
        If IsNumeric(_textinf1_7.Text) Or _textinf1_7.Text = "" Then
			_textinf2_7.Text = Now.ToString("dd/MM/yyyy")
            updateCompAuteurPhysio("dfg")
            change()
		End If
	End Sub

	Private Sub _textinf1_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _textinf1_0.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			Select Case KeyAscii
				Case 8, 39, 44
					'Ok
				Case 34
					KeyAscii = 39
				Case 46
					KeyAscii = 44
				Case Else
					KeyAscii = 0
					Beep()
			End Select
			e.KeyChar = Chr(KeyAscii)
		End If
	End Sub

	''' <summary>
	''' Second handler for _textinf1_0.TextChanged. It repeats the calculations of
	''' _textinf1_0_TextChanged and differs only in reporting "poids" to updateCompAuteurPhysio.
	''' </summary>
	Private Sub _textinf1_0_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _textinf1_0.TextChanged
		If Not IsNumeric(_textinf1_0.Text) Then
			Label_IMC.Text = ""
			Label_clairance.Text = ""
			If SSCheckDFG.Checked = True Then
				_textinf1_7.Text = ""
			End If
		Else
			Label_IMC.Text = IMC(_textinf1_0.Text, _textinf1_1.Text)
			Label_clairance.Text = CLAIRANCE(_textinf1_5.Text, _textinf1_0.Text, masculin.Checked, dnaiss.Text)
			If SSCheckDFG.Checked = True Then
				_textinf1_7.Text = DFG(_textinf1_5.Text, _textinf1_0.Text, masculin.Checked, dnaiss.Text)
			End If
		End If
		_textinf2_0.Text = Now.ToString("dd/MM/yyyy")
        updateCompAuteurPhysio("poids")
        change()
	End Sub

End Class
