' Lets the user browse, search, edit and save records of the table named by vtb_tableorigine, with
' extra prescription fields when tableorigine is "comboexamen" or "frmOrdoStructAjout". loadlists
' builds the query from the search box, check boxes and type combo, then fills three parallel
' lists (ident, title, separator). Selecting in List1 loads that row into the editors. save
' inserts when Text3 holds "N" and updates otherwise, then calls loadlists again. gl_inload mutes
' change tracking while a row is loaded, varsauve flags unsaved edits, and the text handlers
' switch the save and cancel buttons on.
Imports DAO
Imports Teleservices

Partial Friend Class Formexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the row whose ident matches the List1 selection into the title, text, separator and
    ''' prescription controls, then clears the unsaved flag.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles List1.SelectedIndexChanged
        Dim l_rs As Recordset
        Dim L_rtf As String
        Dim L_text As String
        L_rtf = ""
        L_text = ""
        ' While gl_inload is True, Text2_TextChanged stops before marking the form dirty, so
        ' filling text2 here is not counted as a user edit.
        gl_inload = True
        ' List0 and List3 were filled row for row with List1 in loadlists, so the same index gives
        ' this row's ident and separator.
        List0.SelectedIndex = List1.SelectedIndex
        List3.SelectedIndex = List1.SelectedIndex
        text2.Text = ""
        Text5.Text = ""
        Check1.Checked = False
        ' Text3 holds the ident and goes into the query unquoted. save also reads it to tell an
        ' update from an insert, where it holds "N".
        Text3.Text = List0.Text
        Text4.Text = List3.Text
        l_rs = mydb.OpenRecordset("select * from " & vtb_tableorigine & " where ident=" & Text3.Text, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not (l_rs.BOF And l_rs.EOF) Then
            Text1.Text = l_rs.Fields("titre").Value
            ' Removes the RTF control word for a zero font size from the stored RTF before
            ' display.
            If Not IsDBNull(l_rs.Fields("Rtf").Value) Then L_rtf = l_rs.Fields("Rtf").Value.Replace("\fs0", "")
            If Not IsDBNull(l_rs.Fields("Texte").Value) Then
                L_text = l_rs.Fields("Texte").Value
                L_text = sizetextmax(L_text)
            End If
            add_richtextbox(text2, L_rtf, L_text, True, 0, 0)
            ' Only these two tables have the second text, rmo, cip and typeprescription columns.
            ' Other tables skip every access to them.
            If tableorigine = "comboexamen" Or tableorigine = "frmOrdoStructAjout" Then
                SSCheck_ald_tld.Checked = False
                text6.Text = ""
                If Not IsDBNull(l_rs.Fields("texte2").Value) Then
                    If l_rs.Fields("texte2").Value <> "" Then
                        ' A non-empty texte2 is what ticks SSCheck_ald_tld. An empty or null
                        ' texte2 leaves text6 empty.
                        SSCheck_ald_tld.Checked = True
                        If Not IsDBNull(l_rs.Fields("texte2").Value) Then
                            L_rtf = ""
                            L_text = ""
                            If Not IsDBNull(l_rs.Fields("rtf2").Value) Then L_rtf = l_rs.Fields("rtf2").Value
                            If Not IsDBNull(l_rs.Fields("texte2").Value) Then
                                L_text = l_rs.Fields("texte2").Value
                                L_text = sizetextmax(L_text)
                            End If
                            add_richtextbox(text6, L_rtf, L_text, True, 0, 0)
                        End If
                    End If
                End If

                If Not IsDBNull(l_rs.Fields("rmo").Value) Then Check1.Checked = l_rs.Fields("rmo").Value

                If Not IsDBNull(l_rs.Fields("cip").Value) Then Text5.Text = l_rs.Fields("cip").Value
                ' The combo is cleared first, so a null or empty typeprescription leaves it blank
                ' and does not keep the previous row's value.
                ComboTypepresc.Text = ""
                If Not IsDBNull(l_rs.Fields("typeprescription").Value) Then
                    If l_rs.Fields("typeprescription").Value <> "" Then ComboTypepresc.Text = l_rs.Fields("typeprescription").Value
                End If

            End If

        End If
        l_rs.Close()

        Text_search.Focus()
        ' Text1_TextChanged ignores gl_inload and sets varsauve when Text1 is filled above.
        ' Resetting it here marks the freshly loaded row as unchanged.
        varsauve = False
        btcopie.Enabled = True
        gl_inload = False

    End Sub

    ''' <summary>
    ''' Reloads the selected row, which drops any unsaved edits, and puts the cursor in the
    ''' separator box.
    ''' </summary>
    Private Sub List1_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles List1.DoubleClick
        List1_SelectedIndexChanged(List1, New System.EventArgs())
        Text4.Focus()
    End Sub

    Private Sub list1_KeyUp(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles List1.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Deletion goes through the button handler only while the button is
        ' enabled, so the same state rules apply.
        If KeyCode = Keys.Delete Then
            If BTsupprimexam.Enabled Then
                BTsupprimexam_Click(BTsupprimexam, New System.EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the query and refills List0, List1 and List3 from it. The order of the clauses
    ''' decides whether the type filter starts with Where or with and.
    ''' </summary>
    Private Sub loadlists()
        ' Each double quote is doubled so the value can sit inside a double-quoted SQL literal:
        ' ab"c becomes ab""c.
        Dim l_typesearch As String = Replace(ComboTypeSearch.Text, Chr(34), Chr(34) & Chr(34))
        List0.Items.Clear()
        List1.Items.Clear()
        List3.Items.Clear()
        Btcopieordo.Visible = True
        If Text_search.Text <> "" Then
            Dim l_search As String = Replace(Text_search.Text, Chr(34), Chr(34) & Chr(34))
            Msg = "select * from " & vtb_tableorigine
            If Check_text.Checked And Check_titre.Checked Then
                ' Uses the * wildcard with like, so searching toux matches any title containing
                ' toux, for example titre like "*toux*".
                Msg = Msg & " Where titre like " & Chr(34) & "*" & l_search & "*" & Chr(34)
                If tableorigine = "comboexamen" Or tableorigine = "frmOrdoStructAjout" Then
                    Msg = Msg & "and (texte like " & Chr(34) & "*" & l_search & "*" & Chr(34) & " or texte2 like " & Chr(34) & "*" & l_search & "*" & Chr(34) & ")"
                Else
                    Msg = Msg & "and texte like " & Chr(34) & "*" & l_search & "*" & Chr(34)
                End If

            Else
                ' If only one check box is ticked, only its Where clause is added. If neither is
                ' ticked, no Where is added and the type filter below opens with Where.
                If Check_text.Checked = True Then
                    Msg = Msg & " Where (texte Like " & Chr(34) & "*" & l_search & "*" & Chr(34)
                    ' In this branch texte2 is searched only for "comboexamen", while the branch
                    ' above searches it for "frmOrdoStructAjout" as well.
                    If tableorigine = "comboexamen" Then
                        Msg = Msg & " Or texte2 Like " & Chr(34) & "*" & l_search & "*" & Chr(34)
                    End If
                    Msg = Msg & ")"
                End If
                If Check_titre.Checked = True Then
                    Msg = Msg & " Where titre Like " & Chr(34) & "*" & l_search & "*" & Chr(34)
                End If
            End If
            If tableorigine = "comboexamen" Or tableorigine = "frmOrdoStructAjout" Then
                Select Case ComboTypeSearch.Text
                    Case ""
                    Case Else
                        ' A Where clause exists only if a check box is ticked, so the type filter
                        ' is joined with and. Otherwise it has to start the clause itself.
                        If Check_text.Checked Or Check_titre.Checked Then
                            Msg = Msg & " and typeprescription = " & Chr(34) & l_typesearch & Chr(34)
                        Else
                            Msg = Msg & " Where typeprescription = " & Chr(34) & l_typesearch & Chr(34)
                        End If
                End Select
            End If
            ' Only a filtered "tld" search is sorted by identifiant. The unfiltered query below
            ' always sorts by titre.
            If tableorigine = "tld" Then
                Msg = Msg & " order by identifiant "
            Else
                Msg = Msg & " order by titre "
            End If

        Else
            Msg = "Select * from " & vtb_tableorigine
            If tableorigine = "comboexamen" Or tableorigine = "frmOrdoStructAjout" Then
                Select Case ComboTypeSearch.Text
                    Case ""
                    Case Else
                        Msg = Msg & " Where typeprescription = " & Chr(34) & l_typesearch & Chr(34)
                End Select
            End If
            Msg = Msg & " order by titre "
        End If

        mycomboexamen = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' An empty result switches the form to a new record: Text3 = "N" makes the next save
        ' insert, and List1 is disabled because it has nothing to select.
        If mycomboexamen.BOF And mycomboexamen.EOF Then
            Text1.Text = ""
            text2.Text = ""
            Text3.Text = "N"
            Text4.Text = "=>"
            List1.Enabled = False
            varsauve = False
        Else
            List1.Enabled = True
            mycomboexamen.MoveFirst()
            ' Exactly one item goes into each of the three lists per row, with "" for nulls, so
            ' their indices stay aligned for List1_SelectedIndexChanged.
            Do While Not mycomboexamen.EOF

                If Not IsDBNull(mycomboexamen.Fields("Ident").Value) Then
                    List0.Items.Add(Trim(mycomboexamen.Fields("Ident").Value))
                Else
                    List0.Items.Add("")
                End If

                If Not IsDBNull(mycomboexamen.Fields("Titre").Value) Then
                    Dim titreimp As String
                    titreimp = mycomboexamen.Fields("titre").Value
                    If tableorigine = "comboexamen" Or tableorigine = "frmOrdoStructAjout" Then
                        If Not IsDBNull(mycomboexamen.Fields("typeprescription").Value) Then
                            ' The type is shown only in the List1 caption, for example "Bilan
                            ' (Kiné)". The stored titre is not changed.
                            If mycomboexamen.Fields("typeprescription").Value <> "" Then titreimp = titreimp & " (" & mycomboexamen.Fields("typeprescription").Value & ")"
                        End If
                    End If
                    List1.Items.Add(Trim(titreimp))
                Else
                    List1.Items.Add("")
                End If


                If Not IsDBNull(mycomboexamen.Fields("separateur").Value) Then
                    List3.Items.Add(mycomboexamen.Fields("separateur").Value)
                Else
                    List3.Items.Add("")
                End If

                mycomboexamen.MoveNext()
            Loop
            ' Selecting index 0 raises List1_SelectedIndexChanged, which loads the first row into
            ' the editors.
            List1.SelectedIndex = 0
        End If
        ' Once the lists are refilled, save and cancel are disabled. Delete and copy are enabled
        ' only when the editors show a title or RTF.
        If Text1.Text = "" And text2.Rtf = "" Then
            BTnouvelexam.Enabled = True
            BTsupprimexam.Enabled = False
            BTenregistrexam.Enabled = False
            BTannulexam.Enabled = False
            BTfermexam.Enabled = True
            btcopie.Enabled = False
        Else
            btcopie.Enabled = True
            BTnouvelexam.Enabled = True
            BTsupprimexam.Enabled = True
            BTenregistrexam.Enabled = False
            BTannulexam.Enabled = False
            BTfermexam.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Refuses an empty title. Otherwise it inserts a new row or updates the current one inside a
    ''' transaction, then reloads the lists.
    ''' </summary>
    Private Sub save()
        Dim l_ident As String
        Dim rs1 As Recordset

        If Text1.Text = "" Then
            MsgBox("Vous devez obligatoirement saisir le Titre de l'examen !", MsgBoxStyle.Critical, "Attention")
            Text1.Focus()
            Exit Sub
        End If
        If Text3.Text = "N" Then
            rs1 = mydb.OpenRecordset(vtb_tableorigine, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' Reads the current highest ident to derive the new one. An empty table gives a null
            ' maximum and falls to the Str(1) branch, giving " 1".
            Dim rsmax As Recordset = mydb.OpenRecordset("select max(ident) as maxident from " & vtb_tableorigine, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not IsDBNull(rsmax.Fields("maxident").Value) Then
                ' The new ident is the highest Ident plus one. Str
                ' keeps a leading space for positive numbers, so a highest ident of 41 gives " 42".
                l_ident = Str(rsmax.Fields("maxident").Value + 1)
            Else
                l_ident = Str(1)
            End If
            rsmax.Close()
            ' The AddNew and Update steps run inside a transaction. Any error rolls it back and is
            ' rethrown, so CommitTrans runs only after a successful Update.
            DAODBEngine_definst.BeginTrans()
            Try
            rs1.AddNew()
            rs1.Fields("Ident").Value = l_ident
            rs1.Fields("separateur").Value = Text4.Text
            ' The title is trimmed but the plain text is stored as typed, next to its RTF form, so
            ' both versions are saved.
            rs1.Fields("Titre").Value = Trim(Text1.Text)
            rs1.Fields("Texte").Value = text2.Text
            rs1.Fields("Rtf").Value = text2.Rtf
            If tableorigine = "comboexamen" Or tableorigine = "frmOrdoStructAjout" Then
                rs1.Fields("texte2").Value = Trim(text6.Text)
                rs1.Fields("rtf2").Value = text6.Rtf
                rs1.Fields("cip").Value = Text5.Text
                rs1.Fields("rmo").Value = Check1.Checked
                ' On insert, typeprescription is written only when the combo has text. The update
                ' branch below always writes it, even an empty string.
                If ComboTypepresc.Text <> "" Then rs1.Fields("typeprescription").Value = ComboTypepresc.Text
            End If

            rs1.Update(1, 0)
            Catch
                DAODBEngine_definst.Rollback()
                Throw
            End Try
            DAODBEngine_definst.CommitTrans()
        Else
            ' The row is found again by the ident held in Text3. If no row matches, nothing is
            ' written, but the lists are still reloaded.
            rs1 = mydb.OpenRecordset("select * from " & vtb_tableorigine & " Where ident = " & Trim(Text3.Text), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not (rs1.BOF And rs1.EOF) Then
                DAODBEngine_definst.BeginTrans()
                Try
                rs1.Edit()

                rs1.Fields("separateur").Value = Text4.Text
                rs1.Fields("Titre").Value = Trim(Text1.Text)
                rs1.Fields("Texte").Value = text2.Text
                rs1.Fields("Rtf").Value = text2.Rtf
                If tableorigine = "comboexamen" Or tableorigine = "frmOrdoStructAjout" Then
                    rs1.Fields("texte2").Value = Trim(text6.Text)
                    rs1.Fields("rtf2").Value = text6.Rtf
                    rs1.Fields("cip").Value = Text5.Text
                    rs1.Fields("rmo").Value = Check1.Checked
                    rs1.Fields("typeprescription").Value = ComboTypepresc.Text
                End If
                rs1.Update(1, 0)
                Catch
                    DAODBEngine_definst.Rollback()
                    Throw
                End Try
                DAODBEngine_definst.CommitTrans()
            End If
        End If
        rs1.Close()
        ' loadlists selects index 0 again, so after saving, the first row of the list is shown,
        ' not the row just saved.
        loadlists()

    End Sub

    ''' <summary>
    ''' When SSCheck2 is hidden, SSCheck1 toggles a trailing asterisk on the title. When SSCheck2 is
    ''' shown, gere_exposant is called unless Text1_TextChanged has set the Tag to "1".
    ''' </summary>
    Private Sub SSCheck1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck1.Click
        If SSCheck2.Visible Then
            If SSCheck2.Tag <> "1" Then gere_exposant()
        Else
            If SSCheck1.Checked = False Then
                If Text1.Text <> "" Then
                    ' Unticking adds a single trailing asterisk: "Bilan" becomes "Bilan*". Ticking
                    ' again removes it.
                    If Microsoft.VisualBasic.Right(Text1.Text, 1) <> "*" Then Text1.Text = Text1.Text & "*"
                Else
                    SSCheck1.Checked = False
                End If
            Else
                If Microsoft.VisualBasic.Right(Text1.Text, 1) = "*" Then Text1.Text = Microsoft.VisualBasic.Left(Text1.Text, Len(Text1.Text) - 1)
            End If
        End If

    End Sub

    Private Sub SSCheck1_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSCheck1.Enter

    End Sub

    Private Sub SSCheck1_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSCheck1.Leave

    End Sub

    Private Sub SSCommand_police_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSCommand_police.Click
        formatRTF(8, l_tld, False)
    End Sub

    Private Sub SSCommand10_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSCommand10.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' The left button and any other mouse button pass different codes to formatRTF.
            formatRTF(9, l_tld, False)
        Else
            formatRTF(10, l_tld, False)
        End If
    End Sub

    Private Sub SSCommand4_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSCommand4.Click
        formatRTF(6, l_tld, False)
    End Sub

    Private Sub SSCommand6_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSCommand6.Click
        formatRTF(5, l_tld, False)

    End Sub

    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        Text1.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub

    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.LostFocus
        ' Titles are cut to 100 characters when the box loses focus. The change raises
        ' Text1_TextChanged, which marks the form dirty.
        If Len(Text1.Text) > 100 Then Text1.Text = Microsoft.VisualBasic.Left(Text1.Text, 100)
    End Sub

    ''' <summary>
    ''' Exits while the form is hidden, so setting the controls during setup does not enable save.
    ''' Otherwise it marks the form dirty and sets the check boxes from the last character of the
    ''' title.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text1.TextChanged
        If Me.Visible = False Then Exit Sub
        varsauve = True
        BTenregistrexam.Enabled = True
        BTannulexam.Enabled = True
        btcopie.Enabled = False
        If Not SSCheck2.Visible Then
            If Microsoft.VisualBasic.Right(Text1.Text, 1) = "*" Then
                SSCheck1.Checked = False
            Else
                SSCheck1.Checked = True
            End If
        Else
            Dim l As String
            ' The Tag is "1" while the check boxes are set here, so SSCheck1_Click does not call
            ' gere_exposant back. It is reset to 0 after the Select.
            SSCheck2.Tag = 1
            l = Microsoft.VisualBasic.Right(Text1.Text, 1)
            ' Last character to check boxes: "*" unticks both, "°" ticks both, "²" ticks only
            ' SSCheck2, and any other character ticks only SSCheck1.
            Select Case l
                Case "*"
                    SSCheck1.Checked = False
                    SSCheck2.Checked = False
                Case "°"
                    SSCheck1.Checked = True
                    SSCheck2.Checked = True
                Case "²"
                    SSCheck1.Checked = False
                    SSCheck2.Checked = True
                Case Else
                    SSCheck1.Checked = True
                    SSCheck2.Checked = False
            End Select
            SSCheck2.Tag = 0
        End If

    End Sub

    Private Sub text2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles text2.GotFocus
        text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
        ' Clears the Ctrl shortcut state, so a shortcut in Text2_KeyDown needs a fresh Ctrl press
        ' after focus arrives.
        vkeys = 0
    End Sub

    Private Sub text2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles text2.LostFocus
        text2.BackColor = List1.BackColor
    End Sub

    Private Sub Text2_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles text2.TextChanged
        If Me.Visible = False Then Exit Sub
        ' When both texts are empty (a lone "." in text6 counts as empty), cip and rmo are
        ' cleared. This runs even while a row is loading.
        If text2.Text = "" And (text6.Text = "" Or text6.Text = ".") Then
            Text5.Text = ""
            Check1.Checked = False
        End If
        ' Applies the default format when the box is blank. This runs before the gl_inload check,
        ' so it also applies while a row is loading.
        si_vide_format(text2)
        If gl_inload = True Then Exit Sub
        varsauve = True
        btcopie.Enabled = False
        ' Save and cancel stay enabled only while at least one of the two text boxes has non-blank
        ' text.
        If Trim(text2.Text) = "" And Trim(text6.Text) = "" Then
            BTenregistrexam.Enabled = False
            BTannulexam.Enabled = False
        Else
            BTenregistrexam.Enabled = True
            BTannulexam.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Ctrl sets vkeys to 1. The next key is checked for a shortcut, and vkeys is then reset, so
    ''' each Ctrl press allows one shortcut.
    ''' </summary>
    Private Sub Text2_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles text2.KeyDown
        If eventArgs.KeyCode = Keys.ControlKey Then
            vkeys = 1
            Exit Sub
        End If
        If vkeys <> 1 Then Exit Sub
        Select Case eventArgs.KeyCode
            Case Keys.NumPad1
                ' Each shortcut copies a dosage phrase to the clipboard and sends Ctrl+V to paste
                ' it at the cursor, which replaces whatever the clipboard held.
                My.Computer.Clipboard.SetText(" 1 fois par jour ")
                SendKeys.Send("^v")
            Case Keys.NumPad2, Keys.D2
                My.Computer.Clipboard.SetText(" 2 fois par jour ")
                SendKeys.Send("^v")
            Case Keys.NumPad3, Keys.D3
                My.Computer.Clipboard.SetText(" 3 fois par jour ")
                SendKeys.Send("^v")
            Case Keys.NumPad4, Keys.D4
                My.Computer.Clipboard.SetText(" 4 fois par jour ")
                SendKeys.Send("^v")
            Case Keys.NumPad5, Keys.D5
                My.Computer.Clipboard.SetText(" 5 fois par jour ")
                SendKeys.Send("^v")
            Case Keys.NumPad6, Keys.D6
                My.Computer.Clipboard.SetText(" 6 fois par jour ")
                SendKeys.Send("^v")
            Case Keys.NumPad9, Keys.D9
                My.Computer.Clipboard.SetText(" le matin ")
                SendKeys.Send("^v")
            Case Keys.NumPad0, Keys.D0
                My.Computer.Clipboard.SetText(" le midi ")
                SendKeys.Send("^v")
            Case Keys.OemOpenBrackets
                My.Computer.Clipboard.SetText(" le soir ")
                SendKeys.Send("^v")
            Case Keys.Oemplus
                My.Computer.Clipboard.SetText(" matin et soir ")
                SendKeys.Send("^v")
            Case Keys.OemPipe
                My.Computer.Clipboard.SetText(" matin, midi et soir ")
                SendKeys.Send("^v")
            Case Keys.A
                My.Computer.Clipboard.SetText(" avant les repas ")
                SendKeys.Send("^v")
            Case Keys.Q
                My.Computer.Clipboard.SetText(" pendant les repas ")
                SendKeys.Send("^v")
            Case Keys.W
                My.Computer.Clipboard.SetText(" aprés les repas ")
                SendKeys.Send("^v")
        End Select
        vkeys = 0

    End Sub


    ''' <summary>
    ''' When the box is blank, it applies a default format. The INI section is chosen by
    ''' tableorigine, and the bold or regular font is used when no template is set.
    ''' </summary>
    Public Sub si_vide_format(ByRef l_control As System.Windows.Forms.RichTextBox)
        Dim l_longtexte As Integer
        Dim l_rtf As String

        l_rtf = ""
        If Trim(l_control.Text) = "" Then
            Select Case tableorigine
                Case "comboexamen", "tld", "frmOrdoStructAjout"
                    If GetPrivateProfileInt("ordonnance", "formatRTF2", 0, Filenameini) = 0 Then
                        l_rtf = ""
                    Else
                        ' GetPrivateProfileString writes into a caller-supplied buffer and returns
                        ' the number of characters copied. A 1000-space buffer is prepared, and
                        ' Left keeps only the copied part.
                        l_rtf = Space(1000)
                        l_longtexte = GetPrivateProfileString("ordonnance", "formatTEXTRTF2", " ", l_rtf, 1000, Filenameini)
                        l_rtf = Microsoft.VisualBasic.Left(l_rtf, l_longtexte)
                        l_rtf = replaceword(l_rtf, " ", "ORDONNANCE")
                    End If


                Case "comboconsultype"
                    If GetPrivateProfileInt("consultation", "formatRTF2", 0, Filenameini) = 0 Then
                        l_rtf = ""
                    Else
                        l_rtf = Space(1000)
                        l_longtexte = GetPrivateProfileString("consultation", "formatTEXTRTF2", " ", l_rtf, 1000, Filenameini)
                        l_rtf = Microsoft.VisualBasic.Left(l_rtf, l_longtexte)
                        l_rtf = replaceword(l_rtf, " ", "CONSULTATION")
                    End If

            End Select
            ' With no RTF template, the font is bold only when vstyletext is True and
            ' g_police_resize is False.
            If l_rtf = "" Then
                If vstyletext = True And g_police_resize = False Then
                    l_control.Font = New System.Drawing.Font(l_control.Font, System.Drawing.FontStyle.Bold)
                Else
                    l_control.Font = New System.Drawing.Font(l_control.Font, System.Drawing.FontStyle.Regular)
                End If

            Else
                ' The template is inserted and read back so its font and colours can be taken. The
                ' text is then cleared, so only the template's formatting stays on the control.
                l_control.SelectedRtf = l_rtf
                l_control.SelectAll()
                Dim var_font As System.Drawing.Font = l_control.SelectionFont
                Dim Var_forecolor As System.Drawing.Color = l_control.SelectionColor
                Dim var_backcolour As System.Drawing.Color = l_control.SelectionBackColor
                l_control.Text = ""
                l_control.Font = var_font
                l_control.ForeColor = Var_forecolor
                l_control.BackColor = var_backcolour
            End If
        End If

    End Sub
    ''' <summary>
    ''' Does nothing when g_belge is True. A right-click sets _sppformat_4 to hidden and then to
    ''' visible, so it is shown even if it was already showing.
    ''' </summary>
    Private Sub Text2_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles text2.MouseDown
        If g_belge = True Then Exit Sub
        Activate()
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            MDIForm1._sppformat_4.Visible = False
            MDIForm1._sppformat_4.Visible = True
        End If
    End Sub
    Private Sub text2_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles text2.MouseUp
        Activate()

    End Sub
    Private Sub Text4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.GotFocus
        Text4.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
End Class
