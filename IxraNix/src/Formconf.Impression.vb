' Prints address lists of colleagues: a modal dialog chooses either the focused list row or every
' row matching the search boxes, and whether specialty and contact details are included. The
' matching rows come through DAO from confrere, from the table named by vtb_confautre, or from the
' colleagues linked to the current identgene, depending on the form's Tag. A template is then
' streamed one character at a time. Its %name placeholders are replaced by the vT0–vT14 values,
' the date or the formatted list, and the result is written out and passed to executefichier. The
' Combo1 handlers keep the combo's refresh and focus behaviour in step with the form's mode.
Imports DMPa.Dicom
Imports IxraNix.Declaration
Imports IxraNix.DLL
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports System.Xml.Serialization
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

Partial Friend Class Formconf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appended after "order by" in the multi-row printout queries of BTimprimer_Click.
    ''' </summary>
    Private varsorted As String
    ''' <summary>
    ''' Merges the chosen colleagues into the modliste.rtf template, writes adliste.rtf and opens it
    ''' in the word processor. Failures end in erreur, which sets g_echec.
    ''' </summary>
    Private Sub BTimprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTimprimer.Click

        ' tampon1 holds the output line being built; it is written at each line feed, before each
        ' placeholder and once more after the loop.
        Dim tampon As String = ""
        Dim tampon1 As String = ""
        Dim phrase As String = ""
        ' tamponfic keeps the delimiter that ended a placeholder name, so it can be written back
        ' after the substituted value.
        Dim tamponfic As String = ""
        Dim tamponcar As String = ""
        Dim i As Short
        Dim autrepgm As String = ""


        Dim critere As String = ""
        Dim listing As String = ""
        Dim endlistmedtrait As String = ""
        ' rsouvert and modouvert tell the erreur handler which of the recordset and template file
        ' it must close.
        Dim rsouvert As Boolean = False
        Dim modouvert As Boolean = False

        ' Any failure before the files are opened lands in erreur, which reports the error, sets
        ' g_echec and opens nothing.
        On Error GoTo erreur

        listing = varpathmod & "modliste.rtf"
        endlistmedtrait = varpathmod & "adliste.rtf"

        ' With vconfttxdef "yes" an empty program name goes to executefichier; otherwise the
        ' program path is built from varpathelp through jusquainverse.
        If vconfttxdef = "yes" Then
            autrepgm = ""
        Else
            autrepgm = jusquainverse(varpathelp, "\") & "fisipad.exe"
        End If

        FormMSG.Show()
        FormMSG.Hide()

        ' Read before the dialog for every choice, so a list with no focused item fails into
        ' erreur even for the search printouts.
        Dim itm = ListView1.FocusedItem.Index
        FormMSG.Text = FlashScreen.ChargerRessource(249)
        FormMSG.SSFrame1.Text = ""
        FormMSG.Option1.Text = FlashScreen.ChargerRessource(250)
        FormMSG.Option2.Text = FlashScreen.ChargerRessource(251)
        FormMSG.Option3.Text = FlashScreen.ChargerRessource(252)
        FormMSG.Option4.Text = FlashScreen.ChargerRessource(253)
        FormMSG.ShowDialog()

        ' vMSG is set by the dialog: 0 ends without printing, 1 and 3 print the focused row, and 2
        ' and 4 print the search result.
        Select Case vMSG

            Case 0
                Exit Sub
            Case 1, 3

                Select Case Tag
                    Case "confrere", "recherche", "traitant"

                        ' Sub-item 5 of the focused row supplies the identconfrere key that picks
                        ' the single colleague.
                        Msg = "select DISTINCTROW confrere.* , specialites.specialite from confrere left JOIN specialites " & _
                        "ON confrere.identspe = specialites.identspe " & _
                         " where confrere.identconfrere = " & Trim(ListView1.Items(itm).SubItems(5).Text)

                    Case "autre"

                        Msg = "select DISTINCTROW " & vtb_confautre & ".* , specialites.specialite from " & vtb_confautre & " left JOIN specialites " & _
                         "ON " & vtb_confautre & ".identspe = specialites.identspe " & _
                          "where " & vtb_confautre & ".identconfrere = " & Trim(ListView1.Items(itm).SubItems(5).Text)

                    Case Else

                End Select
                mylistmedtrait = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                rsouvert = True
                ' An empty result closes the recordset and leaves without writing or opening any
                ' file, and g_echec stays unchanged.
                If mylistmedtrait.BOF And mylistmedtrait.EOF Then mylistmedtrait.Close() : Exit Sub
            Case 2, 4
                ' Each filled box adds a prefix match, and doubled quotes keep the typed text
                ' inside the literal; for example, Dupont gives confrere.nom Like "Dupont*".
                If _R_nom_0.Text <> "" Then critere = critere & " (((confrere.nom) Like " & Chr(34) & Replace(_R_nom_0.Text, Chr(34), Chr(34) & Chr(34)) & "*" & Chr(34) & "))"
                If _R_nom_1.Text <> "" Then
                    ' " and " is added only when a criterion already exists, so the first one
                    ' never starts with it.
                    If critere <> "" Then critere = critere & " and "

                    critere = critere & " (((specialites.specialite) Like " & Chr(34) & Replace(_R_nom_1.Text, Chr(34), Chr(34) & Chr(34)) & "*" & Chr(34) & "))"

                End If
                If _R_nom_2.Text <> "" Then
                    If critere <> "" Then critere = critere & " and "

                    critere = critere & " (((confrere.cpa) Like " & Chr(34) & Replace(_R_nom_2.Text, Chr(34), Chr(34) & Chr(34)) & "*" & Chr(34) & "))"

                End If
                If _R_nom_3.Text <> "" Then
                    If critere <> "" Then critere = critere & " and "

                    critere = critere & " (((confrere.ville) Like " & Chr(34) & Replace(_R_nom_3.Text, Chr(34), Chr(34) & Chr(34)) & "*" & Chr(34) & "))"

                End If
                If _R_nom_4.Text <> "" Then
                    If critere <> "" Then critere = critere & " and "

                    ' The phone box matches a colleague whose tel or telp starts with the typed
                    ' text.
                    critere = critere & " ((((confrere.tel) Like " & Chr(34) & Replace(_R_nom_4.Text, Chr(34), Chr(34) & Chr(34)) & "*" & Chr(34) & ")) or " & _
                        " (((confrere.telp) Like " & Chr(34) & Replace(_R_nom_4.Text, Chr(34), Chr(34) & Chr(34)) & "*" & Chr(34) & ")))"

                End If
                ' With every box empty no where clause is added, so the whole chosen source is
                ' printed.
                If critere <> "" Then critere = " where " & critere

                Select Case Tag
                    Case "confrere", "recherche"


                        ' varsorted must hold a column list. If it is empty, "order by" is left
                        ' dangling and the query fails into erreur.
                        Msg = "select DISTINCTROW confrere.* , specialites.specialite from confrere left JOIN specialites " & _
                                "ON confrere.identspe = specialites.identspe  " & critere & "  order by " & varsorted

                    Case "autre"


                        Msg = "select DISTINCTROW " & vtb_confautre & ".* , specialites.specialite from " & vtb_confautre & " left JOIN specialites " & _
                                "ON " & vtb_confautre & ".identspe = specialites.identspe  " & critere & " order by " & varsorted

                    Case "traitant"

                        ' This source ignores the search boxes and keeps only the colleagues
                        ' linked through medtraitant to the current identgene.
                        Msg = "SELECT DISTINCTROW confrere.*, specialites.specialite " & _
                            "FROM (confrere INNER JOIN medtraitant ON confrere.identconfrere = medtraitant.identconfrere ) " & _
                            "left JOIN specialites ON confrere.identspe = specialites.identspe " & _
                            "WHERE medtraitant.identgene=" & identgene & " order by " & varsorted


                End Select

                mylistmedtrait = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                rsouvert = True
                If mylistmedtrait.BOF And mylistmedtrait.EOF Then mylistmedtrait.Close() : Exit Sub
        End Select
        ' vMSG now becomes a detail flag. Choices 3 and 4 set it to -1 and choices 1 and 2 set it
        ' to 0, which the And tests in the list loop rely on.
        If vMSG > 2 Then
            vMSG = -1

        Else
            vMSG = 0
        End If


        Cursor.Current = Cursors.WaitCursor
        ' The template is opened with record length 255, but the loop below reads it one character
        ' at a time.
        FileOpen(1, listing, OpenMode.Input, , , 255)
        modouvert = True
        FileOpen(2, endlistmedtrait, OpenMode.Output)
        ' From here on, errors jump to err_1Renamed, so a failed merge still writes what was
        ' built, closes everything and opens the partial output.
        On Error GoTo err_1Renamed

        i = 0

        While Not EOF(1)

            ' Carriage returns are dropped and line feeds flush the buffer, so output line breaks
            ' come only from PrintLine.
            tamponcar = InputString(1, 1)
            If tamponcar <> Chr(13) Then

                If tamponcar = Chr(10) Then

                    PrintLine(2, tampon1)
                    tampon1 = ""
                Else
                    If tamponcar = "%" Then
                        ' The text read so far is written as its own line before the placeholder
                        ' is resolved.
                        PrintLine(2, tampon1)
                        tampon1 = ""
                        phrase = ""
                        ' Reading stops at a delimiter, and that delimiter is also appended to
                        ' phrase; if the file ends inside a name, InputString raises an error,
                        ' which err_1Renamed handles.
                        While tamponcar <> "\" And tamponcar <> " " And tamponcar <> "," And tamponcar <> "." And tamponcar <> Chr(10) And tamponcar <> Chr(13) And tamponcar <> ")" And tamponcar <> "{" And tamponcar <> "}"

                            tamponcar = InputString(1, 1)
                            phrase = phrase & tamponcar
                        End While

                        ' For example, "%T3}" gives the phrase "T3}", so tamponfic is "}" and
                        ' phrase is "T3". The phrase is never empty here, because the loop always
                        ' reads at least one character.
                        tamponfic = Microsoft.VisualBasic.Right(phrase, 1)
                        phrase = Trim(Microsoft.VisualBasic.Left(phrase, Len(phrase) - 1))

                        Select Case phrase

                            Case "T0"
                                phrase = vT0
                            Case "T1"
                                phrase = vT1
                            Case "T2"
                                phrase = vT2
                            Case "T3"
                                phrase = vT3
                            Case "T4"
                                phrase = vT4
                            Case "T5"
                                phrase = vT5
                            Case "T6"
                                phrase = vT6
                            Case "T7"
                                phrase = vT7
                            Case "T8"
                                phrase = vT8
                            Case "T9"
                                phrase = vT9
                            Case "T10"
                                phrase = vT10
                            Case "T11"
                                phrase = vT11
                            Case "T12"
                                phrase = vT12
                            Case "T13"
                                phrase = vT13
                            Case "T14"
                                phrase = vT14
                            ' %date becomes today's date in day/month/year form.
                            Case "date"
                                phrase = Format(Now, "dd/MM/yyyy")
                            Case "liste"
                                tampon = phrase
                                phrase = ""

                                ' Each record becomes a block that starts with two RTF \par
                                ' breaks, and null fields are skipped. The loop leaves the
                                ' recordset at EOF, so a second %liste yields nothing.
                                While mylistmedtrait.EOF = False
                                    phrase = phrase & "\par "
                                    phrase = phrase & "\par "
                                    ' Not IsDBNull gives True, which is -1 as a number, and it is
                                    ' And-ed bitwise with vMSG: -1 And -1 is non-zero, so the
                                    ' field is printed, while -1 And 0 is 0, so specialty, tel,
                                    ' fax and autres appear only for choices 3 and 4.
                                    If Not IsDBNull(mylistmedtrait.Fields("specialite").Value) And vMSG Then
                                        phrase = phrase & Trim(mylistmedtrait.Fields("specialite").Value) & "\par "
                                    End If

                                    If Not IsDBNull(mylistmedtrait.Fields("Titre").Value) Then
                                        phrase = phrase & Trim(mylistmedtrait.Fields("Titre").Value) & " "
                                    End If
                                    If Not IsDBNull(mylistmedtrait.Fields("nom").Value) Then
                                        phrase = phrase & Trim(mylistmedtrait.Fields("nom").Value) & " "
                                    End If

                                    If Not IsDBNull(mylistmedtrait.Fields("prenom").Value) Then
                                        phrase = phrase & Trim(mylistmedtrait.Fields("prenom").Value)
                                    End If
                                    If Not IsDBNull(mylistmedtrait.Fields("adresse").Value) Then
                                        phrase = phrase & "\par " & Trim(mylistmedtrait.Fields("adresse").Value)
                                    End If
                                    If Not IsDBNull(mylistmedtrait.Fields("cpa").Value) Then
                                        phrase = phrase & "\par " & mylistmedtrait.Fields("cpa").Value & " "
                                    End If

                                    If Not IsDBNull(mylistmedtrait.Fields("ville").Value) Then
                                        phrase = phrase & mylistmedtrait.Fields("ville").Value
                                    End If
                                    If Not IsDBNull(mylistmedtrait.Fields("tel").Value) And vMSG Then
                                        phrase = phrase & "\par tel: " & mylistmedtrait.Fields("tel").Value
                                    End If
                                    If Not IsDBNull(mylistmedtrait.Fields("fax").Value) And vMSG Then
                                        phrase = phrase & "\par  fax: " & mylistmedtrait.Fields("fax").Value
                                    End If
                                    If Not IsDBNull(mylistmedtrait.Fields("autres").Value) And vMSG Then
                                        phrase = phrase & "\par  autres: " & mylistmedtrait.Fields("autres").Value
                                    End If

                                    mylistmedtrait.MoveNext()
                                End While
                            Case Else
                                ' An unknown name is put back with its %, so a literal "%" in the
                                ' template passes through unchanged.
                                phrase = "%" & phrase
                        End Select
                        ' The replacement plus its delimiter takes the place of the single
                        ' character and is added to the buffer like any other text.
                        tamponcar = phrase & tamponfic
                    End If


                    tampon1 = tampon1 & tamponcar
                End If
            End If

        End While
err_1Renamed:
        ' Writes a last line that has no closing line feed, as well as whatever was built before
        ' an error.
        PrintLine(2, tampon1)

        FileClose(1)
        FileClose(2)
        mylistmedtrait.Close()



        executefichier(autrepgm, endlistmedtrait, Me.Handle.ToInt32)

        Cursor.Current = Cursors.Default


        Exit Sub
erreur:
        Cursor.Current = Cursors.Default

        ' The runtime codes 52 (bad file name or number), 70 (permission denied) and 55 (file
        ' already open) are reported as the word processor still holding the files.
        Select Case Err.Number

            Case 52, 70
                MsgBox("Une session du traitement de texte est déja ouverte." & vbCrLf & _
                "Fermer cette session pour en ouvrir une nouvelle !", MsgBoxStyle.Critical, "Attention")
            Case 55
                MsgBox("Une session du traitement de texte sur le fichier " & endlistmedtrait & ", est déja ouverte." & vbCrLf & _
                 "Fermer cette session pour en ouvrir une nouvelle !", MsgBoxStyle.Critical, "Attention")
            Case Else
                MsgBox(" Erreur n° " & CStr(Err.Number) & ". Erreur d'impression !", MsgBoxStyle.Critical, "Attention")
        End Select
        If modouvert Then FileClose(1)
        If rsouvert Then mylistmedtrait.Close()
        ' g_echec is set only on this path; a successful print and an empty result both leave it
        ' untouched.
        g_echec = True

        Exit Sub

        Resume Next

    End Sub

    Private Sub BTsupprimexam_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles BTsupprimexam.Click
        Dim Index As Object = 0
        ' All deletion work is done by delconf.
        delconf()
    End Sub

    Private Sub Combo1_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo1.TextChanged
        rafraichirEnregistrerTextChanged()
    End Sub
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo1.SelectedIndexChanged

        ' A non-empty _SSPanel5_1.Tag suppresses the refresh. Otherwise a selection behaves like a
        ' text change followed by pressing Enter.
        If _SSPanel5_1.Tag <> "" Then Exit Sub
        Combo1_TextChanged(Combo1, New System.EventArgs())
        Combo1_KeyDown(Combo1, New System.Windows.Forms.KeyEventArgs(Keys.Enter))

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Combo1_DropDown(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo1.DropDown
    End Sub

    Private Sub Combo1_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo1.Enter

        ' In traitant mode, focus moves on to Anote when it is enabled, and while Form2 is in
        ' recherche mode it moves to BTfermexam, so the combo does not keep focus in those modes.
        If Tag = "traitant" Then
            If Anote.Enabled = True Then Anote.Focus()
        End If

        If Form2.SSCommand1.Tag = "recherche" Then

            BTfermexam.Focus()
        End If

        ' FromOle reads the literal in OLE blue-green-red byte order, not as RGB.
        Combo1.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)

    End Sub

End Class
