' Reloads a saved prescription chosen in Combodateordo into the editors, checks a date typed in
' _textinf2_8, looks for narcotic codes, flags unsaved edits, sorts ListView_DMP by column and
' hides popups on outside clicks. Renewal first queries S_Ordo: a matching row takes the
' structured path, and otherwise the ordonnance row's texts are appended to the ordonnance and
' ordo2 boxes, the rmo flag is restored and 7-character CIP codes are added to myarrayinter.
' AddClickHandlers must run over a control tree before GlobalMouseDown receives clicks from it.
Imports System.Drawing.Printing
Imports DMPa
Imports System.Threading.Thread
Imports DAO
Imports System.Data.OleDb
Imports System.Net.Http
Imports System.Text.Json

Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form



    Private Structure tabformat
        Dim enabled As Boolean
        Dim rtftext As String
        Dim FontName As String
        Dim FontSize As Short
    End Structure

    Private Sub command3d2_Click(sender As Object, e As EventArgs) Handles command3d2.Click
        Dim histo As Short
        ' Integer division by &H10000 shifts the modifier bits down, so Shift alone gives 1, Ctrl
        ' 2, Shift+Ctrl 3 and Alt 4.
        Dim keyCode As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim stringcip As String = ""
        Dim c As Object
        Dim j As Object
        Dim rtf1 As String = ""
        Dim text1 As String = ""
        Dim myresultset As Recordset

        ' arrayidentordo must follow the combo's item order, because the selected index picks the
        ' id. A row here marks the prescription as stored in structured form.
        myresultset = mydb.OpenRecordset("select * from S_Ordo where idpatient=" & identgene & " and idordosimple = " & arrayidentordo(Combodateordo.SelectedIndex), RecordsetTypeEnum.dbOpenDynaset, dbOptions)


        'Renouvellement de l'ordonnance Structurée
        If Not myresultset.EOF Then
            ' A missing ini key reads as 0, which counts as structured mode being off.
            If GetPrivateProfileInt("ordo_struct", "ordo_struct", 0, Filenameini) = 1 Then
                If Not Os.Visible Then Me._Imagetab_4.PerformClick()
                ' The S_Ordo id is handed over before the load, renew and display calls, which run
                ' in this order.
                Os.IdOrdoStruct = myresultset.Fields("id").Value
                Os.ChargerOrdonnance(False)
                Os.Renouveller()
                Os.Afficher()
            Else
                MsgBox("Cette ordonnance a été générée en mode structurée, " & vbCrLf & "le mode structurée n'étant pas actif sur ce poste" & vbCrLf & _
                       "vous ne pouvez pas renouveler cette ordonnance.", vbInformation)
            End If
            ' The recordset is closed in both branches before the variable is reused for the
            ' ordonnance query.
            myresultset.Close()
        Else
            myresultset.Close()

            ' vbNo is the default, so the deletion at the end runs only if the user explicitly
            ' answers Yes.
            Response = vbNo
            'contrôle des droits du praticien
            If vsupordoold = 0 Then

                If controle_droit(Me.Name, "Suppression") Then
                    g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
                    g_MSG1 = FlashScreen.ChargerRessource(175, "", "", "", "", "")
                    ' 563 is 3 + 48 + 512: Yes/No/Cancel buttons, exclamation icon, third button
                    ' as default.
                    DgDef = 563

                    ' Yes deletes the old prescription after copying, No keeps it, and Cancel
                    ' stops before anything is loaded.
                    Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                    If Response = vbCancel Then Exit Sub
                End If
            End If

            'Retour en arrière du mode Structuré pour repasser en mode Standard
            If GetPrivateProfileInt("ordo_struct", "ordo_struct", 0, Filenameini) = 1 Then
                If Os.Visible Then Call Os_RevenirEnModeNormal(Os, Nothing)
                ' If the screen is still visible after the revert attempt, renewal stops here
                ' rather than mixing the two modes.
                If Os.Visible Then Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            If Trim(arrayidentordo(Combodateordo.SelectedIndex)) <> "" Then

                myresultset = mydb.OpenRecordset("select * from ordonnance where ordonnance.identordonnance = " & Trim(arrayidentordo(Combodateordo.SelectedIndex)), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                ' BOF and EOF both true means no row, so the code jumps straight to closing the
                ' recordset.
                If myresultset.BOF And myresultset.EOF Then GoTo sortie 'true si erreur
                stringcip = ""
                With myresultset
                    'texte standard
                    If Not IsDBNull(myresultset.Fields("Texte").Value) Then
                        histo = 0
                        ' histo is passed as 1 when the box already holds text, so add_richtextbox
                        ' knows the renewed text joins existing content.
                        If ordonnance.Text <> "" Then histo = 1
                        rtf1 = ""
                        text1 = ""
                        If Not IsDBNull(myresultset.Fields("Rtf").Value) Then rtf1 = myresultset.Fields("Rtf").Value
                        If Not IsDBNull(myresultset.Fields("Texte").Value) Then text1 = myresultset.Fields("Texte").Value
                        ' With no Datemaj the stored RTF is discarded and only the plain text is
                        ' passed on.
                        If IsDBNull(myresultset.Fields("Datemaj").Value) Then rtf1 = ""
                        add_richtextbox(ordonnance, rtf1, text1, True, histo, Nothing)
                    End If
                    'saisie 2
                    If Not IsDBNull(myresultset.Fields("texte2").Value) Then
                        ' Checkbz is ticked only when texte2 has content, before ordo2 is filled.
                        If Me.Checkbz.Checked = False Then
                            Me.Checkbz.Checked = True
                        End If


                        histo = 0
                        If ordo2.Text <> "" Then histo = 1
                        rtf1 = ""
                        text1 = ""
                        If Not IsDBNull(myresultset.Fields("rtf2").Value) Then rtf1 = myresultset.Fields("rtf2").Value
                        If Not IsDBNull(myresultset.Fields("texte2").Value) Then text1 = myresultset.Fields("texte2").Value
                        If IsDBNull(myresultset.Fields("Datemaj").Value) Then rtf1 = ""
                        add_richtextbox(ordo2, rtf1, text1, True, histo, Nothing)
                    End If
                    'ordo ro
                    If Not IsDBNull(myresultset.Fields("rmo").Value) Then
                        ' Only the value 1 changes Crmo; any other value leaves its current state
                        ' untouched.
                        If myresultset.Fields("rmo").Value = 1 Then Crmo.Checked = True
                    End If

                    'vidal interractions suppleméntaires CIP stockés dans ordo table
                    If Not IsDBNull(myresultset.Fields("cip").Value) Then
                        If myresultset.Fields("cip").Value <> "" Then

                            ' Splits on ';'. For "1234567;89;7654321" (x = 18): j runs 1–7 and
                            ' stops on ';' at 8, keeping the code. Next moves j to 9, "89" stops
                            ' at 11 and is dropped. "7654321" stops at j = 19, one past the end.
                            ' Next then gives 20 and the loop exits.
                            x = Len(myresultset.Fields("cip").Value)
                            For j = 1 To x
                                stringcip = ""
                                c = Mid(myresultset.Fields("cip").Value, j, 1)

                                ' Mid past the end returns "", so the check j <> x + 1 ends the
                                ' last segment when there is no trailing ';'.
                                Do While (c <> ";"c And j <> x + 1)
                                    stringcip = stringcip & c
                                    j = j + 1
                                    c = Mid(myresultset.Fields("cip").Value, j, 1)

                                Loop
                                ' Segments of any other length, including empty ones from ";;",
                                ' are dropped without notice.
                                If Len(stringcip) = 7 Then
                                    vidxinter = vidxinter + 1
                                    ' vidxinter is not reset here, so codes are appended after any
                                    ' already collected. The new code goes in column vidxinter -
                                    ' 1, and only the last dimension can be resized with Preserve.
                                    ReDim Preserve myarrayinter(1, vidxinter)
                                    myarrayinter(0, vidxinter - 1) = stringcip
                                    myarrayinter(1, vidxinter - 1) = ""
                                End If

                            Next j


                            ' The button turns on only when the two counters together exceed 1,
                            ' and ctlmdvidal runs automatically only when g_vidal is set and
                            ' vctlinter is "auto".
                            If vidxinter + vidxtld > 1 Then
                                btinter.Enabled = True
                                btinter.BackColor = System.Drawing.Color.Blue
                                btinter.ForeColor = System.Drawing.Color.White
                                If g_vidal = True Then
                                    If vctlinter = "auto" Then ctlmdvidal()
                                End If
                            End If
                        End If
                    End If
                End With
sortie:         myresultset.Close()
            End If

            If Response = vbYes Then
                ' The Tag is set before the click, and the click happens only after the old
                ' content has been copied into the editors.
                Commandsup.Tag = "no_msg"
                Commandsup.PerformClick()
            End If
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' An empty box is accepted as is. Other text is parsed with the current culture and rewritten
    ''' as dd/MM/yyyy.
    ''' </summary>
    Private Sub _textinf2_8_Leave(sender As Object, e As EventArgs) Handles _textinf2_8.Leave
        If _textinf2_8.Text = "" Then
            Exit Sub
        End If
        _textinf2_8.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
        g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        g_MSG1 = FlashScreen.ChargerRessource(135, "", "", "", "", "")
        Try
            _textinf2_8.Text = Convert.ToDateTime(_textinf2_8.Text).ToString("dd/MM/yyyy")
            ' A positive day difference means the date is after today. With today 10/03, 11/03
            ' gives 1 and is rejected, while today itself passes.
            If DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), DateValue(_textinf2_8.Text)) > 0 Then
                Beep()
                MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
                ' FromOle(192) is red 192 in OLE BGR order. Unlike the parse-failure branch, this
                ' branch does not refocus the box.
                _textinf2_8.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Exit Sub
            End If
        Catch ex As Exception
            Beep()
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            _textinf2_8.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
            _textinf2_8.SelectionStart = 0
            _textinf2_8.Focus()
        End Try
    End Sub
    Private Sub SSCheckAllait_CheckedChanged(sender As Object, e As EventArgs) Handles SSCheckAllait.CheckedChanged
        If SSCheckAllait.Checked Then
            ' The date is filled in directly, so the Leave check runs only if the user later edits
            ' and leaves the box.
            _textinf2_8.Text = Now.ToString("dd/MM/yyyy")
        Else
            _textinf2_8.Text = ""
        End If
    End Sub
    Private Function V_VerifierStupefiants() As Boolean
        Dim i As Integer
        Dim DiagChoisi(0) As String
        V_VerifierStupefiants = False
        Try
            ' Index 0 is skipped. Any line whose code returns more than 0 sets True. An exception,
            ' for example when Lignes is empty, is swallowed and keeps whatever result was reached
            ' so far.
            For i = 1 To UBound(OrdoStruct_Renamed.Lignes, 1)
                If IsStupefiant_Bcb(OrdoStruct_Renamed.Lignes(i).Code) > 0 Then V_VerifierStupefiants = True
            Next
        Catch ex As Exception
        End Try
    End Function
    Private Sub Combodateordo_LostFocus(sender As Object, e As EventArgs) Handles Combodateordo.LostFocus
        ' Moves the caret to the end of the text when focus leaves.
        Combodateordo.SelectionStart = Combodateordo.Text.Length
    End Sub
    Private Sub Text13_TextChanged(sender As Object, e As EventArgs) Handles Text13.TextChanged
        ' Any text change enables save and cancel and sets l_savephysio, even when the change
        ' comes from code.
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savephysio = True
    End Sub
    Private Sub ListView_DMP_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView_DMP.ColumnClick
        If g_col <> e.Column Then g_col = e.Column
        ' g_sort alternates on every click whatever the column, so after a descending sort a click
        ' on another column sorts ascending. Starting from 0 or 2, the first click sorts
        ' ascending.
        If g_sort = 1 Then
            g_sort = 2
            ListView_DMP.ListViewItemSorter = New ListViewItemComparer(e.Column, SortOrder.Descending)
        Else
            g_sort = 1
            ListView_DMP.ListViewItemSorter = New ListViewItemComparer(e.Column, SortOrder.Ascending)
        End If
    End Sub


    Private Sub ListView_DMP_MouseEnter(sender As Object, e As EventArgs) Handles ListView_DMP.MouseEnter
        'TEMPO 11/12/2019 MODE SOMBRE
