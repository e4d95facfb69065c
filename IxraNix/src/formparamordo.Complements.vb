Partial Class formparamordo

    ''' <summary>
    ''' Every key goes to the "ordonnance" section of Filenameini, where loadini reads most
    ''' settings; the LibAnte labels in "option" and nbreposo in g_posoFileName are written directly
    ''' instead.
    ''' </summary>
    Private Sub ecrire(ByVal cle As String, ByVal valeur As String)
        DeclareCS32.WritePrivateProfileString("ordonnance", cle, valeur, Filenameini)
    End Sub

    ''' <summary>
    ''' Writes "yes" or "no" for keys that loadini compares as text, such as supordoold.
    ''' </summary>
    Private Function oui(ByVal c As CheckBox) As String
        Return IIf(c.Checked, "yes", "no")
    End Function

    ''' <summary>
    ''' Writes "1" or "0" for keys that loadini reads with GetPrivateProfileInt and tests against 1.
    ''' </summary>
    Private Function un(ByVal c As CheckBox) As String
        Return IIf(c.Checked, "1", "0")
    End Function

    ''' <summary>Writes back what loadini reads, and sets the session variables the start reads from the same keys.</summary>
    Sub savini()
        Dim idx As Integer
        saveini_OrdoStruct()
        DeclareCS32.WritePrivateProfileString("préférences", "nbreposo", nposo.Text, g_posoFileName)

        ecrire("posoauto", oui(checkposoauto))
        g_posoauto = checkposoauto.Checked
        ecrire("supordoold", oui(Check15))
        ecrire("queconsultant", un(Check1))
        ecrire("sansconsultant", un(Check2))
        ' CStr of a CheckState gives its number (0, 1 or 2), which loadini assigns straight back
        ' to the box.
        ecrire("reprint", CStr(Check8.CheckState))
        ecrire("panel_nbrO", CStr(Check4.CheckState))
        ' With nothing selected the index is -1, and the key is skipped so the file keeps its
        ' earlier value.
        If ComboZone.SelectedIndex >= 0 Then ecrire("tjsante", CStr(ComboZone.SelectedIndex))
        ' The stored id is the pair's Value. The "- Aucun -" entry carries 0, which loadini maps
        ' back to that last item.
        If Comboresume.SelectedIndex >= 0 Then ecrire("identflash", CStr(CType(Comboresume.SelectedItem, ValueDescriptionPair).Value))
        ecrire("saveauto", un(CheckAanteo(1)))
        ' The array order matches the CAv0 to CAv6 and LibAnte0 to LibAnte6 key numbers.
        Dim anteo() As CheckBox = {_Checkanteo_0, _Checkanteo_1, _Checkanteo_2, _Checkanteo_3, _Checkanteo_4, _Checkanteo_5, _Checkanteo_6}
        For idx = 0 To 6
            ecrire("CAv" & idx, un(anteo(idx)))
        Next
        ecrire("antefocus", un(CheckAantefocus))
        ecrire("standante", un(Checkrester))

        ' The three title blocks: font, size and text, and whether the RTF format is used.
        For idx = 0 To 2
            ecrire("formatFont" & idx, RichTextBox(idx).Font.Name)
            ' loadini reads the size as an integer, so CInt rounds it here; 9.75 points is stored
            ' as 10.
            ecrire("formatSize" & idx, CStr(CInt(RichTextBox(idx).Font.SizeInPoints)))
            ' loadini reads this key back with a 1000-character buffer, so at most 999 characters
            ' return.
            ecrire("formatTEXTRTF" & idx, forma_sans_sautpage(RichTextBox(idx).Rtf))
            ecrire("formatRTF" & idx, un(Checkformat(idx)))
        Next
        ecrire("formatIMPordo", un(Checkimp))
        ecrire("sautposo", oui(Checksautposo))
        g_sautposo = Checksautposo.Checked
        ecrire("msg", un(Check6))
        ' ToOle gives the integer colour that loadini turns back with FromOle.
        ecrire("colormsg", CStr(System.Drawing.ColorTranslator.ToOle(SSPanel7.BackColor)))
        ecrire("ordopoids", oui(Check12))
        vordopoid = Check12.Checked
        ' Val takes the leading number, so "12 ans" stores 12 and an empty box stores 0.
        ecrire("agemax", CStr(Val(Text_age.Text)))
        ' An unchecked limit is stored as 0, which loadini treats as off.
        ecrire("moismax", IIf(Check_mois.Checked, CStr(Val(Combo_mois.Text)), "0"))
        ecrire("moiscum", IIf(Check_Tmois.Checked, CStr(Val(Combo_Tmois.Text)), "0"))
        ecrire("Bizone", IIf(Combo6.SelectedIndex = 0, "yes", "no"))
        ecrire("BZ", IIf(Combo7.SelectedIndex = 0, "yes", "no"))
        ecrire("rmo", Text9.Text)
        ecrire("nonrmo", Text14.Text)
        vordottxdef = IIf(Option5.Checked, "yes", "no")
        ecrire("ttxdef", vordottxdef)
        ' The paper formats are written only in this mode; otherwise the earlier formatordo keys
        ' stay. Any Tag other than "A5", even an empty one, counts as A4.
        If vordottxdef = "yes" Then
            ecrire("formatordo", IIf(CStr(Command1.Tag) = "A5", "A5", "A4"))
            g_ordo_A4 = (CStr(Command1.Tag) <> "A5")
            ecrire("formatordoA", IIf(CStr(Command3.Tag) = "A5", "A5", "A4"))
            g_ordoA_A4 = (CStr(Command3.Tag) <> "A5")
        End If
        ecrire("ActiverListeOrdo", un(CheckBox_ActiverListeOrdo))
        ecrire("ActiverRGPD", un(CheckBox_RGPD))
        ' This reverses loadini's decoding: each line break becomes a literal "\n" pair, so the
        ' notice fits on one INI line.
        ecrire("textRGPD", TextBoxRGPD.Text.Replace(vbCrLf, "\n"))
        ecrire("TextMedEx", TextBoxMedEx.Text)
        ' The start reads these separators framed (it drops the first and the last character, as of
        ' its defaults "°) .3" and ".     .3"): they are written with the same frames.
        ecrire("sepaposo", "°" & Text29.Text & "3")
        Vsepaposo = Text29.Text
        ecrire("sepaposo2", "." & Text42.Text & "3")
        Vsepaposo2 = Text42.Text
        ecrire("nummedic", oui(Check19))
        g_num_medic = Check19.Checked
        ecrire("savenummedic", oui(Check20))
        g_save_num_medic = Check20.Checked
        ecrire("consultant", oui(Check11))
        ' -1 and 0 are the Visual Basic True and False, the values loadini tests for.
        Varconsultantordo = IIf(Check11.Checked, -1, 0)
        ecrire("ttesordo", oui(Check18))
        g_ttes_ordo = IIf(Check18.Checked, -1, 0)
        ecrire("ViewLinkObj", un(Check3))
        ' The first option means no count and stores 0. Otherwise Val of Text38 is stored, so
        ' non-numeric text also gives 0.
        If Option24(0).Checked Then
            g_nbs_ordo = 0
        Else
            g_nbs_ordo = Val(Text38.Text)
        End If
        ecrire("nbsordo", CStr(g_nbs_ordo))
        ecrire("gestionum", oui(SSCheck11))
        g_gestionum = SSCheck11.Checked
        ecrire("souche", Text39.Text)
        g_souche = Text39.Text
        ecrire("format", Text41.Text)
        g_format = Text41.Text
        ecrire("numero", Trim(Text40.Text))
        ' A renamed antecedent box keeps its label; the designer label (Tag) is not stored.
        For idx = 0 To 6
            If anteo(idx).Text <> CStr(anteo(idx).Tag) Then DeclareCS32.WritePrivateProfileString("option", "LibAnte" & idx, anteo(idx).Text, Filenameini)
        Next
        For idx = 0 To 2
            ecrire("formatsep" & idx, forma_sans_sautpage(RichTextBoxsep(idx).Rtf))
        Next
        ecrire("Checkformatsep", un(Checkformatsep))
        ecrire("Checkicosep", un(Checkicosep))
        ecrire("CheckTcomp", un(CheckTcomp))
        If is_form_load("Formparam", False) Then Formparam.cmdOK.Tag = True
        btOK.Tag = False
    End Sub

    ''' <summary>Lists the typical prescriptions (ordotype) of the current user, or everyone's when all are shown.</summary>
    Sub loadListViewOrdoType()
        Dim rs As DAO.Recordset
        ListViewOrdoType.Items.Clear()
        ' The columns are built on the first call only; later calls just clear the rows.
        If ListViewOrdoType.Columns.Count = 0 Then
            ListViewOrdoType.View = View.Details
            ListViewOrdoType.CheckBoxes = True
            ListViewOrdoType.Columns.Add("Ordonnance type", 220)
            ListViewOrdoType.Columns.Add("Type", 100)
        End If
        Try
            If Check_TtesOrdoType.Checked Then
                rs = mydb.OpenRecordset("select * from ordotype order by libelle", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Else
                ' Val turns the user id into a number before it is put into the SQL, so "12"
                ' filters on 12.
                rs = mydb.OpenRecordset("select * from ordotype where identuser = " & Val(G_IdentUser) & " order by libelle", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            End If
            Do While Not rs.EOF
                Dim item As ListViewItem = ListViewOrdoType.Items.Add(fonctionsCommunes.videsinull(rs.Fields("libelle")))
                item.SubItems.Add(fonctionsCommunes.videsinull(rs.Fields("typeordo")))
                ' Tag keeps the row's id, so a checked item can be traced back to its ordotype
                ' record.
                item.Tag = rs.Fields("id").Value
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            Divers.Log("loadListViewOrdoType : " & ex.Message)
        End Try
    End Sub
End Class
