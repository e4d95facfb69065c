' Builds a read-only rich-text history of the consultation rows for the record identified by
' identgene, newest first, and shows it in text3. Consultations are loaded from the consultation
' table, filtered by the motif chosen in ComboChoixMotif and, depending on INI flags, by
' consultant. When varco is nonzero, each consultation is followed by the ordonnance rows that
' share its date. Everything is appended to the scratch RichTextBoxTemp through add_richtextbox
' and add_pictures_to_rtb, and the finished RTF is copied to text3 in one step. INI settings read
' along the way control headers, separators, icons, prices and object links.
Imports DAO
Imports System.IO.Path
Imports IxraNix.DMP_function
Imports dao_dll
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills text3 from two recordsets that are both open for the whole walk: Rsconsult for
    ''' consultations and the form-level mydy for prescriptions. Any runtime error jumps to the
    ''' suite handler, which reports it and resumes at the next statement.
    ''' </summary>
    Sub loadallconsult()
        ' Holds the consultation limit while the label shows "-/---", so that every row is loaded;
        ' it is put back into g_nbs_consult after the loop.
        Dim nb_conslt As Integer
        Dim req As String
        Dim myequals As String
        Dim varqte As String
        Dim longueur As Integer
        ' Counts the consultations written so far and is compared with g_nbs_consult to stop
        ' early.
        Dim varcomptct As Object
        Dim tstcfg As String
        Dim prtacte As Boolean
        Dim varotherconsultant As String
        Dim formatsep, formatpart1, formatpart2 As String
        Dim varconsults As Object
        Dim texttampon As String

        '=========== entete consult
        Dim e_entete_deconsult As String
        Dim Entete_page_part0, Entete_page_globale As String
        Dim formatsepar_part2_globale, Entete_page_ARRET, Entete_page_DEBUT As String
        Dim Entete_page_part0_ordo, formatsep_ordo As String
        ' Set to 1 once a header line (consultant, acts/price or motif) has been written for the
        ' current entry, then passed to the call that adds the body text.
        Dim Entete_page_consult As Short

        ' Despite its name, previousmotif stores the Date of the last prescription found. It lets
        ' the next consultation on the same day detect prescriptions that were already printed.
        Dim previousmotif, varomylinkfile As String
        Dim Rsconsult As DAO.Recordset
        Dim struct_ico_var As type_var_load

        Dim ico_small As System.Drawing.Icon
        Dim nomico_trac As System.Drawing.Image
        Dim getat As Object = Nothing
        On Error GoTo suite
        ' Removes icons left from an earlier load before the list is rebuilt.
        clear_liste_icones(panel_liste)

        panel_liste.Visible = True
        varotherconsultant = ""
        RichTextBoxTemp.Rtf = ""
        ' The "all motifs" entry counts as no filter; "-/-" selects consultations whose motif is
        ' null or empty.
        If ComboChoixMotif.Tag = "Tous les motifs..." Then ComboChoixMotif.Tag = ""
        If ComboChoixMotif.Tag <> "" Then
            If ComboChoixMotif.Tag <> "-/-" Then
                ' Embedded double quotes are doubled so the motif stays a single SQL string
                ' literal.
                varotherconsultant = " and consultation.motif = """ & Replace(CStr(ComboChoixMotif.Tag), """", """""") & """"
            Else
                varotherconsultant = " and (consultation.motif Is Null or consultation.motif="""")"
            End If
        End If
        ' When queconsultant is 0, every consultant's rows are listed. Otherwise only
        ' varconsultant's rows are kept, and with sansconsultant set, rows with a null or empty
        ' consultant are added back.
        If GetPrivateProfileInt("consultation", "queconsultant", 0, Filenameini) = 0 Then
            Msg = "select * from consultation where consultation.identifiant = " & identgene & varotherconsultant & " order by consultation.date desc,consultation.identconsultation DESC   "
        Else
            If GetPrivateProfileInt("consultation", "sansconsultant", 0, Filenameini) = 0 Then
                Msg = "select * from consultation where consultation.identifiant = " & identgene & varotherconsultant & " and consultation.consultant = """ & Replace(varconsultant, """", """""") & """ order by consultation.date desc,consultation.identconsultation DESC  "
            Else
                Msg = "select * from consultation where consultation.identifiant = " & identgene & varotherconsultant & " and ( consultation.consultant = """ & Replace(varconsultant, """", """""") & """ or consultation.consultant Is Null or consultation.consultant =""""" & ") order by consultation.date desc,consultation.identconsultation DESC  "
            End If
        End If

        ' A dynaset is opened so that RecordCount can be made exact with MoveLast further down.
        Rsconsult = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        ' Prescriptions use the same consultant filter but no motif filter. They are matched to
        ' consultations later by date only.
        If GetPrivateProfileInt("consultation", "queconsultant", 0, Filenameini) = 0 Then
            Msg = "select * from ordonnance where ordonnance.identifiant = " & identgene & " order by ordonnance.date desc,ordonnance.identordonnance DESC"
        Else
            If GetPrivateProfileInt("consultation", "sansconsultant", 0, Filenameini) = 0 Then
                Msg = "select * from ordonnance where ordonnance.identifiant = " & identgene & " and ordonnance.consultant = """ & Replace(varconsultant, """", """""") & """ order by ordonnance.date desc,ordonnance.identordonnance DESC  "
            Else
                Msg = "select * from ordonnance where ordonnance.identifiant = " & identgene & " and (ordonnance.consultant = """ & Replace(varconsultant, """", """""") & """ or ordonnance.consultant Is Null or ordonnance.consultant =""""" & ") order by ordonnance.date desc,ordonnance.identordonnance DESC  "
            End If
        End If

        ' A snapshot of all matching prescriptions, searched with FindFirst/FindNext for each
        ' consultation date.
        mydy = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

        ' With no consultation rows, nothing is drawn and execution falls through to closing the
        ' recordsets.
        If Rsconsult.BOF And Rsconsult.EOF Then
        Else
            Cursor.Current = Cursors.WaitCursor
            RichTextBoxTemp.Visible = True
            RichTextBoxTemp.ReadOnly = False
            Entete_page_part0 = ""
            ' Loads an RTF header carrying the font table, language and size, then empties the
            ' text so that later appends start from an empty box.
            RichTextBoxTemp.Rtf = "{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}\viewkind4\uc1\pard\cf1\lang1036\f0\fs16 \par\par}"
            RichTextBoxTemp.Text = ""
            loadcombotab(True)
            ListTab.Text = Label1.Text
            varcomptct = 0
            tstcfg = Space(255)
            ' GetPrivateProfileString returns the number of characters copied, so Left trims the
            ' 255-space buffer to the real value. Any value other than the default "no" turns on
            ' the acts/price line.
            longueur = GetPrivateProfileString("consultation", "prixacte", "no", tstcfg, 255, Filenameini)
            tstcfg = VB.Left(tstcfg, longueur)
            If tstcfg = "no" Then
                prtacte = False
            Else
                prtacte = True
            End If
            ' Default consultation banner, where the placeholder jj/MM/aaaa is replaced by each
            ' row's date.
            Entete_page_globale = "IIIIIIIIIIIIIIIIIIIIIIII " & FlashScreen.ChargerRessource(163) & "jj/MM/aaaa IIIIIIIIIIIIIIIIIIIIIII"
            formatsep = ""
            ' When Checkformatsep is 1, the user's formatsep template is used for the separator.
            ' Its FORMATSEP token is replaced by a resource label followed by the date
            ' placeholder, which each row fills in later.
            longueur = GetPrivateProfileInt("consultation", "Checkformatsep", 0, Filenameini)
            If longueur = "1" Then
                Entete_page_part0 = FlashScreen.ChargerRessource(288)
                Entete_page_part0 = Entete_page_part0 & "jj/MM/aaaa"
                tstcfg = Space(1000)
                longueur = GetPrivateProfileString("consultation", "formatsep", "", tstcfg, 1000, Filenameini)
                tstcfg = VB.Left(tstcfg, longueur)
                If tstcfg <> "" Then
                    formatsep = replaceword(tstcfg, Entete_page_part0, "FORMATSEP")
                End If
            End If
            formatsepar_part2_globale = "--------------------------------------------------------------------------------------------------------"
            Entete_page_ARRET = "----------------------------------- " & FlashScreen.ChargerRessource(168) & " ----------------------------------"
            formatpart1 = ""
            Entete_page_DEBUT = "--------------------------------- " & FlashScreen.ChargerRessource(169) & " --------------------------------"
            formatpart2 = ""
            Entete_page_part0_ordo = "IIIIIIIIIIIIIIIIIIIIIIIII " & FlashScreen.ChargerRessource(167) & "jj/MM/aaaa IIIIIIIIIIIIIIIIIIIIIIII"
            formatsep_ordo = ""
            ' Same scheme for prescriptions, with three templates. formatsep0 is the date header,
            ' formatsep1 gets its Affection token replaced, and formatsep2 gets its Maladies token
            ' replaced. An empty template leaves the built-in dashed headings in use.
            longueur = GetPrivateProfileInt("ordonnance", "Checkformatsep", 0, Filenameini)
            If longueur = "1" Then
                Entete_page_part0 = FlashScreen.ChargerRessource(289)
                Entete_page_part0 = Entete_page_part0 & "jj/MM/aaaa"
                tstcfg = Space(1000)
                longueur = GetPrivateProfileString("ordonnance", "formatsep0", "", tstcfg, 1000, Filenameini)
                tstcfg = VB.Left(tstcfg, longueur)
                If tstcfg <> "" Then
                    formatsep_ordo = replaceword(tstcfg, Entete_page_part0, "FORMATSEP")
                End If
                Entete_page_part0 = FlashScreen.ChargerRessource(168)
                tstcfg = Space(1000)
                longueur = GetPrivateProfileString("ordonnance", "formatsep1", "", tstcfg, 1000, Filenameini)
                tstcfg = VB.Left(tstcfg, longueur)
                If tstcfg <> "" Then
                    formatpart1 = replaceword(tstcfg, Entete_page_part0, "Affection")
                End If
                Entete_page_part0 = FlashScreen.ChargerRessource(169)
                tstcfg = Space(1000)
                longueur = GetPrivateProfileString("ordonnance", "formatsep2", "", tstcfg, 1000, Filenameini)
                tstcfg = VB.Left(tstcfg, longueur)
                If tstcfg <> "" Then
                    formatpart2 = replaceword(tstcfg, Entete_page_part0, "Maladies")
                End If
            End If
            ' "-/---" in the counter label means show everything: the limit is parked in nb_conslt
            ' and zeroed for this load.
            If SSLabel_nbrC.Text = "-/---" Then
                nb_conslt = g_nbs_consult
                g_nbs_consult = 0
            End If
            ' MoveLast forces DAO to count every row of the dynaset, and MoveFirst returns to the
            ' newest row before the walk.
            Rsconsult.MoveLast()
            Rsconsult.MoveFirst()
            ' Example: with a limit of 5 and 12 rows, the label reads "5/12 ..." and the loop
            ' stops after 5 rows. With 3 rows, it reads "3/3" and all rows are shown.
            If g_nbs_consult > 0 And Rsconsult.RecordCount > g_nbs_consult Then
                SSLabel_nbrC.Text = g_nbs_consult & "/" & Rsconsult.RecordCount & " ..."
            Else
                SSLabel_nbrC.Text = Rsconsult.RecordCount & "/" & Rsconsult.RecordCount
            End If

            If Rsconsult.EOF = False Then
                ' The newest date goes into Combodate, and text2 gets a resource label plus
                ' ecartdate's result for that date and Text1's value. The Tag is "exit" only while
                ' Combodate.Text is being assigned.
                e_entete_deconsult = Convert.ToDateTime(Trim(Rsconsult.Fields("Date").Value)).ToString("dd/MM/yyyy")
                text2.Text = FlashScreen.ChargerRessource(164)
                text2.Text = text2.Text & ecartdate(Convert.ToDateTime(e_entete_deconsult).ToString("dd/MM/yyyy"), Text1.Value, 0, 0)
                Combodate.Tag = "exit"
                Combodate.Text = e_entete_deconsult
                Combodate.Tag = ""
            End If


            Do While Rsconsult.EOF = False
                Cursor.Current = Cursors.WaitCursor
                ' varconsults holds the row date as dd/MM/yyyy text. It is used in headers and to
                ' build the prescription search.
                varconsults = Convert.ToDateTime(Trim(Rsconsult.Fields("Date").Value)).ToString("dd/MM/yyyy")
                e_entete_deconsult = ""
                texttampon = ""
                ' The custom separator's placeholder is tried in both upper and lower case for the
                ' month letters.
                If formatsep <> "" Then
                    e_entete_deconsult = replaceword(formatsep, Trim(varconsults), "jj/MM/aaaa")
                    If InStr(e_entete_deconsult, "jj/mm/aaaa") > 0 Then e_entete_deconsult = replaceword(e_entete_deconsult, Trim(varconsults), "jj/mm/aaaa")
                End If
                If Entete_page_globale <> "" Then
                    texttampon = replaceword(Entete_page_globale, Trim(varconsults), "jj/mm/aaaa")
                    texttampon = replaceword(Entete_page_globale, Trim(varconsults), "jj/MM/aaaa")
                End If

                ' Without a custom separator, the default banner is added as plain text. Otherwise
                ' the custom separator is passed as RTF, optionally preceded by the separator icon
                ' at the end of the text.
                If e_entete_deconsult = "" Then
                    add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 1)
                Else
                    If GetPrivateProfileInt("consultation", "Checkicosep", 0, Filenameini) = 1 Then
                        nomico_trac = My.Resources.ico_cons_sepa
                        If RichTextBoxTemp.Text = "" Then
                            RichTextBoxTemp.Select(0, 0)
                        Else
                            RichTextBoxTemp.Select(RichTextBoxTemp.TextLength, 0)
                        End If
                        add_pictures_to_rtb(nomico_trac, RichTextBoxTemp, RichTextBoxTemp.SelectionStart)
                        RichTextBoxTemp.Select(RichTextBoxTemp.TextLength, 0)
                    End If
                    add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, False, 0, 1)
                End If
                '===== consultant
                Entete_page_consult = 0
                ' A value of -1 (True) shows the consultant line, and only when the field holds a
                ' non-empty name.
                If Varconsultantcons = -1 Then
                    If IsDBNull(Rsconsult.Fields("consultant").Value) Then
                    Else
                        If Rsconsult.Fields("consultant").Value <> "" Then
                            texttampon = FlashScreen.ChargerRessource(162) & Trim(Rsconsult.Fields("consultant").Value)
                            e_entete_deconsult = ""
                            add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 0)
                            Entete_page_consult = 1
                        End If
                    End If
                End If
                If prtacte = True Then
                    ' The acts/price line needs both fields to be non-null. A missing price hides
                    ' the acts too.
                    If IsDBNull(Rsconsult.Fields("actes").Value) = False And IsDBNull(Rsconsult.Fields("prix").Value) = False Then
                        texttampon = FlashScreen.ChargerRessource(277) & Trim(Rsconsult.Fields("actes").Value) & "  " & FlashScreen.ChargerRessource(278) & Trim(Rsconsult.Fields("prix").Value)
                        e_entete_deconsult = ""
                        add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 0)
                        Entete_page_consult = 1
                    End If
                End If
                '===== motif
                If IsDBNull(Rsconsult.Fields("motif").Value) = False Then
                    If Rsconsult.Fields("motif").Value <> "" Then
                        texttampon = FlashScreen.ChargerRessource(165) & Trim(Rsconsult.Fields("motif").Value)
                        e_entete_deconsult = ""
                        add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 0)
                        Entete_page_consult = 1
                    End If
                End If

                e_entete_deconsult = ""
                texttampon = ""
                ' Rtf and Texte are both handed to add_richtextbox. When Datemaj is null, the RTF
                ' is dropped and only the plain Texte is shown.
                If IsDBNull(Rsconsult.Fields("Rtf").Value) = False Then
                    e_entete_deconsult = Rsconsult.Fields("Rtf").Value
                End If
                If IsDBNull(Rsconsult.Fields("Texte").Value) = False Then
                    texttampon = Rsconsult.Fields("Texte").Value
                End If

                If IsDBNull(Rsconsult.Fields("Datemaj").Value) Then e_entete_deconsult = ""
                add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, Entete_page_consult, 1)
                '======  INSERTION des icones liés a la consultation
                If Not IsDBNull(Rsconsult.Fields("Identconsultation").Value) Then
                    ' load_liste_icones fills liste_ico_old and struct_ico_var with the objects
                    ' linked to this consultation. The loop stops at UBound - 1, so the array's
                    ' last slot is not shown.
                    load_liste_icones(liste_ico_old, Val(Rsconsult.Fields("Identconsultation").Value), struct_ico_var, Me.Name)
                    If struct_ico_var.nbr_ico > 0 Then
                        For getat = 0 To UBound(liste_ico_old, 1) - 1
                            ' An empty nomcomplet shows a resource label. Otherwise the label is
                            ' either the object's tooltip text (ViewLibObj = 1) or its full name.
                            If liste_ico_old(getat).nomcomplet = "" Then
                                texttampon = " " & FlashScreen.ChargerRessource(379)
                            Else
                                If GetPrivateProfileInt("consultation", "ViewLibObj", 0, Filenameini) = 1 Then
                                    texttampon = " " & load_tooltip_objet(Trim(liste_ico_old(getat).ident_objet))
                                Else
                                    texttampon = " " & liste_ico_old(getat).nomcomplet
                                End If
                                ' With ViewLinkObj set, a <OBJET:...> marker carrying the program
                                ' and document is appended, with backslashes doubled for RTF. If
                                ' Dir cannot find the document, " /i" plus the INI path is added
                                ' to the command.
                                If GetPrivateProfileInt("consultation", "ViewLinkObj", 0, Filenameini) = 1 Then
                                    varomylinkfile = liste_ico_old(getat).fichier_exe
                                    If Dir(liste_ico_old(getat).fichier_doc) = "" Then
                                        varomylinkfile = varomylinkfile & " " & liste_ico_old(getat).fichier_doc & " /i" & Filenameini
                                    Else
                                        varomylinkfile = varomylinkfile & " " & liste_ico_old(getat).fichier_doc
                                    End If
                                    texttampon = texttampon & "\par <OBJET:" & replacecaractère(varomylinkfile, "\", "\\") & "> "
                                End If
                            End If
                            ' The icon is tried from the icon file, then the executable, then
                            ' varpathelp. No image is inserted if all three fail.
                            ico_small = GetSmallIcon(liste_ico_old(getat).fichier_icone)
                            If ico_small Is Nothing Then
                                ico_small = GetSmallIcon(liste_ico_old(getat).fichier_exe)
                            End If
                            If ico_small Is Nothing Then
                                ico_small = GetSmallIcon(varpathelp)
                            End If
                            If Not IsNothing(ico_small) Then
                                RichTextBoxTemp.Select(RichTextBoxTemp.TextLength, 0)
                                add_pictures_to_rtb(ico_small.ToBitmap, RichTextBoxTemp, RichTextBoxTemp.SelectionStart)
                                RichTextBoxTemp.Select(RichTextBoxTemp.TextLength, 0)
                            End If
                            add_richtextbox(RichTextBoxTemp, "", texttampon, False, 0, 0)
                        Next
                    End If
                End If


                ' Prescriptions are interleaved only when varco is nonzero and the prescription
                ' snapshot has rows.
                If varco <> 0 Then
                    If Not (mydy.BOF And mydy.EOF) Then
                        ' Jet date literals are month/day/year, so dd/MM/yyyy is rearranged: a
                        ' date text DD/MM/YYYY becomes the criterion date= #MM/DD/YYYY#.
                        myequals = Mid(varconsults, 4, 2) & "/" & VB.Left(varconsults, 2) & "/" & VB.Right(varconsults, 4)
                        varqte = " #" & Trim(myequals) & "#"
                        req = "date=" & varqte
                        mydy.FindFirst(req)
                        If Not mydy.NoMatch Then
                            ' A match whose date equals previousmotif belongs to a consultation
                            ' already handled on the same day. consults_ordo = 2 appends a
                            ' configurable note (default "(Déjà présentée)") to the date label,
                            ' and consults_ordo = 1 skips those prescriptions further down.
                            If previousmotif = Trim(mydy.Fields("Date").Value) Then
                                longueur = GetPrivateProfileInt("consultation", "consults_ordo", 0, Filenameini)
                                If longueur = 2 Then
                                    tstcfg = Space(255)
                                    longueur = GetPrivateProfileString("consultation", "consults_ordo_text", "(Déjà présentée)", tstcfg, 255, Filenameini)
                                    varconsults = varconsults & VB.Left(tstcfg, longueur)
                                End If
                            End If
                            ' Walks every prescription with this date. FindNext reuses the same
                            ' criterion, and the loop ends when NoMatch is set.
                            Do
                                longueur = GetPrivateProfileInt("consultation", "consults_ordo", 0, Filenameini)
                                ' The body is written unless this date was already shown and
                                ' consults_ordo is 1. Linked-object icons below are added in both
                                ' cases.
                                If previousmotif <> Trim(mydy.Fields("Date").Value) Or Not (longueur = 1) Then
                                    ' A prescription is printed only if it has a date and at least
                                    ' one of its two texts.
                                    If (IsDBNull(mydy.Fields("Texte").Value) = False Or IsDBNull(mydy.Fields("texte2").Value) = False) And IsDBNull(mydy.Fields("Date").Value) = False Then
                                        Entete_page_consult = 0
                                        e_entete_deconsult = ""
                                        texttampon = ""
                                        If formatsep_ordo <> "" Then
                                            e_entete_deconsult = replaceword(formatsep_ordo, Trim(varconsults), "jj/MM/aaaa")
                                        End If
                                        If Entete_page_part0_ordo <> "" Then
                                            texttampon = replaceword(Entete_page_part0_ordo, Trim(varconsults), "jj/MM/aaaa")
                                        End If
                                        If e_entete_deconsult = "" Then
                                            add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 0)
                                        Else
                                            If GetPrivateProfileInt("ordonnance", "Checkicosep", 0, Filenameini) = 1 Then
                                                nomico_trac = My.Resources.ico_ordo_sepa
                                                If RichTextBoxTemp.Text = "" Then
                                                    RichTextBoxTemp.Select(0, 0)
                                                Else
                                                    RichTextBoxTemp.Select(RichTextBoxTemp.TextLength, 0)
                                                End If
                                                add_pictures_to_rtb(nomico_trac, RichTextBoxTemp, RichTextBoxTemp.SelectionStart)
                                                RichTextBoxTemp.Select(RichTextBoxTemp.TextLength, 0)
                                            End If
                                            add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, False, 0, 1)
                                        End If
                                        '===== consultant
                                        If Varconsultantordo = -1 Then
                                            If IsDBNull(mydy.Fields("consultant").Value) = False Then
                                                If mydy.Fields("consultant").Value <> "" Then
                                                    texttampon = FlashScreen.ChargerRessource(162) & Trim(mydy.Fields("consultant").Value)
                                                    e_entete_deconsult = ""
                                                    add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 0)
                                                    Entete_page_consult = 1
                                                End If
                                            End If
                                        End If
                                        ' When texte2 exists, the prescription is shown in two
                                        ' parts. Texte goes under the ARRET heading or
                                        ' formatpart1, and texte2 goes under the DEBUT heading or
                                        ' formatpart2. Otherwise Texte is printed alone.
                                        If Not mydy.Fields("texte2").Value Is System.DBNull.Value Then
                                            If IsDBNull(mydy.Fields("Texte").Value) = False Then
                                                e_entete_deconsult = ""
                                                texttampon = ""
                                                e_entete_deconsult = formatpart1
                                                texttampon = Entete_page_ARRET
                                                If e_entete_deconsult = "" Then
                                                    ' With no custom part template, the built-in heading
                                                    ' is framed by two dashed lines, and the first line
                                                    ' carries the flag saying whether a consultant line
                                                    ' was written.
                                                    add_richtextbox(RichTextBoxTemp, "", formatsepar_part2_globale, True, Entete_page_consult, 0)
                                                    add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 0)
                                                    add_richtextbox(RichTextBoxTemp, "", formatsepar_part2_globale, True, 0, 0)
                                                Else
                                                    add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, False, 0, 0)
                                                End If
                                                Entete_page_consult = 0
                                                e_entete_deconsult = ""
                                                texttampon = ""
                                                If IsDBNull(mydy.Fields("Rtf").Value) = False Then
                                                    e_entete_deconsult = mydy.Fields("Rtf").Value
                                                End If
                                                If IsDBNull(mydy.Fields("Texte").Value) = False Then
                                                    texttampon = mydy.Fields("Texte").Value
                                                End If
                                                ' As for consultations, a null Datemaj drops the
                                                ' stored RTF in favour of the plain text. The second
                                                ' part uses rtf2 and texte2.
                                                If IsDBNull(mydy.Fields("Datemaj").Value) Then e_entete_deconsult = ""
                                                add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, Entete_page_consult, 1)
                                            End If
                                            If IsDBNull(mydy.Fields("texte2").Value) = False Then
                                                e_entete_deconsult = ""
                                                texttampon = ""
                                                e_entete_deconsult = formatpart2
                                                texttampon = Entete_page_DEBUT
                                                If e_entete_deconsult = "" Then
                                                    add_richtextbox(RichTextBoxTemp, "", formatsepar_part2_globale, True, 0, 0)
                                                    add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 0)
                                                    add_richtextbox(RichTextBoxTemp, "", formatsepar_part2_globale, True, 0, 1)
                                                Else
                                                    add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, False, 0, 1)
                                                End If
                                                e_entete_deconsult = ""
                                                texttampon = ""
                                                If IsDBNull(mydy.Fields("rtf2").Value) = False Then
                                                    e_entete_deconsult = mydy.Fields("rtf2").Value
                                                End If
                                                If IsDBNull(mydy.Fields("texte2").Value) = False Then
                                                    texttampon = mydy.Fields("texte2").Value
                                                End If
                                                If IsDBNull(mydy.Fields("Datemaj").Value) Then e_entete_deconsult = ""
                                                add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 1)
                                            End If

                                        Else
                                            If IsDBNull(mydy.Fields("Texte").Value) = False And IsDBNull(mydy.Fields("Date").Value) = False Then
                                                e_entete_deconsult = ""
                                                texttampon = ""
                                                If IsDBNull(mydy.Fields("Rtf").Value) = False Then
                                                    e_entete_deconsult = mydy.Fields("Rtf").Value
                                                End If
                                                If IsDBNull(mydy.Fields("Texte").Value) = False Then
                                                    texttampon = mydy.Fields("Texte").Value
                                                End If
                                                If IsDBNull(mydy.Fields("Datemaj").Value) Then e_entete_deconsult = ""
                                                add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, Entete_page_consult, 1)
                                            End If
                                        End If
                                    End If
                                    ' Objects linked to the prescription are listed like the
                                    ' consultation ones. Here the icon comes only from the
                                    ' executable, and the label is always nomcomplet.
                                    If Not IsDBNull(mydy.Fields("identordonnance").Value) Then
                                        load_liste_icones(liste_ico_old, Val(mydy.Fields("identordonnance").Value), struct_ico_var, "ordonnance")
                                        If struct_ico_var.nbr_ico > 0 Then
                                            For getat = 0 To UBound(liste_ico_old, 1) - 1
                                                If liste_ico_old(getat).nomcomplet = "" Then
                                                    texttampon = " " & FlashScreen.ChargerRessource(379)
                                                Else
                                                    texttampon = " " & liste_ico_old(getat).nomcomplet
                                                    If GetPrivateProfileInt("consultation", "ViewLinkObj", 0, Filenameini) = 1 Then
                                                        varomylinkfile = liste_ico_old(getat).fichier_exe
                                                        If Dir(liste_ico_old(getat).fichier_doc) = "" Then
                                                            varomylinkfile = varomylinkfile & " " & liste_ico_old(getat).fichier_doc & " /i" & Filenameini
                                                        Else
                                                            varomylinkfile = varomylinkfile & " " & liste_ico_old(getat).fichier_doc
                                                        End If
                                                        texttampon = texttampon & "\par <OBJET:" & replacecaractère(varomylinkfile, "\", "\\") & "> "
                                                    End If
                                                End If
                                                ico_small = GetSmallIcon(liste_ico_old(getat).fichier_exe)
                                                If Not IsNothing(ico_small) Then
                                                    RichTextBoxTemp.Select(RichTextBoxTemp.TextLength, 0)
                                                    add_pictures_to_rtb(ico_small.ToBitmap, RichTextBoxTemp, RichTextBoxTemp.SelectionStart)
                                                    RichTextBoxTemp.Select(RichTextBoxTemp.TextLength, 0)
                                                End If
                                                e_entete_deconsult = ""
                                                add_richtextbox(RichTextBoxTemp, e_entete_deconsult, texttampon, True, 0, 1)
                                            Next
                                        End If
                                    End If
                                End If
                                mydy.FindNext(req)
                                If mydy.NoMatch = True Then
                                    Exit Do
                                End If
                            Loop
                            ' The date reached by the search is remembered for the next
                            ' consultation's same-day check.
                            If IsDBNull(mydy.Fields("Date").Value) = False Then
                                previousmotif = mydy.Fields("Date").Value
                            End If
                        End If
                    End If
                End If

                ' Adds a blank line between consultations.
                RichTextBoxTemp.SelectedText = vbCrLf
                Rsconsult.MoveNext()
                varcomptct = varcomptct + 1
                ' Stops once g_nbs_consult entries are written; a limit of 0 means no limit.
                If varcomptct = g_nbs_consult And g_nbs_consult <> 0 Then
                    Exit Do
                End If

            Loop
            ' The limit parked at the start is restored only when panel_nbrC is 1, which is also
            ' its default.
            longueur = GetPrivateProfileInt("consultation", "panel_nbrC", 1, Filenameini)
            If longueur = 1 Then
                If nb_conslt <> 0 Then
                    g_nbs_consult = nb_conslt
                    nb_conslt = 0
                End If
            End If
            ' Link markers are coloured only when they were written, that is, when ViewLinkObj is
            ' set.
            If GetPrivateProfileInt("consultation", "ViewLinkObj", 0, Filenameini) = 1 Then
                colorLinkRTF(RichTextBoxTemp)
            End If
            ' text3 is unlocked just long enough to receive the whole document in one assignment,
            ' and the scratch box is then cleared.
            text3.ReadOnly = False
            text3.Rtf = RichTextBoxTemp.Rtf
            text3.ReadOnly = True
            RichTextBoxTemp.Clear()
            text3.SelectionStart = 0
            sans_selection_combo()
        End If
        On Error GoTo suite

        Cursor.Current = Cursors.Default

        Rsconsult.Close()
        mydy.Close()
        Exit Sub
' Error handler. VB error 7 (out of memory) shows a dedicated message and fills text3 with at most
' 24500 characters of Entete_page_part0. Any other error shows its description. Resume Next then
' continues after the failing statement.
suite:
        RichTextBoxTemp.Visible = True
        If Err.Number = 7 Then
            g_MSG_titre = FlashScreen.ChargerRessource(103)
            g_MSG1 = FlashScreen.ChargerRessource(156)
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            text3.Text = VB.Left(Entete_page_part0, 24500)
        Else
            g_MSG_titre = FlashScreen.ChargerRessource(110, Err.Description)
            g_MSG1 = FlashScreen.ChargerRessource(157)
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        End If
        Resume Next
    End Sub
End Class
