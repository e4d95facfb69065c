' Handles the prescription-phrase combo box on this form and fills the list of the patient's
' earlier prescriptions. Pressing Enter in the combo adds the phrase to the rich-text prescription
' vordo. It then looks the phrase up in the table named by vtb_comboordo, appends its cip or ident
' to myarrayinter and may run the CIP check. KeyPress gives type-ahead completion, and KeyDown and
' KeyUp set the shared vkeycombo flag. comboordoprecedente fills Combodateordo with dates and
' arrayidentordo with the matching ids, so a list index selects the same prescription in both.
Imports DAO
Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the date text of the row being read in comboordoprecedente, formatted as dd/MM/yyyy
    ''' before it is added to the list.
    ''' </summary>
    Dim Cordo As String
    ''' <summary>
    ''' Next free slot in arrayidentordo; after the loop it equals the number of prescriptions
    ''' loaded.
    ''' </summary>
    Dim numarray As Short
    Dim l_cip As String
    Dim l_ident As Integer
    ''' <summary>
    ''' Index in arrayidentordo whose id equals g_ident_ordo; it keeps its old value when no row
    ''' matches.
    ''' </summary>
    Dim l_numarray As Integer


    Private Sub Comboordonnance_DropDown(eventSender As Object, eventArgs As EventArgs) Handles Comboordonnance.DropDown
        ' Clearing the selection before the list opens lets the next pick raise a selection event
        ' even if the same item is chosen again.
        Comboordonnance.SelectedIndex = -1 'Causes next event to occur (click event)

        ' Column 1 is shrunk to 1 pixel, and column 2 takes all the width left after column 0.
        TLP_Combo_presc.ColumnStyles(1).Width = 1 ' disparition vignette
        TLP_Combo_presc.ColumnStyles(2).Width = TLP_Combo_presc.Width - TLP_Combo_presc.ColumnStyles(0).Width

        vdowncombo = -1
        vkeycombo = -1

    End Sub

    Private Sub Comboordonnance_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Comboordonnance.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim rs As Recordset
        Dim refor As String
        Dim affdos As String = ""
        Dim varsaut As Short
        Dim vartextrmo As String = ""
        Dim vartext As String = ""

        ' Together with KeyUp, which sets it back to -1, this flag is 0 only while a key is held
        ' down.
        vkeycombo = 0 'recupe de keypress

        If KeyCode = System.Windows.Forms.Keys.Enter Then

            If Trim(Comboordonnance.Text) = "" Then
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If


            If g_num_medic Then
                refor = Microsoft.VisualBasic.Chr(g_asc_num) & Vsepaposo
            Else
                refor = Vsepaposo
            End If

            ' varsaut picks the line-break handling for the insertion. It is 0 when all of vordo
            ' is selected or the caret is at the start. Otherwise Mid, which counts from 1, reads
            ' the character just before the caret: a line feed gives 1 and any other character
            ' gives 2.
            If Len(vordo.Text) = vordo.SelectionLength Or vordo.SelectionStart = 0 Then

                varsaut = 0
            Else
                If Asc(Mid(vordo.Text, vordo.SelectionStart, 1)) = 10 Then
                    varsaut = 1
                Else
                    varsaut = 2
                End If
            End If
            vartext = refor & Comboordonnance.Text

            vartextrmo = vartext
            ' GESTION tableau
            affdos = ""


            ' The ini keys are checked in order. With formatRTF0 on, the text fills the
            ' PRESCRIPTION field of formatTab(0). Otherwise formatRTF2 fills the ORDONNANCE field
            ' of formatTab(2). With neither, only the line breaks of the plain text are converted
            ' and affdos stays empty.
            If GetPrivateProfileInt("ordonnance", "formatRTF0", 0, Filenameini) Then
                affdos = replace_saut_TEXT_RTF(vartextrmo)
                affdos = replaceword(formatTab(0).rtftext, affdos, "PRESCRIPTION")

            ElseIf GetPrivateProfileInt("ordonnance", "formatRTF2", 0, Filenameini) Then
                affdos = replace_saut_TEXT_RTF(vartextrmo)
                affdos = replaceword(formatTab(2).rtftext, affdos, "ORDONNANCE")
            Else
                vartextrmo = replace_saut_TEXT_RTF(vartextrmo)
            End If





            add_richtextbox(vordo, affdos, vartextrmo, False, varsaut, 0)


            ' The phrase is trimmed and every double quote inside it is doubled, so it stays
            ' inside the quoted SQL literal. A phrase with no row in the table is still inserted,
            ' but no code is recorded.
            Msg = "SELECT  DISTINCTROW * from  " & vtb_comboordo & "  where texte = """ & Replace(Trim(Comboordonnance.Text), """", """""") & """"
            rs = mydb.OpenRecordset(Msg, dbOpenDynaset, dbOptions)
            If rs.BOF And rs.EOF Then
                rs.Close()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            ' A true rmo value only ticks Crmo. A false or null value leaves the box as it was.
            If Not IsDBNull(rs.Fields("rmo").Value) Then
                If CBool(rs.Fields("rmo").Value) Then
                    Crmo.Checked = True
                End If
            End If

            l_cip = 0
            l_ident = 0
            vidxinter = vidxinter + 1
            ' Each accepted phrase adds one column to myarrayinter. Row 0 holds the cip, or ""
            ' when it is null, and row 1 holds the phrase text.
            ReDim Preserve myarrayinter(1, vidxinter)
            If Not IsDBNull(rs.Fields("cip").Value) Then
                myarrayinter(0, vidxinter) = rs.Fields("cip").Value

                ' A cip of "0" counts as having no code, so the row's identcomboordo is kept in
                ' l_ident instead.
                If rs.Fields("cip").Value <> "0" Then
                    l_cip = rs.Fields("cip").Value
                Else
                    l_ident = rs.Fields("identcomboordo").Value
                End If
            Else
                myarrayinter(0, vidxinter) = ""
                l_ident = rs.Fields("identcomboordo").Value
            End If
            myarrayinter(1, vidxinter) = Trim(Comboordonnance.Text)
            ' The CIP check runs when at least two items are listed between vidxinter and vidxtld,
            ' or when the ctlcid key is 1. A missing ctlcid key defaults to 1.
            If vidxinter + vidxtld > 1 Or GetPrivateProfileInt("vidal", "ctlcid", 1, Filenameini) = 1 Then
                controlecip()
            End If

            rs.Close()
            If Comboordonnance.Text <> "" Then
                If g_posoauto Then
                    btposoassis_ClickEvent(btposoassis, New System.EventArgs)
                End If
            End If

        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub comboordonnance_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles Comboordonnance.KeyPress
        Dim KeyAscii As Short = Microsoft.VisualBasic.Asc(eventArgs.KeyChar)
        ' Each typed double quote (34) is changed to an apostrophe (39) before it reaches the
        ' text.
        If KeyAscii = 34 Then
            KeyAscii = 39
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        ' recherche du meme mot sur une liste deroulante
        If Char.IsControl(eventArgs.KeyChar) Then Exit Sub
        With Comboordonnance
            ' The candidate is the text up to the caret plus the typed key. An exact match is
            ' tried first, then a prefix match. On a hit, the rest of the item is selected after
            ' the typed part. Handled is then set so the key is not inserted a second time.
            Dim text As String = .Text.Substring(0, .SelectionStart) + eventArgs.KeyChar
            Dim i As Integer = .FindStringExact(text)
            If i = -1 Then i = .FindString(text)
            If i > -1 Then
                .SelectedIndex = i
                .SelectionStart = text.Length
                .SelectionLength = .Text.Length - .SelectionStart
                eventArgs.Handled = True
            End If
        End With
    End Sub

    Private Sub comboordonnance_KeyUp(eventSender As Object, eventArgs As KeyEventArgs) Handles Comboordonnance.KeyUp

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        vkeycombo = -1 'recupe de keypress
    End Sub
    ''' <summary>
    ''' Sets fixed widths on TLP_Combo_Ordo, columns 1 and 2, when focus leaves the combo.
    ''' </summary>
    Private Sub comboordonnance_Leave(eventSender As Object, eventArgs As EventArgs) Handles Comboordonnance.Leave

        TLP_Combo_Ordo.ColumnStyles(1).Width = 100
        TLP_Combo_Ordo.ColumnStyles(2).Width = 17

    End Sub
    Private Sub comboordoprecedente()
        On Error GoTo Error_farenomWin


        Combodateordo.Items.Clear()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        oldordonnance.Text = ""
        Dim rs As Recordset
        ' With queconsultant at 0, every prescription of patient identgene is listed. Otherwise
        ' only those of varconsultant are listed. When sansconsultant is non-zero, rows with a
        ' null or empty consultant are also included. Newest dates come first, and identordonnance
        ' breaks ties.
        If GetPrivateProfileInt("ordonnance", "queconsultant", 0, Filenameini) = 0 Then
            Msg = "select * from ordonnance where ordonnance.identifiant = " & identgene & _
            " order by ordonnance.date desc,ordonnance.identordonnance DESC  "
        Else
            If GetPrivateProfileInt("ordonnance", "sansconsultant", 0, Filenameini) = 0 Then
                Msg = "select * from ordonnance where ordonnance.identifiant = " & identgene & " and ordonnance.consultant = """ & Replace(varconsultant, """", """""") & """" & _
                " order by ordonnance.date desc,ordonnance.identordonnance DESC  "
            Else
                Msg = "select * from ordonnance where ordonnance.identifiant = " & identgene & _
                                  " and (ordonnance.consultant = """ & Replace(varconsultant, """", """""") & """" & " or ordonnance.consultant Is Null or ordonnance.consultant=""""" & ")" & _
                "  order by ordonnance.date desc,ordonnance.identordonnance DESC  "

            End If

        End If


        rs = mydb.OpenRecordset(Msg, dbOpenDynaset, dbOptions)
        ' When there are no rows, the list and every action button are disabled.
        If rs.BOF And rs.EOF Then
            Combodateordo.Enabled = False
            Command3D0.Enabled = False
            Command3D1.Enabled = False
            Me.command3d2.Enabled = False
            Me.command3d20.Enabled = False
            Commandsup.Enabled = False
            rs.Close()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        Else
            Combodateordo.Enabled = True
            Command3D0.Enabled = True
            Command3D1.Enabled = True
            Me.command3d2.Enabled = True
            Me.command3d20.Enabled = True
            Commandsup.Enabled = True
        End If
        rs.MoveFirst()

        numarray = 0
        Do While rs.EOF <> True
            If Not IsDBNull(rs.Fields("Date").Value) Then
                Cordo = Trim(rs.Fields("Date").Value)

            Else
                Cordo = LSet("", Len(Cordo))
            End If


            Cordo = Convert.ToDateTime(Cordo).ToString("dd/MM/yyyy")
            Combodateordo.Items.Add((Cordo))

            ' The array grows by one per row, so arrayidentordo(i) is the id for Combodateordo
            ' item i.
            ReDim Preserve arrayidentordo(numarray)
            If Not IsDBNull(rs.Fields("identordonnance").Value) Then
                arrayidentordo(numarray) = rs.Fields("identordonnance").Value
            Else
                arrayidentordo(numarray) = ""
            End If

            If g_ident_ordo <> "" Then
                If arrayidentordo(numarray) = g_ident_ordo Then
                    l_numarray = numarray
                End If
            End If
            numarray = numarray + 1
            rs.MoveNext()

        Loop
        rs.Close()

        If Combodateordo.Items.Count > 0 Then
            Combodateordo.SelectedIndex = 0
            Cursor.Current = System.Windows.Forms.Cursors.Default
            ' When g_ttes_ordo is set, loadallordo runs after the first date is selected.
            If g_ttes_ordo Then
                loadallordo()
            Else
                Combodateordo.SelectedIndex = 0
            End If
        End If
        sans_selection_combo()
        Exit Sub

' On any error, Checkbz is unticked and hidden and vbizone is reset. Resume Next then continues
' with the statement after the one that failed.
Error_farenomWin:
        Checkbz.Checked = False
        Checkbz.Visible = False
        vbizone = 0
        Cordo = ""
        Resume Next
    End Sub

    ''' <summary>
    ''' Puts the caret at the end of the date text so nothing in it is left highlighted.
    ''' </summary>
    Sub sans_selection_combo()
        Combodateordo.SelectionStart = Combodateordo.Text.Length
    End Sub
End Class
