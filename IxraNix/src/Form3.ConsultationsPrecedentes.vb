' Lists a patient's earlier consultations and manages a combo of stored sub-texts that can be
' inserted into the consultation text. comboprecedente builds a DAO query from the motif filter
' and ini settings. It fills Combodate and Combomotif with items that share one index, numarray,
' which is also the slot in arrayidentconsult holding each row's identconsultation. The
' Combosoustexte handlers share the flags vkeycombo and vdowncombo, plus vardel. The flags let a
' choice made in the open list act like Enter, and vardel carries the text from KeyDown to the
' Delete handling in KeyUp.
Option Strict Off
Option Explicit On
Partial Friend Class Form3
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Shows the full Combosoustexte text as a tooltip after each selection change.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Used only in the Delete branch of Combosoustexte_KeyUp, to count rows that share the current
    ''' texte.
    ''' </summary>
    Private mycomboconsultation As DAO.Recordset
    ''' <summary>
    ''' Number of consultations loaded by comboprecedente. Each value from 0 upwards is both an
    ''' item's Value in both combos and its slot in arrayidentconsult.
    ''' </summary>
    Private numarray As Short
    ''' <summary>
    ''' Combosoustexte text captured on KeyDown of Delete and written back on KeyUp, so the deletion
    ''' uses the entry as it was before the key edited it.
    ''' </summary>
    Private vardel As String
    ''' <summary>
    ''' Holds consultation identifiers in the same order as the Combodate items, newest first. A
    ''' null identconsultation is stored as an empty string so the indexes stay aligned.
    ''' </summary>
    Friend arrayidentconsult() As String
    ''' <summary>
    ''' Element 2's rtftext is the template wrapped around an inserted sub-text when the formatRTF2
    ''' ini key is set.
    ''' </summary>
    Dim formatTab() As tabformat
	
	''' <summary>
	''' Resets counters and combos, then builds the query. It refills the motif filter list only
	''' when no filter is active, then loads each consultation into the parallel combos and enables
	''' or disables the navigation and action buttons by whether any row came back.
	''' </summary>
	Private Sub comboprecedente()
		
		Dim ident As String
		
		Dim rsconsult, rssupp As DAO.Recordset
		Dim Msgsupp As String
		Dim vard As Object
        Dim I As Short
        Dim VarDate As String

        SSLabel_nbrC.Text = "0/0"
		Combodate.Items.Clear()
        Combomotif.Text = ""
        Combomotif.Items.Clear()
        I = 0
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		text2.Text = "" 
        Text3.Text = ""
		' vard is appended to every WHERE clause below; an empty value means no motif filter.
		vard = ""

        _SSPanel3_3.BackColor = System.Drawing.Color.Transparent

        'CHOIX MOTIFS
        If ComboChoixMotif.Tag <> "" Then
            Select Case ComboChoixMotif.Tag
                Case "Tous les motifs..."
                    vard = ""
                Case "-/-"
                    vard = " and (consultation.motif Is Null or consultation.motif=" & Chr(34) & Chr(34) & ")"
                    _SSPanel3_3.BackColor = System.Drawing.Color.Red
                Case Else
                    vard = " and consultation.motif = " & Chr(34) & DoublerGuillemets(CStr(ComboChoixMotif.Tag)) & Chr(34)
                    _SSPanel3_3.BackColor = System.Drawing.Color.Red
            End Select
        End If

        ' When queconsultant is 0, all of the patient's consultations are listed. Otherwise only
        ' those of varconsultant are listed, and when sansconsultant is also nonzero, rows with a
        ' null or empty consultant are included too.
        If GetPrivateProfileInt("consultation", "queconsultant", 0, Filenameini) = 0 Then
            ' identgene is concatenated without quotes, so it must be numeric text. Ordering is by
            ' date, newest first, with identconsultation breaking ties.
            Msg = "select * from consultation where consultation.identifiant = " & identgene & vard & " order by consultation.date DESC, consultation.identconsultation DESC   "
            Msgsupp = "select distinct consultation.motif from consultation where consultation.identifiant = " & identgene & vard

        Else
            If GetPrivateProfileInt("consultation", "sansconsultant", 0, Filenameini) = 0 Then

                Msg = "select * from consultation where consultation.identifiant = " & identgene & vard & " and consultation.consultant = " & Chr(34) & DoublerGuillemets(varconsultant) & Chr(34) & " order by consultation.date DESC,consultation.identconsultation DESC  "

                Msgsupp = "select  distinct consultation.motif  from consultation where consultation.identifiant = " & identgene & vard & " and consultation.consultant = " & Chr(34) & DoublerGuillemets(varconsultant) & Chr(34)
            Else
                Msg = "select * from consultation where consultation.identifiant = " & identgene & vard & " and (consultation.consultant = " & Chr(34) & DoublerGuillemets(varconsultant) & Chr(34) & " or consultation.consultant Is Null or consultation.consultant=" & Chr(34) & Chr(34) & ") order by consultation.date  DESC,consultation.identconsultation DESC  "
                Msgsupp = "select  distinct consultation.motif  from consultation where consultation.identifiant = " & identgene & vard & " and (consultation.consultant = " & Chr(34) & DoublerGuillemets(varconsultant) & Chr(34) & " or consultation.consultant Is Null or consultation.consultant=" & Chr(34) & Chr(34) & ")   "
            End If
        End If

        'GERER LES CHOIX DE MOTIFS
        If vard = "" Then
            Dim moresult As Boolean = False

            ComboChoixMotif.Items.Clear()
            ComboChoixMotif.Items.Add("Tous les motifs...")
            rssupp = mydb.OpenRecordset(Msgsupp, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not (rssupp.BOF And rssupp.EOF) Then
                Do Until rssupp.EOF
                    If Not IsDBNull(rssupp.Fields("motif").Value) Then
                        If Trim(rssupp.Fields("motif").Value) <> "" Then
                            ComboChoixMotif.Items.Add(rssupp.Fields("motif").Value)
                        Else
                            If moresult = False Then
                                moresult = True
                                ComboChoixMotif.Items.Add("-/-")
                            End If
                        End If
                    Else
                        If moresult = False Then
                            moresult = True
                            ComboChoixMotif.Items.Add("-/-")
                        End If
                    End If
                    rssupp.MoveNext()
                Loop
                ComboChoixMotif.Enabled = True
            Else
                ComboChoixMotif.Enabled = False
            End If
            rssupp.Close()
        End If
        rsconsult = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' No consultation matches, so every button that acts on a selected consultation is
        ' disabled and focus goes to Text1.
        If rsconsult.BOF And rsconsult.EOF Then

			SScommand1.Enabled = False
			sscommand2.Enabled = False
			Command3D1.Enabled = False
			Commandsup.Enabled = False
			Combodate.Enabled = False
			btconscons.Enabled = False
			btconsordo.Enabled = False
			Text1.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            rsconsult.Close()
        Else

			SScommand1.Enabled = True
			sscommand2.Enabled = True
			Command3D1.Enabled = True
			Commandsup.Enabled = True
			Combodate.Enabled = True
			btconscons.Enabled = True
			btconsordo.Enabled = True
			numarray = 0
			VarDate = ""
			
			Do While rsconsult.EOF = False
                ident = ""
                ReDim Preserve arrayidentconsult(CInt(numarray))
                If Not IsDBNull(rsconsult.Fields("Date").Value) Then
                    VarDate = Trim(rsconsult.Fields("Date").Value)
                Else
                    VarDate = ""
                End If
                If VarDate <> "" Then
                    ' Now is turned into a dd/MM/yyyy string and Year converts it back, so this
                    ' compares only the year of the row's date with the current year.
                    If Year(VarDate) = Year(Now.ToString("dd/MM/yyyy")) Then
                        I = I + 1
                    End If
                End If
                If Not IsDBNull(rsconsult.Fields("Identconsultation").Value) Then
                    arrayidentconsult(CShort(numarray)) = rsconsult.Fields("Identconsultation").Value
                Else
                    arrayidentconsult(CShort(numarray)) = ""
                End If
                Combodate.Items.Add(New ValueDescriptionPair(numarray, VarDate))
                If Not IsDBNull(rsconsult.Fields("motif").Value) Then
                    If Trim(rsconsult.Fields("motif").Value) <> "" Then
                        ident = Trim(rsconsult.Fields("motif").Value)
                    Else
                        ' A blank or null motif is displayed as "-/-", the same label the filter
                        ' list uses for such rows.
                        ident = "-/-"
                    End If
                Else
                    ident = "-/-"
                End If
                Combomotif.Items.Add(New ValueDescriptionPair(numarray, ident))
                numarray = numarray + 1
                rsconsult.MoveNext()
            Loop
            rsconsult.Close()

			' Labelnbs is changed only when at least one consultation falls in the current year;
			' with zero it keeps whatever it showed before.
			If I <> 0 Then
				Labelnbs.Text = CStr(I)
				Labelnbs.Visible = True
			End If 
			
			' Because the list starts at index 0 (the newest), only the forward button Command3D2
			' is enabled, and only if there is a second entry to move to.
			If numarray > 1 Then
				Command3D2.Enabled = True
				Command3D3.Enabled = False 
			Else
				Command3D2.Enabled = False
				Command3D3.Enabled = False 
			End If 
			
			If Combodate.Items.Count > 0 Then
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				' The all-consultations view (loadcombotab then loadallconsult) is used only when
				' g_ttes_consult is set and no motif filter is active. Otherwise the newest entry
				' is selected, and the red motif text marks the single-consultation view.
				If g_ttes_consult = True And vard = "" Then
                    loadcombotab(True)
                    loadallconsult()
                    Combomotif.ForeColor = ComboChoixMotif.ForeColor
                Else
                    Combodate.SelectedIndex = 0
                    Combomotif.ForeColor = System.Drawing.Color.Red
                End If
			End If 
			sans_selection_combo()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
            vbizone = 0
            Resume Next
        End If 
	End Sub
	
	''' <summary>
	''' Loads the flash text only when both flags are nonzero, i.e. the list was opened and no key
	''' went down since. Clearing vdowncombo stops a second change from reloading, and vkeycombo is
	''' reset to -1 in every case.
	''' </summary>
	Private Sub Comboflash_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboflash.SelectedIndexChanged
		If vdowncombo And vkeycombo Then
			vdowncombo = 0
			loadRTBflash(Comboflash, RichTextBoxflash, SSPanelflash.Visible)
		End If
		vkeycombo = -1
	End Sub
	
	''' <summary>
	''' An empty Tag lets a motif choice move Combodate to the same consultation. The item's Value
	''' is the shared index set in comboprecedente.
	''' </summary>
	Private Sub Combomotif_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combomotif.SelectedIndexChanged
		If Combomotif.Tag = "" Then
            Combodate.SelectedIndex = CType(Combomotif.SelectedItem, ValueDescriptionPair).Value
        End If
    End Sub
	
	''' <summary>
	''' Restores the column widths that Combosoustexte_DropDown changed while the list was open.
	''' </summary>
	Private Sub Combosoustexte_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combosoustexte.DropDownClosed
		TLP3_1_detail.ColumnStyles(0).Width = 100
		TLP3_1_detail.ColumnStyles(1).Width = 17
	End Sub
	
    ''' <summary>
    ''' A choice made with the mouse in the open list is treated as Enter, so the sub-text is
    ''' inserted at once. Choices made with keys are not, because KeyDown sets vkeycombo to 0.
    ''' </summary>
    Private Sub Combosoustexte_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosoustexte.SelectedIndexChanged
        If vdowncombo And vkeycombo Then
            vdowncombo = 0
            Combosoustexte.Focus()
            Combosoustexte_KeyUp(Combosoustexte, New System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.Return))
        End If
        ToolTip1.SetToolTip(Combosoustexte, Combosoustexte.Text)
        vkeycombo = -1
    End Sub
	
	''' <summary>
	''' Collapses column 0 to 1 and gives column 1 the table's full width so the open list has room.
	''' Both flags are set to -1 to arm the mouse-selection path in
	''' Combosoustexte_SelectedIndexChanged.
	''' </summary>
	Private Sub Combosoustexte_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosoustexte.DropDown
        TLP3_1_detail.ColumnStyles(0).Width = 1
        TLP3_1_detail.ColumnStyles(1).Width = TLP3_1_detail.Width
        vkeycombo = -1
        vdowncombo = -1
    End Sub
	
	Private Sub Combosoustexte_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combosoustexte.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' vkeycombo is 0 after any key, since every listed case sets the same value, so a
        ' selection change caused by typing or arrows never triggers an insertion.
        vkeycombo = 0
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Up '38
                vkeycombo = 0
            Case System.Windows.Forms.Keys.Down '40
                vkeycombo = 0
            Case System.Windows.Forms.Keys.Escape '27
                vkeycombo = 0
            Case System.Windows.Forms.Keys.Space '32
                vkeycombo = 0
            Case System.Windows.Forms.Keys.PageUp '33
                vkeycombo = 0
            Case System.Windows.Forms.Keys.PageDown '34
                vkeycombo = 0
            Case System.Windows.Forms.Keys.Home
            Case System.Windows.Forms.Keys.End
            Case System.Windows.Forms.Keys.Left
            Case System.Windows.Forms.Keys.Right
        End Select
		' The text is saved here because the Delete key may already have altered the combo text by
		' the time KeyUp runs.
		If KeyCode = System.Windows.Forms.Keys.Delete Then
			vardel = Combosoustexte.Text
		End If
    End Sub
	
	''' <summary>
	''' Replaces a typed double quote with a single quote, keeping the text free of the SQL string
	''' delimiter. It then auto-completes: an exact match is tried first, then a prefix match. For
	''' example, with text "to", caret 2 and "u" typed, strSearch is "tou"; if "toux sèche" is found
	''' it becomes the text with "x sèche" highlighted, and Handled stops the character being typed
	''' twice.
	''' </summary>
	Private Sub Combosoustexte_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combosoustexte.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 34 Then KeyAscii = 39
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
		If Char.IsControl(eventArgs.KeyChar) Then
			Exit Sub
        End If
        With Combosoustexte
            Dim strSearch As String = .Text.Substring(0, .SelectionStart) & eventArgs.KeyChar
            Dim lngIndex As Integer
            lngIndex = .FindStringExact(strSearch)
            If lngIndex = -1 Then

                lngIndex = .FindString(strSearch)
            End If
            If lngIndex > -1 Then
                .SelectedIndex = lngIndex
                .SelectionStart = strSearch.Length
                .SelectionLength = (.Text.Length - .SelectionStart)
                eventArgs.Handled = True
            End If
        End With
    End Sub
	
	''' <summary>
	''' Handles two keys. Delete removes the current sub-text from the table under the current
	''' Comboconsultation texte. Enter inserts the sub-text into the consultation text and stores
	''' the texte and sub-text pair if it is new.
	''' </summary>
	Private Sub Combosoustexte_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combosoustexte.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        vkeycombo = -1

        If KeyCode = System.Windows.Forms.Keys.Delete Then

            Dim i_F As Integer
            Dim rs As DAO.Recordset

            ' Puts back the text captured in KeyDown; nothing is deleted when it was empty.
            Combosoustexte.Text = vardel
            If vardel = "" Then
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Nothing happens when this sub-text is not stored under the current texte. Otherwise
            ' the user must confirm, with Cancel as the default button.
            Msg = "SELECT  DISTINCTROW * from " & vtb_comboconsult & " where soustexte = " & Chr(34) & DoublerGuillemets(Trim(vardel)) & Chr(34) & " and texte like " & Chr(34) & DoublerGuillemets(Trim(Comboconsultation.Text)) & Chr(34)

            rs = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If rs.BOF And rs.EOF Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                rs.Close()
                Exit Sub
            Else
                g_MSG_titre = FlashScreen.ChargerRessource(141)
                g_MSG1 = FlashScreen.ChargerRessource(149, Trim(vardel))
                DgDef = MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2

                Response = CStr(MsgBox(g_MSG1, CType(DgDef, MsgBoxStyle), g_MSG_titre))
                If CDbl(Response) = vbCancel Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    rs.Close()
                    Exit Sub
                End If

            End If

            ' Counts rows with this texte, stopping at 2. If only one exists, its soustexte is
            ' cleared rather than the row deleted, so the texte entry survives. Otherwise every
            ' matching sub-text row is deleted, each in its own transaction, and majsousliste
            ' refreshes the list.
            Msg = "SELECT  DISTINCTROW * from " & vtb_comboconsult & " where texte = " & Chr(34) & DoublerGuillemets(Trim(Comboconsultation.Text)) & Chr(34)

            mycomboconsultation = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not (mycomboconsultation.BOF And mycomboconsultation.EOF) Then
                i_F = 0
                Do While mycomboconsultation.EOF = False
                    i_F = i_F + 1
                    mycomboconsultation.MoveNext()
                    If i_F > 1 Then
                        Exit Do
                    End If
                Loop
            End If
            mycomboconsultation.Close()
            If i_F = 1 Then
                Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                rs.Edit()
                rs.Fields("soustexte").Value = ""
                rs.Update()
                Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            Else
                Do While rs.EOF = False
                    Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                    rs.Delete()
                    Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                    rs.MoveNext()
                Loop
            End If
            rs.Close()
            majsousliste()


        End If
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            'faire les ajouts de texte en bas de page
            Dim Str_text As String
            Dim Soustexte As String
            Dim rs As DAO.Recordset
            Dim Ident As Object

            ' Errors before the insert transaction are ignored by Resume Next.
            On Error GoTo combosoustexte_KeyUp_Error

            vdowncombo = 0
            If Trim(Combosoustexte.Text) = "" Then
                Exit Sub
            End If
            ' Text longer than 100 characters is cut to its first 100 before insertion and
            ' storage.
            If Len(Combosoustexte.Text) > 100 Then
                Combosoustexte.Text = Microsoft.VisualBasic.Left(Combosoustexte.Text, 100)
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            'Commande dans le champs consultation
            Soustexte = Combosoustexte.Text
            ' Adds a leading space when the whole trimmed text is not selected and the character
            ' before the caret is neither a space nor a line feed. For example, with text "toux"
            ' and the caret at 4, Mid returns "x", so " " is prefixed.
            If Not Len(Trim(consultation.Text)) = consultation.SelectionLength Then
                If Not consultation.SelectionStart = 0 Then
                    If Asc(Mid(consultation.Text, consultation.SelectionStart, 1)) = Keys.Space Or Asc(Mid(consultation.Text, consultation.SelectionStart, 1)) = Keys.LineFeed Then
                    Else
                        Soustexte = " " & Soustexte
                    End If
                End If
            End If
            Str_text = ""
            consultation.Focus()

            ' With formatRTF2 set, the sub-text is placed into the template from formatTab(2);
            ' otherwise an empty template string is passed.
            If GetPrivateProfileInt("consultation", "formatRTF2", 0, Filenameini) <> 0 Then
                Str_text = replaceword(formatTab(2).rtftext, Soustexte, "CONSULTATION")
            End If
            add_richtextbox(consultation, Str_text, Soustexte, False, 0, 0)

            'RENTRER LORS D'UNE MODIF
            Msg = "SELECT  DISTINCTROW * from " & vtb_comboconsult & " where soustexte like " & Chr(34) & DoublerGuillemets(Trim(Combosoustexte.Text)) & Chr(34) & " and texte like " & Chr(34) & DoublerGuillemets(Trim(Comboconsultation.Text)) & Chr(34)

            rs = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not (rs.BOF And rs.EOF) Then
                ' erreur: la transaction existe deja
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Combosoustexte.SelectedIndex = -1
                rs.Close()
                Exit Sub
            End If
            ' sinon la créer
            Combosoustexte.Items.Add(Combosoustexte.Text)
            rs.Close()

            ' Only the first row for this texte is checked. If it is a placeholder with an empty
            ' or null soustexte, it is deleted before the real pair is added.
            Msg = "SELECT  DISTINCTROW * from " & vtb_comboconsult & " where  texte like " & Chr(34) & DoublerGuillemets(Trim(Comboconsultation.Text)) & Chr(34)
            rs = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not (rs.BOF And rs.EOF) Then
                If rs.Fields("soustexte").Value = "" Or IsDBNull(rs.Fields("soustexte").Value) Then
                    Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                    rs.Delete()
                    Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                End If
            End If
            rs.Close()
            ' The new identifier is the last record's identcomboconsult plus 1, or 1 for an empty
            ' table. For example, a last value of 41 gives Str(42), which is " 42" with a leading
            ' space.
            rs = mydb.OpenRecordset(vtb_comboconsult, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not (rs.BOF And rs.EOF) Then
                rs.MoveLast()
                Ident = Str(rs.Fields("identcomboconsult").Value + 1)
            Else
                Ident = Str(1)
            End If

            Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()

            ' From here any error rolls back the open transaction and reports the error number.
            On Error GoTo combosoustexte_KeyUp_Error_I

            rs.AddNew()
            rs.Fields("identcomboconsult").Value = Ident
            rs.Fields("Texte").Value = Trim(Comboconsultation.Text)
            rs.Fields("soustexte").Value = Trim(Combosoustexte.Text)
            rs.Update()

            Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            rs.Close()

        End If 'If KeyCode = 13 Then

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

combosoustexte_KeyUp_Error:
        ' Skips the failing statement and continues with the next one.
        Resume Next

combosoustexte_KeyUp_Error_I:

        Teleservices.UpgradeSupport.DAODBEngine_definst.Rollback()

        g_MSG_titre = FlashScreen.ChargerRessource(103, Err.Number)
        g_MSG1 = FlashScreen.ChargerRessource(148)
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)

    End Sub
	
	''' <summary>
	''' If the format button shows "F&lt;", it is clicked first. Then the trimmed selection from the
	''' consultation text becomes the motif.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        If commandformat.Text = "F<" Then
            commandformat.PerformClick()
        End If

        If Trim(consultation.SelectedText) <> "" Then
            motif.Text = Trim(consultation.SelectedText)
        End If

    End Sub

	
	''' <summary>
	''' Advances to the next entry, which is an older consultation given the newest-first order.
	''' With nothing selected it goes to the first entry.
	''' </summary>
	Private Sub Command3D2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command3D2.MouseUp
        If Combodate.SelectedIndex < 0 Then
            Combodate.SelectedIndex = 0
        Else
            Combodate.SelectedIndex = Combodate.SelectedIndex + 1
        End If
    End Sub
	
	''' <summary>
	''' Steps back toward the newest consultation and stops at index 0.
	''' </summary>
	Private Sub Command3D3_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command3D3.MouseUp
        If Combodate.SelectedIndex > 0 Then
            Combodate.SelectedIndex = Combodate.SelectedIndex - 1
        Else
            Combodate.SelectedIndex = 0
        End If
    End Sub
	
    ''' <summary>
    ''' The four buttons stay disabled while lanceobjet runs, so none can start another launch
    ''' meanwhile. The call receives the caption of the clicked button, the form name, its window
    ''' handle and the Text1 text.
    ''' </summary>
    Private Sub Command3D6_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _Command3D6_0.Enabled = False
        _Command3D6_1.Enabled = False
        _Command3D6_2.Enabled = False
        _Command3D6_3.Enabled = False
        If eventSender.Text <> "" Then

            Call lanceobjet(Trim(eventSender.Text), "", Trim(Name), Val(Handle.ToInt32), Trim(Text1.Text))

        End If
        _Command3D6_0.Enabled = True
        _Command3D6_1.Enabled = True
        _Command3D6_2.Enabled = True
        _Command3D6_3.Enabled = True
    End Sub

    ''' <summary>
    ''' Doubles each double quote so a value can sit inside a double-quoted SQL literal; a"b becomes
    ''' a""b.
    ''' </summary>
    Private Function DoublerGuillemets(ByVal valeur As String) As String
        Return Replace(valeur, Chr(34), Chr(34) & Chr(34))
    End Function
End Class
