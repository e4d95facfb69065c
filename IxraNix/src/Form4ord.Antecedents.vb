' Builds and fills the antecedents area of the prescription form from settings in the ini file
' Filenameini. loadpa picks the display mode from the "option"/"AnteStruct" key: either the
' AnteStruct1 control, which is given the fonts, colours, database, ini file and patient id, or
' the TLP_Ante table of seven sections. In table mode it reads each section's visibility and
' height from the "ordonnance" ini section and then calls loadante, which copies combo contents,
' texts and section titles from the matching Form2 controls. loadante_patient does the same
' refresh for the current patient, reloading only the combos tagged "R". sizeante rescales the
' table's percent rows so that they add up to about 100.
Imports System.ComponentModel
Imports System.Drawing.Text

Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

#Disable Warning IDE1006 ' Styles de nommage
#Enable Warning IDE1006 ' Styles de nommage

    'fonction de redimension du tableau des ATCDS

    Private Sub sizeante()
        ' A table one pixel high or less has no room to share out, so the row styles are left as
        ' they are.
        If TLP_Ante.Height <= 1 Then
            Exit Sub
        End If
        Dim ligne_visible As Integer
        Dim nb_ligne As Integer
        ' Sums the percent heights of the shown rows. Rows set to zero by loadpa and rows of any
        ' other SizeType are skipped. CInt rounds the running total at each step, using banker's
        ' rounding: 14.5 gives 14, then 14 + 14.5 gives 28. The total can therefore differ a
        ' little from the exact sum.
        For Each ff As RowStyle In TLP_Ante.RowStyles
            If ff.SizeType = SizeType.Percent And ff.Height > 0 Then
                nb_ligne = CInt(nb_ligne + ff.Height)
                ligne_visible += 1
            End If
        Next
        ' Adds up the heights of the visible section title panels, with a 4-pixel gap after each
        ' one except the last (_Pante_6).
        Dim pilule_visible As Integer
        If _Pante_0.Visible Then
            pilule_visible = pilule_visible + _Pante_0.Height + 4
        End If
        If _Pante_1.Visible Then
            pilule_visible = pilule_visible + _Pante_1.Height + 4
        End If
        If _Pante_2.Visible Then
            pilule_visible = pilule_visible + _Pante_2.Height + 4
        End If
        If _Pante_3.Visible Then
            pilule_visible = pilule_visible + _Pante_3.Height + 4
        End If
        If _Pante_4.Visible Then
            pilule_visible = pilule_visible + _Pante_4.Height + 4
        End If
        If _Pante_5.Visible Then
            pilule_visible = pilule_visible + _Pante_5.Height + 4
        End If
        If _Pante_6.Visible Then
            pilule_visible = pilule_visible + _Pante_6.Height
        End If
        Dim row_possible As Integer = TLP_Ante.Height - pilule_visible
        ' Twice the height of Panel3D4 is the lowest value a row may be cut to in the shrinking
        ' branch below.
        Dim double_row As Integer = 2 * Panel3D4.Height
        ' If the total is short, the deficit is split evenly over the shown rows. For example, a
        ' total of 90 over 3 rows adds 10 / 3 ≈ 3.33 to each. Because of the rounding above, a
        ' total of exactly 100 changes nothing.
        If nb_ligne < 100 Then
            Dim mod_ligne As Integer = 100 - nb_ligne
            For Each ff As RowStyle In TLP_Ante.RowStyles
                ' This test uses <> 0 where the summing loop used > 0. Zero-height rows stay
                ' hidden either way.
                If ff.SizeType = SizeType.Percent And ff.Height <> 0 Then

                    ff.Height = CSng(ff.Height + mod_ligne / ligne_visible)
                End If
            Next
        ElseIf nb_ligne > 100 Then
            Dim mod_ligne As Integer = nb_ligne - 100
            For Each ff As RowStyle In TLP_Ante.RowStyles
                If ff.SizeType = SizeType.Percent And ff.Height <> 0 Then

                    ' A row is cut only if it stays above double_row. Otherwise it is clamped to
                    ' double_row.
                    If ff.Height - mod_ligne / ligne_visible > double_row Then
                        ff.Height = CSng(ff.Height - mod_ligne / ligne_visible)
                    Else
                        ' When a row is clamped, the part of its share that it could not give up
                        ' is added to mod_ligne, so later rows lose more. For example, with an
                        ' excess of 10 over 2 rows (5 each), a row of height 8 and double_row 6 is
                        ' clamped to 6. mod_ligne becomes 10 + (5 − 2) = 13, so the next row loses
                        ' 13 / 2 = 6.5.
                        mod_ligne = CInt(mod_ligne + (mod_ligne / ligne_visible - (ff.Height - double_row)))
                        ff.Height = double_row
                    End If
                End If
            Next
        End If
    End Sub



    ''' <summary>
    ''' Sets up the antecedents area when the form loads: the structured control, or the ini-driven
    ''' table followed by loadante.
    ''' </summary>
    Private Sub loadpa()
        Dim rt As Integer
        Dim gettable As String
        Dim codeante1 As String = ""
        Dim codeante2 As String = ""
        Dim codeante3 As String = ""
        Dim codeante4 As String = ""
        Dim codeante5 As String = ""
        Dim codeante6 As String = ""
        Dim codeante7 As String = ""
        Dim codeante8 As String = ""
        Dim codeante9 As String = ""
        Dim codeante10 As String = ""
        Dim codeante11 As String = ""
        Dim codeante12 As String = ""
        Dim Ligneante1 As String = ""
        Dim Ligneante2 As String = ""

        ' A non-zero "AnteStruct" option replaces the whole table with AnteStruct1. The same
        ' branch is repeated in loadante_patient.
        rt = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
        If rt <> 0 Then
            TLP_Ante.Visible = False
            ' The control takes its font size and colours from text0 and its patient id from
            ' identgene.
            AnteStruct1.FMFontsize = CInt(text0.Font.SizeInPoints)
            AnteStruct1.TreeView1.BackColor = text0.BackColor
            AnteStruct1.TreeView1.ForeColor = text0.ForeColor
            AnteStruct1.FMFontBold = vstyletext
            AnteStruct1.FMBase = mydb
            AnteStruct1.FMFileNameIni = Filenameini
            AnteStruct1.FMecran = "ordonnance"
            AnteStruct1.FMIdPatient = CInt(identgene)
            AnteStruct1.FMFontBold = vstyletext
            AnteStruct1.Visible = True
        Else


            Control_Taille_ante(Me)

            appnameini = "ordonnance"

            ' Each read fills a buffer of spaces. rt is the number of characters returned, so
            ' Strings.Left(gettable, rt) keeps only the value. An absent key yields the default
            ' given in the call.
            gettable = Space(255)
            rt = GetPrivateProfileString(appnameini, "cav0", "1", gettable, 250, Filenameini)
            ' A value of "0" for cav0 hides section 0. Its text box and panel are hidden and its
            ' three rows (0–2) are set to height 0. In general, section n uses rows 3n to 3n+2.
            If Strings.Left(gettable, rt) = "0" Then
                _textante_0.Visible = False
                Panel1.Visible = False
                TLP_Ante.RowStyles(0).Height = 0
                TLP_Ante.RowStyles(1).Height = 0
                TLP_Ante.RowStyles(2).Height = 0
            Else
                gettable = Space(255)
                ' For a shown section, key "ah<n>" gives the height of the section's middle row
                ' (3n+1). CSng parses it with the current culture, so the default "14,5" reads as
                ' 14.5 where the decimal separator is a comma.
                rt = GetPrivateProfileString(appnameini, "ah0", "14,5", gettable, 250, Filenameini)
                TLP_Ante.RowStyles(1).Height = CSng(Strings.Left(gettable, rt))
            End If

            gettable = Space(255)
            rt = GetPrivateProfileString(appnameini, "cav1", "1", gettable, 250, Filenameini)
            If Strings.Left(gettable, rt) = "0" Then
                _textante_1.Visible = False
                Panel2.Visible = False
                TLP_Ante.RowStyles(3).Height = 0
                TLP_Ante.RowStyles(4).Height = 0
                TLP_Ante.RowStyles(5).Height = 0
            Else
                gettable = Space(255)
                rt = GetPrivateProfileString(appnameini, "ah1", "14,5", gettable, 250, Filenameini)
                TLP_Ante.RowStyles(4).Height = CSng(Strings.Left(gettable, rt))
            End If

            gettable = Space(255)
            rt = GetPrivateProfileString(appnameini, "cav2", "1", gettable, 250, Filenameini)
            If Strings.Left(gettable, rt) = "0" Then
                _textante_2.Visible = False
                Panel3.Visible = False
                TLP_Ante.RowStyles(6).Height = 0
                TLP_Ante.RowStyles(7).Height = 0
                TLP_Ante.RowStyles(8).Height = 0
            Else
                gettable = Space(255)
                rt = GetPrivateProfileString(appnameini, "ah2", "14,5", gettable, 250, Filenameini)
                TLP_Ante.RowStyles(7).Height = CSng(Strings.Left(gettable, rt))
            End If
            gettable = Space(255)
            rt = GetPrivateProfileString(appnameini, "cav3", "1", gettable, 250, Filenameini)
            If Strings.Left(gettable, rt) = "0" Then
                _textante_3.Visible = False
                Panel4.Visible = False
                TLP_Ante.RowStyles(9).Height = 0
                TLP_Ante.RowStyles(10).Height = 0
                TLP_Ante.RowStyles(11).Height = 0
            Else
                gettable = Space(255)
                rt = GetPrivateProfileString(appnameini, "ah3", "14,5", gettable, 250, Filenameini)
                TLP_Ante.RowStyles(10).Height = CSng(Strings.Left(gettable, rt))
            End If
            gettable = Space(255)
            rt = GetPrivateProfileString(appnameini, "cav4", "1", gettable, 250, Filenameini)
            If Strings.Left(gettable, rt) = "0" Then
                _textante_4.Visible = False
                Panel5.Visible = False
                TLP_Ante.RowStyles(12).Height = 0
                TLP_Ante.RowStyles(13).Height = 0
                TLP_Ante.RowStyles(14).Height = 0

            Else
                gettable = Space(255)
                rt = GetPrivateProfileString(appnameini, "ah4", "14,5", gettable, 250, Filenameini)
                TLP_Ante.RowStyles(13).Height = CSng(Strings.Left(gettable, rt))
            End If
            gettable = Space(255)
            rt = GetPrivateProfileString(appnameini, "cav5", "1", gettable, 250, Filenameini)
            If Strings.Left(gettable, rt) = "0" Then
                _textante_5.Visible = False
                Panel6.Visible = False
                TLP_Ante.RowStyles(15).Height = 0
                TLP_Ante.RowStyles(16).Height = 0
                TLP_Ante.RowStyles(17).Height = 0
            Else
                gettable = Space(255)
                rt = GetPrivateProfileString(appnameini, "ah5", "14,5", gettable, 250, Filenameini)
                TLP_Ante.RowStyles(16).Height = CSng(Strings.Left(gettable, rt))
            End If
            gettable = Space(255)
            rt = GetPrivateProfileString(appnameini, "cav6", "1", gettable, 250, Filenameini)
            ' The last section has only two rows, 18 and 19, and its height goes to row 19.
            If Strings.Left(gettable, rt) = "0" Then
                _textante_6.Visible = False
                Panel7.Visible = False
                TLP_Ante.RowStyles(18).Height = 0
                TLP_Ante.RowStyles(19).Height = 0
            Else
                gettable = Space(255)
                rt = GetPrivateProfileString(appnameini, "ah6", "14,5", gettable, 250, Filenameini)
                TLP_Ante.RowStyles(19).Height = CSng(Strings.Left(gettable, rt))
            End If
            ' Contents are loaded only after the layout has been applied, and only in table mode.
            loadante()
        End If
    End Sub
    ''' <summary>
    ''' Fills the seven table sections from Form2. Each section's combo is passed with Form2's
    ''' matching combo to loadcomboante. The section text and the title of its panel are copied
    ''' across as well.
    ''' </summary>
    Public Sub loadante()
        appnameini = "ordonnance"
        ' j is declared As Object and is late-bound. It serves as the index into textante and
        ' Comboante, as the Select Case value, and through CStr(j) as the key suffix "CAv0" to
        ' "CAv6".
        For j As Object = 0 To 6
            ' Text is bold only when vstyletext is set and g_police_resize is not; in every other
            ' case it is reset to regular. This runs for hidden sections too.
            If vstyletext And Not g_police_resize Then
                textante(j).Font = New Font(textante(j).Font, FontStyle.Bold)
            Else
                textante(j).Font = New Font(textante(j).Font, FontStyle.Regular)
            End If
            ' A section is filled only when its flag equals 1, and 1 is also the default when the
            ' key is missing. Any other stored value leaves that section empty.
            If GetPrivateProfileInt(appnameini, "CAv" & Trim(CStr(j)), 1, Filenameini) = 1 Then
                Select Case j
                    Case 0
                        loadcomboante(Form2.Comboantecedent, Comboante(j))
                        _textante_0.Text = Form2.antecedent.Text
                        _Pante_0.Text = Form2.Panel3D3.Text
                    Case 1
                        loadcomboante(Form2.Comboantechi, Comboante(j))
                        _textante_1.Text = Form2.antechi.Text
                        _Pante_1.Text = Form2.Panel3D4.Text
                    Case 2
                        loadcomboante(Form2.Comboobste, Comboante(j))
                        _textante_2.Text = Form2.anteobste.Text
                        _Pante_2.Text = Form2.SSPanel4.Text
                    Case 3
                        loadcomboante(Form2.Comboantefa, Comboante(j))
                        _textante_3.Text = Form2.antefa.Text
                        _Pante_3.Text = Form2.Panel3D5.Text
                    Case 4
                        loadcomboante(Form2.Combotrans, Comboante(j))
                        _textante_4.Text = Form2.antetrans.Text
                        _Pante_4.Text = Form2.SSPanel5.Text
                    Case 5
                        loadcomboante(Form2.Comboallergies, Comboante(j))
                        _textante_5.Text = Form2.allergies.Text
                        _Pante_5.Text = Form2.Panel3D6.Text
                    Case 6
                        loadcomboante(Form2.Comboante5, Comboante(j))
                        _textante_6.Text = Form2.ante5.Text
                        _Pante_6.Text = Form2.Panel3D9.Text
                End Select
                ' A section that ends up with text gets a fixed highlight background. Empty
                ' sections keep their current colour.
                If textante(j).Text <> "" Then
                    textante(j).BackColor = ColorTranslator.FromOle(&HE0FFFF)
                End If
                ' With g_belge set, sections 0 to 3 cannot be edited: their combo is disabled and
                ' their text is read-only. Sections 4 to 6 stay editable.
                If g_belge And j < 4 Then
                    Comboante(j).Enabled = False
                    textante(j).ReadOnly = True
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Refreshes the antecedents for the current patient without reading the layout keys again. Row
    ''' heights and visibility keep whatever loadpa set.
    ''' </summary>
    Public Sub loadante_patient()
        Dim rt As Integer
        rt = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
        If rt <> 0 Then
            TLP_Ante.Visible = False
            AnteStruct1.FMFontsize = CInt(text0.Font.SizeInPoints)
            AnteStruct1.TreeView1.BackColor = text0.BackColor
            AnteStruct1.TreeView1.ForeColor = text0.ForeColor
            AnteStruct1.FMFontBold = vstyletext
            AnteStruct1.FMBase = mydb
            AnteStruct1.FMFileNameIni = Filenameini
            AnteStruct1.FMecran = "ordonnance"
            AnteStruct1.FMIdPatient = CInt(identgene)
            AnteStruct1.FMFontBold = vstyletext
            AnteStruct1.Visible = True
        Else
            appnameini = "ordonnance"

            For j As Object = 0 To 6
                If vstyletext And Not g_police_resize Then
                    textante(j).Font = New Font(textante(j).Font, FontStyle.Bold)
                Else
                    textante(j).Font = New Font(textante(j).Font, FontStyle.Regular)
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(CStr(j)), 1, Filenameini) = 1 Then
                    Select Case j
                        Case 0
                            ' A combo is reloaded from its vtb_ table only when it is tagged "R"
                            ' and visible. The tag is cleared first, so later calls skip the
                            ' reload until the tag is set to "R" again.
                            If Comboante(j).Tag = "R" And Comboante(j).Visible Then
                                Comboante(j).Tag = ""
                                loadcombotable(Comboante(j), vtb_comboante)
                            End If
                            ' Each line feed copied from Form2 becomes a CR LF pair. The Form2
                            ' text is otherwise copied as it is.
                            _textante_0.Text = Form2.antecedent.Text.Replace(Chr(10), vbCrLf)
                            _Pante_0.Text = Form2.Panel3D3.Text
                        Case 1
                            If Comboante(j).Tag = "R" And Comboante(j).Visible Then
                                Comboante(j).Tag = ""
                                loadcombotable(Comboante(j), vtb_comboantechi)
                            End If

                            _textante_1.Text = Form2.antechi.Text.Replace(Chr(10), vbCrLf)
                            _Pante_1.Text = Form2.Panel3D4.Text
                        Case 2
                            If Comboante(j).Tag = "R" And Comboante(j).Visible Then
                                Comboante(j).Tag = ""
                                loadcombotable(Comboante(j), vtb_comboanteob)
                            End If
                            _textante_2.Text = Form2.anteobste.Text.Replace(Chr(10), vbCrLf)
                            _Pante_2.Text = Form2.SSPanel4.Text
                        Case 3
                            If Comboante(j).Tag = "R" And Comboante(j).Visible Then
                                Comboante(j).Tag = ""
                                loadcombotable(Comboante(j), vtb_comboantefa)
                            End If
                            _textante_3.Text = Form2.antefa.Text.Replace(Chr(10), vbCrLf)
                            _Pante_3.Text = Form2.Panel3D5.Text
                        Case 4
                            If Comboante(j).Tag = "R" And Comboante(j).Visible Then
                                Comboante(j).Tag = ""
                                loadcombotable(Comboante(j), vtb_comboantetrans)
                            End If
                            _textante_4.Text = Form2.antetrans.Text.Replace(Chr(10), vbCrLf)
                            _Pante_4.Text = Form2.SSPanel5.Text
                        Case 5
                            If Comboante(j).Tag = "R" And Comboante(j).Visible Then
                                Comboante(j).Tag = ""
                                loadcombotable(Comboante(j), vtb_comboallerg)
                            End If
                            _textante_5.Text = Form2.allergies.Text.Replace(Chr(10), vbCrLf)
                            _Pante_5.Text = Form2.Panel3D6.Text
                        Case 6
                            If Comboante(j).Tag = "R" And Comboante(j).Visible Then
                                Comboante(j).Tag = ""
                                loadcombotable(Comboante(j), vtb_comboante5)
                            End If
                            _textante_6.Text = Form2.ante5.Text.Replace(Chr(10), vbCrLf)
                            _Pante_6.Text = Form2.Panel3D9.Text
                    End Select
                    ' This repeats loadante's highlight and g_belge rules after each filled
                    ' section.
                    If textante(j).Text <> "" Then
                        textante(j).BackColor = ColorTranslator.FromOle(&HE0FFFF)
                    End If
                    If g_belge And j < 4 Then
                        Comboante(j).Enabled = False
                        textante(j).ReadOnly = True

                    End If
                End If
            Next
        End If
    End Sub


End Class