#If SOMBRE = 0 Then
        ' The first legend takes the list's colours reversed. This is compiled in only when SOMBRE
        ' is 0.
        legende1.BackColor = ListView_DMP.ForeColor
        legende1.ForeColor = ListView_DMP.BackColor
        legende2.BackColor = System.Drawing.Color.Blue
        legende2.ForeColor = System.Drawing.Color.AliceBlue
#End If
    End Sub
    Private Sub AddClickHandlers(ctrl As Control)
        ' Recurses through every descendant present at call time. Controls added later get no
        ' handler, and a second call would attach it twice.
        AddHandler ctrl.MouseDown, AddressOf GlobalMouseDown
        For Each c As Control In ctrl.Controls
            AddClickHandlers(c)
        Next
    End Sub

    Private Sub GlobalMouseDown(sender As Object, e As MouseEventArgs)
        ' The click point is converted into AnteStruct1 client coordinates so it can be tested
        ' against the Bounds of AnteStruct1.f and editMnu.
        Dim pnt As Point = CType(sender, Control).PointToScreen(e.Location)
        pnt = AnteStruct1.PointToClient(pnt)

        If AnteStruct1.f.Visible Then
            If Not AnteStruct1.f.Bounds.Contains(pnt) Then
                ' A click from a direct child of AnteStruct1 hides it only while
                ' disablenextnodeSelect is False, and clicks anywhere else hide it
                ' unconditionally.
                If sender.parent.name = AnteStruct1.Name Then
                    If AnteStruct1.disablenextnodeSelect = False Then
                        AnteStruct1.f.Hide()
                    End If
                Else
                    AnteStruct1.f.Hide()
                End If
            End If

        End If

        If AnteStruct1.editMnu.Visible Then
            ' editMnu is hidden by any click outside its bounds, with no exception.
            If Not AnteStruct1.editMnu.Bounds.Contains(pnt) Then
                AnteStruct1.editMnu.Hide()
            End If
        End If

    End Sub


    Private Sub Form4ord_MenuStart(sender As Object, e As EventArgs) Handles Me.MenuStart

    End Sub
End Class
