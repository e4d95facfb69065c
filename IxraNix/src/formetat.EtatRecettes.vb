' Builds the receipts report for the form and fills grid2 with it through add_ligne. It first
' reads layout settings from etat0.ini and writes header values back to that file. It then turns
' the organisation, payment-type, date, unpaid and currency controls into a Jet WHERE clause, and
' writes a header block, one row per matching PAIEMENT record, and a totals block. Each row's
' amounts are rounded, converted into the display currency chosen by Option_f_e_recette when the
' record's devise differs, and added to per-payment-type accumulators. With Option_f_e_totaux(0),
' euro records are summed separately and merged at the end, and Checktotaux suppresses the detail
' rows so only the totals remain.
Partial Friend Class formetat
    Inherits System.Windows.Forms.Form

    Private Sub visu0()
        Dim _FldDs As Object
        Dim _FldCa As Object
        Dim _FldCli As Object
        Dim _FldOrg As Object
        Dim r As DAO.Recordset
        Dim requete As String = ""
        Dim l_ret As Short
        Dim l_record As String = ""
        Dim separateur As String = ""
        Dim i As Integer
        Dim l_eespece As Double
        Dim l_echeque As Double
        Dim l_ecb As Double
        Dim l_eautres As Double
        Dim l_espece As Double
        Dim l_cheque As Double
        Dim l_cb As Double
        Dim l_autres As Double
        Dim l_eindict As Double
        Dim l_tindict As Double
        Dim l_totalfr As Double
        Dim l_totaleu As Double
        Dim l_montanttot As Double
        Dim s39 As String = ""
        Dim totalf As Double
        Dim totaleu As Double
        Dim l_indict As Double
        Dim lignetcol1 As String = ""
        Dim lignetcol2 As String = ""
        Dim lignetcol3 As String = ""
        Dim lignetcol4 As String = ""
        Dim lignetcol5 As String = ""
        Dim lignetcol6 As String = ""
        Dim lignetcol7 As String = ""
        Dim lignetcol8 As String = ""
        Dim lignetcol9 As String = ""
        Dim lignetcol10 As String = ""
        Dim LEURO As String

        ' Reads the left margin into the form-level field mi_margegauche, defaulting to 13 when
        ' the key is absent; nothing else in this method reads it.
        mi_margegauche = DeclareCS32.GetPrivateProfileInt("impressions", "margegauche", 13, varpathmod & "etat0.ini")
        l_record = Space(255)
        ' GetPrivateProfileString copies at most 250 characters into the 255-space buffer and
        ' returns how many it copied, so Left(l_record, i) keeps only the value and drops the
        ' padding; the default title is used when the key is missing.
        i = DeclareCS32.GetPrivateProfileString("impressions", "titreetat", "ETAT DES RECETTES", l_record, 250, varpathmod & "etat0.ini")
        l_titreetat = Microsoft.VisualBasic.Left(l_record, i)
        ' A currency suffix is added only when the currency options are shown: index 1 checked
        ' gives EUROS, otherwise the upper-cased caption of Option_f_e(0), and SSCheck_uniq adds
        ' UNIQUEMENT, matching the devise filter added to the query further down.
        If Option_f_e_recette(1).Visible = True Then
            If SSCheck_uniq.Checked = True Then
                If Option_f_e_recette(1).Checked = True Then
                    l_titreetat = l_titreetat & " - *** EUROS UNIQUEMENT ***"
                Else
                    l_titreetat = l_titreetat & " - *** " & UCase(Option_f_e(0).Text) & " UNIQUEMENT ***"
                End If
            Else
                If Option_f_e_recette(1).Checked = True Then
                    l_titreetat = l_titreetat & " - *** EUROS ***"
                Else
                    l_titreetat = l_titreetat & " - *** " & UCase(Option_f_e(0).Text) & " ***"
                End If
            End If

        End If
        l_record = Space(255)
        ' l_chrsepa supplies the character for every separator line below; CChar keeps only its
        ' first character.
        i = DeclareCS32.GetPrivateProfileString("impressions", "chrsepa", "_", l_record, 250, varpathmod & "etat0.ini")
        l_chrsepa = Microsoft.VisualBasic.Left(l_record, i)
        ' The header values are written back into the same INI section; the return code in l_ret
        ' is not examined.
        l_ret = DeclareCS32.WritePrivateProfileString("impressions", "entetel2", "Nom : " & ndoc.Text & "  " & pdoc.Text, varpathmod & "etat0.ini")
        ' Without the date checkbox, entetel4 is overwritten with a single space, so a range
        ' stored by an earlier run does not stay in the file.
        If SSCheckdate.Checked = True Then
            l_ret = DeclareCS32.WritePrivateProfileString("impressions", "entetel4", "Du " & Text1.Text & " au " & Text2.Text, varpathmod & "etat0.ini")
        Else
            l_ret = DeclareCS32.WritePrivateProfileString("impressions", "entetel4", " ", varpathmod & "etat0.ini")
        End If
        'selon l'organisme
        On Error GoTo ErrorEtatrecette2
        ' The error handler is active from here on, so failures in the INI calls above are not
        ' trapped. "Tous" adds no organisation clause, and "Patient" may add a payment-code
        ' clause. Any other name is put in double quotes with embedded quotes doubled, so a name
        ' containing " stays a literal.
        Select Case Comboorganisme.Text
            Case "Tous"
                requete = ""
            Case "Patient"
                requete = "(REPARTITIONREGLEMENTS.NOMORGANISME)='Patient'"
                Select Case Combopatient.Text
                    ' Under "Patient", "Tous" adds nothing, so patient payments of every code are
                    ' kept.
                    Case "Tous"
                    Case "Espèce"
                        requete = requete & " and (PAIEMENT.CODEPAIEMENT)='E'"
                    Case "Chèques"
                        requete = requete & " and (PAIEMENT.CODEPAIEMENT)='C'"
                    Case "C.B."
                        requete = requete & " and (PAIEMENT.CODEPAIEMENT)='B'"
                    Case "Autres"
                        requete = requete & " and (PAIEMENT.CODEPAIEMENT)='A'"
                End Select
            Case Else
                requete = "(REPARTITIONREGLEMENTS.NOMORGANISME)=""" & Replace(Comboorganisme.Text, """", """""") & """"
        End Select
        'selon la date
        If Text1.Text <> "" Or Text2.Text <> Format(Now, "dd/MM/yyyy") Then
            If Text1.Text <> "" Then
                If requete <> "" Then
                    requete = requete & " and "
                End If
                ' Jet # date literals read month first, so the dd/MM/yyyy text is rearranged to
                ' MM/dd/yyyy from characters 4-5, 1-2 and the last four. Me.Text serves as the
                ' scratch variable, which leaves the form caption holding the converted date.
                ' Replace removes any # so the typed text cannot end the literal early.
                Me.Text = Mid(Text1.Text, 4, 2) & "/" & Microsoft.VisualBasic.Left(Text1.Text, 2) & "/" & Microsoft.VisualBasic.Right(Text1.Text, 4)
                requete = requete & "((PAIEMENT.DateVISITE) >=  #" & Replace(Trim(Me.Text), "#", "") & "#)"
            End If
            If Text2.Text <> Format(Now, "dd/MM/yyyy") Then
                If requete <> "" Then
                    requete = requete & " and "
                End If
                Me.Text = Mid(Text2.Text, 4, 2) & "/" & Microsoft.VisualBasic.Left(Text2.Text, 2) & "/" & Microsoft.VisualBasic.Right(Text2.Text, 4)
                requete = requete & "((PAIEMENT.DateVISITE) <=  #" & Replace(Trim(Me.Text), "#", "") & "#)"
            End If
        End If

        If requete <> "" Then
            requete = requete & " and "
        End If
        requete = requete & " ((PAIEMENT.MontantDu) <> 0)"

        If Checkimpayés.Checked Then
            If requete <> "" Then
                requete = requete & " and "
            End If
            ' Keeps only records where the amount paid is below the amount due.
            requete = requete & "(PAIEMENT.Montantpaye) - (PAIEMENT.MontantDu) < 0 "
        End If
        If SSCheck_uniq.Checked Then
            If Option_f_e_recette(1).Checked = True Then
                If requete <> "" Then
                    requete = requete & " and "
                End If
                requete = requete & "(PAIEMENT.devise) = 'E' "
            Else
                If requete <> "" Then
                    requete = requete & " and "
                End If
                ' Null devise has to be tested explicitly, because Null <> 'E' is not true in SQL
                ' and such records would otherwise drop out of the non-euro selection.
                requete = requete & "((PAIEMENT.devise) <> 'E' or (PAIEMENT.devise)Is Null) "
            End If
        End If

        ' Creates ten columns in this order: four left-aligned text columns (a narrow spacer, then
        ' date, patient, organisme), followed by six right-aligned amount columns. add_ligne's ten
        ' arguments fill them in the same order; the _Fld variables are only reused handles.
        grid2.Clear()
        _FldDs = grid2.Columns.Add("")
        _FldDs.width = 10
        _FldDs.textalign = 0
        _FldCa = grid2.Columns.Add("")
        _FldCa.width = 90
        _FldCa.textalign = 0
        _FldCli = grid2.Columns.Add("")
        _FldCli.width = 110
        _FldCli.textalign = 0
        _FldOrg = grid2.Columns.Add("")
        _FldOrg.width = 110
        _FldOrg.textalign = 0

        _FldDs = grid2.Columns.Add("")
        _FldDs.width = 90
        _FldDs.textalign = 1
        _FldCa = grid2.Columns.Add("")
        _FldCa.width = 90
        _FldCa.textalign = 1
        _FldCli = grid2.Columns.Add("")
        _FldCli.textalign = 1
        _FldCli.width = 90
        _FldOrg = grid2.Columns.Add("")
        _FldOrg.width = 90
        _FldOrg.textalign = 1
        _FldOrg = grid2.Columns.Add("")
        _FldOrg.width = 90
        _FldOrg.textalign = 1
        _FldOrg = grid2.Columns.Add("")
        _FldOrg.textalign = 1
        _FldOrg.width = 90
        lignetcol1 = ""
        lignetcol2 = "Date"
        lignetcol3 = "Patient"
        lignetcol4 = "Organisme"
        lignetcol5 = "Total"
        lignetcol6 = "Solde"
        lignetcol7 = ""
        lignetcol8 = "Payé"
        lignetcol9 = ""
        lignetcol10 = ""

        ' The first header row carries Total, Solde and Payé; the payment-type labels go on a
        ' second header row in columns seven to ten, between separator lines.
        add_ligne(lignetcol1, lignetcol2, lignetcol3, lignetcol4, lignetcol5, lignetcol6, lignetcol7, lignetcol8, lignetcol9, lignetcol10)

        lignetcol1 = New String(CChar(l_chrsepa), 80)

        add_ligne("", "", "", "", "", "", lignetcol1, lignetcol1, lignetcol1, lignetcol1)
        lignetcol7 = "Espèces"
        lignetcol8 = "Chèques"
        lignetcol9 = "CB     "
        lignetcol10 = "Autres "

        add_ligne("", "", "", "", "", "", lignetcol7, lignetcol8, lignetcol9, lignetcol10)

        lignetcol1 = New String(CChar(l_chrsepa), 80)

        add_ligne("", lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1)

        ' All accumulators restart at zero for each run; the l_e* totals receive euro records only
        ' in mixed-totals mode.
        l_espece = 0
        l_cheque = 0
        l_cb = 0
        l_autres = 0
        l_eespece = 0
        l_echeque = 0
        l_ecb = 0
        l_eautres = 0
        l_tindict = 0
        l_totalfr = 0
        l_totaleu = 0
        l_indict = 0
        ' DISTINCTROW with the join returns each PAIEMENT row once even when several
        ' REPARTITIONREGLEMENTS rows match, ordered by visit date and then payment identifier.
        requete = "SELECT DISTINCTROW PAIEMENT.* From PAIEMENT INNER JOIN REPARTITIONREGLEMENTS ON PAIEMENT.identifiantrepartition = REPARTITIONREGLEMENTS.Identifiantrepartition " &
                  " WHERE " & requete & " order by PAIEMENT.DateVISITE , PAIEMENT.IDENTPAIEMENT;"
        r = mydbc.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' BOF and EOF both true means no record matched; then only the header block is shown and
        ' no totals block is added.
        If Not (r.BOF And r.EOF) Then
            While Not r.EOF
                lignetcol1 = ""
                lignetcol2 = ""
                lignetcol3 = ""
                lignetcol4 = ""
                lignetcol5 = ""
                lignetcol6 = ""
                lignetcol7 = ""
                lignetcol8 = ""
                lignetcol9 = ""
                lignetcol10 = ""

                ' When only totals are wanted, the date, patient and payer fields are not read.
                If Checktotaux.Checked = False Then
                    lignetcol2 = Convert.ToDateTime(r.Fields("DateVISITE").Value).ToString("dd/MM/yyyy")
                    lignetcol3 = r.Fields("Patient").Value
                    lignetcol4 = r.Fields("PAYEUR").Value
                End If
                totalf = 0
                totaleu = 0
                l_montanttot = 0
                'lignetcol5 & lignetcol6
                If Not IsDBNull(r.Fields("Montanttotal").Value) Then
                    ' Format "Fixed" yields a two-decimal string that converts back to Double, so
                    ' each amount is rounded to cents before it is summed, e.g. 12.3 becomes
                    ' "12.30" and then 12.3. A Null field leaves the value at 0.
                    l_montanttot = Format(r.Fields("Montanttotal").Value, "Fixed")
                End If
                If Not IsDBNull(r.Fields("MontantDu").Value) Then
                    totaleu = Format(r.Fields("MontantDu").Value, "Fixed")
                End If
                If Not IsDBNull(r.Fields("Montantpaye").Value) Then
                    totalf = Format(r.Fields("Montantpaye").Value, "Fixed")
                End If
                s39 = ""
                LEURO = ""
                ' devise is trimmed before comparison; a Null or any value other than "E" is
                ' handled as non-euro from here on.
                If Not IsDBNull(r.Fields("devise").Value) Then

                    LEURO = Trim(r.Fields("devise").Value)
                End If
                If LEURO <> "E" Then
                    l_totalfr = l_totalfr + totaleu
                Else
                    l_totaleu = l_totaleu + totaleu
                End If

                ' With the euro display, non-euro records pass through franceuro; otherwise euro
                ' records pass through eurofranc. A converted row gets "*" in front of its Total
                ' figure so it can be told apart.
                If Option_f_e_recette(1).Checked = True Then
                    If LEURO <> "E" Then
                        totalf = franceuro(totalf)
                        totaleu = franceuro(totaleu)
                        l_montanttot = franceuro(l_montanttot)
                        s39 = "*"
                    End If
                Else
                    If LEURO = "E" Then
                        totalf = eurofranc(totalf)
                        totaleu = eurofranc(totaleu)
                        l_montanttot = eurofranc(l_montanttot)
                        s39 = "*"
                    End If
                End If


                If Checktotaux.Checked = False Then
                    ' Zero amounts are left blank instead of printing 0.00.
                    If l_montanttot <> 0 Then
                        lignetcol5 = s39 & Format(l_montanttot, "fixed")
                    End If
                    If totaleu <> 0 Then
                        lignetcol6 = Format(totaleu, "fixed")
                    End If
                End If
                ' In mixed mode, euro records feed the l_e* buckets and the rest feed the plain
                ' ones; in the other mode every record feeds the plain buckets. Any CODEPAIEMENT
                ' other than E, C or B, including A, lands in the Autres column.
                If Option_f_e_totaux(0).Checked = True Then ' option avec totaux mixtes
                    If LEURO = "E" Then
                        Select Case r.Fields("CODEPAIEMENT").Value
                            Case "E"
                                l_eespece = l_eespece + totalf
                                If Checktotaux.Checked = False Then
                                    If totalf <> 0 Then
                                        lignetcol7 = Format(totalf, "fixed")
                                    End If
                                End If
                            Case "C"
                                l_echeque = l_echeque + totalf
                                If Checktotaux.Checked = False Then
                                    If totalf <> 0 Then
                                        lignetcol8 = Format(totalf, "fixed")
                                    End If
                                End If
                            Case "B"
                                l_ecb = l_ecb + totalf
                                If Checktotaux.Checked = False Then
                                    If totalf <> 0 Then
                                        lignetcol9 = Format(totalf, "fixed")
                                    End If
                                End If
                            Case Else
                                l_eautres = l_eautres + totalf
                                If Checktotaux.Checked = False Then
                                    If totalf <> 0 Then
                                        lignetcol10 = Format(totalf, "fixed")
                                    End If
                                End If
                        End Select
                        l_eindict = l_eindict + l_montanttot
                    Else
                        Select Case r.Fields("CODEPAIEMENT").Value
                            Case "E"
                                l_espece = l_espece + totalf
                                If Checktotaux.Checked = False Then
                                    If totalf <> 0 Then
                                        lignetcol7 = Format(totalf, "fixed")
                                    End If
                                End If
                            Case "C"
                                l_cheque = l_cheque + totalf
                                If Checktotaux.Checked = False Then
                                    If totalf <> 0 Then
                                        lignetcol8 = Format(totalf, "fixed")
                                    End If
                                End If
                            Case "B"
                                l_cb = l_cb + totalf
                                If Checktotaux.Checked = False Then
                                    If totalf <> 0 Then
                                        lignetcol9 = Format(totalf, "fixed")
                                    End If
                                End If
                            Case Else
                                l_autres = l_autres + totalf
                                If Checktotaux.Checked = False Then
                                    If totalf <> 0 Then
                                        lignetcol10 = Format(totalf, "fixed")
                                    End If
                                End If
                        End Select
                        l_tindict = l_tindict + l_montanttot
                    End If
                Else
                    Select Case r.Fields("CODEPAIEMENT").Value
                        Case "E"
                            l_espece = l_espece + totalf
                            If Checktotaux.Checked = False Then
                                If totalf <> 0 Then
                                    lignetcol7 = Format(totalf, "fixed")
                                End If
                            End If
                        Case "C"
                            l_cheque = l_cheque + totalf
                            If Checktotaux.Checked = False Then
                                If totalf <> 0 Then
                                    lignetcol8 = Format(totalf, "fixed")
                                End If
                            End If
                        Case "B"
                            l_cb = l_cb + totalf
                            If Checktotaux.Checked = False Then
                                If totalf <> 0 Then
                                    lignetcol9 = Format(totalf, "fixed")
                                End If
                            End If
                        Case Else
                            l_autres = l_autres + totalf
                            If Checktotaux.Checked = False Then
                                If totalf <> 0 Then
                                    lignetcol10 = Format(totalf, "fixed")
                                End If
                            End If
                    End Select
                    l_tindict = l_tindict + l_montanttot

                End If
                If Checktotaux.Checked = False Then
                    add_ligne(lignetcol1, lignetcol2, lignetcol3, lignetcol4, lignetcol5, lignetcol6, lignetcol7, lignetcol8, lignetcol9, lignetcol10)

                End If
                ' Advancing inside the loop is required; without it the While never reaches EOF.
                r.MoveNext()
            End While
            ' In mixed mode the overall figure is rebuilt from the unconverted MontantDu sums,
            ' each converted once into the display currency and then added, e.g. with the euro
            ' display: franceuro(l_totalfr) + l_totaleu.
            If Option_f_e_totaux(0).Checked = True Then ' option avec totaux mixtes
                If Option_f_e_recette(1).Checked = True Then
                    l_tindict = franceuro(l_totalfr) + l_totaleu
                Else
                    l_tindict = l_totalfr + eurofranc(l_totaleu)
                End If
            End If
            ' The euro buckets are merged into the per-type totals; outside mixed mode they are
            ' still zero, so the sums do not change.
            l_espece = l_espece + l_eespece
            l_cheque = l_cheque + l_echeque
            l_cb = l_cb + l_ecb
            l_autres = l_autres + l_eautres


            lignetcol1 = New String(CChar(l_chrsepa), 80)

            add_ligne("", lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1)

            ' The per-type totals are placed under their columns; a zero total is not formatted.
            If l_espece <> 0 Then
                lignetcol7 = Format(l_espece, "fixed")
            End If
            If l_cheque <> 0 Then
                lignetcol8 = Format(l_cheque, "fixed")
            End If
            If l_cb <> 0 Then
                lignetcol9 = Format(l_cb, "fixed")
            End If
            If l_autres <> 0 Then
                lignetcol10 = Format(l_autres, "fixed")
            End If


            add_ligne("", "", "", "", "", "", lignetcol7, lignetcol8, lignetcol9, lignetcol10)


            lignetcol1 = New String(CChar(l_chrsepa), 40)

            add_ligne("", lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1)

            ' Writes a decorative marker row between the separator lines, above the final totals.
            lignetcol6 = "  |||  "
            lignetcol7 = "  \\\  "
            lignetcol8 = "  \\\  "
            lignetcol9 = "  \\\  "
            lignetcol10 = "  |||  "

            add_ligne("", "", "", "", "", lignetcol6, lignetcol7, lignetcol8, lignetcol9, lignetcol10)
            lignetcol1 = New String(CChar(l_chrsepa), 80)

            add_ligne("", lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1, lignetcol1)

            ' On the final line, the overall Total/Solde figure goes in column six and the sum of
            ' the four payment-type totals in column ten; either one is blank when zero.
            lignetcol5 = "TOTAUX :"
            If l_tindict <> 0 Then
                lignetcol6 = Format(l_tindict, "fixed")
            Else
                lignetcol6 = ""
            End If
            If (l_espece + l_cheque + l_autres + l_cb) <> 0 Then
                lignetcol10 = Format(l_espece + l_cheque + l_autres + l_cb, "fixed")
            Else
                lignetcol10 = ""

            End If
            add_ligne("", "", "", "", lignetcol5, lignetcol6, "", "", "", lignetcol10)
        End If
        ' The recordset is closed on the normal path, including when no record matched.
        r.Close()
        Exit Sub
' Reports the error, closes the recordset when it was opened (r is Nothing if the failure came
' before OpenRecordset), and restores the default cursor.
ErrorEtatrecette2:
        MsgBox("Erreur lors de la préparation de l'état : " & Err.Description, MsgBoxStyle.Critical, "Attention")
        If Not r Is Nothing Then r.Close()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
    End Sub
End Class
