Imports IxraNix.Personne
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.Text.Encoding
Imports Teleservices
Partial Friend Class Form2
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the list shown in ListViewVirtualMode. It builds a DAO query from the search text
    ''' n, the third-column mode in varlistecol3, the Listcol1 check boxes and ini options, and
    ''' opens it into mydynalist. Each row is copied into colPersonnes as a Personne, then the
    ''' virtual list is sized and its item cache prebuilt. A non-empty P_SQL replaces the built
    ''' SELECT, and g_listeag switches to appointment rows. n is ByRef and is rewritten in place, so
    ''' the caller sees the cleaned text. An empty result disables patient actions and returns
    ''' early; any exception closes the recordset and shows a message box.
    ''' </summary>
    Public Sub LVVM_loadList(ByRef n As String, ByRef P_SQL As String)
        Dim listedecoche As Object
        Dim icpt, i1, GSXID, oldGSXID, lg, ibz As Short
        Dim ctr As Integer

        Dim garde_Requete As Boolean
        Dim STRselect, SQL, STRsaug, STRListe_cache, STRFromSQL, STRre, strNOMdejf, STRx, stry As String
        Dim Txt As String = ""
        Dim txtNum As String = ""
        Dim NUMERO_RECHERCHE As String = ""
        Dim sTxt As String = ""
        Dim orderby As String = ""
        Dim sSQLpat As String = ""
        Dim sSQLagpat As String = ""
        Dim sSQLlist As String = ""
        Dim STRsaug2 As String = ""
        Dim STRre2 As String = ""
        Dim STRitemGS As String = ""
        Dim STRGS As String = ""
        Dim STRGSDATECoche As String = ""
        Dim filtreCouleurs As String = ""
        Dim y As String = ""
        Dim x As String = ""
        Dim Avecfcnom As Boolean
        Dim posFrom As Integer
        Dim arydatas() As String
        Dim i As Integer, ing As Integer, ir As Integer
        Dim NouveauSexe As String = ""
        Dim strdnaiss As String = ""
        Dim STRsaug3 As String = ""
        Dim strcp As String = ""
        Dim posjet, recCount As Integer
        Dim motcle As String
        Dim tousitems As Personne


        Log("LVVM_loadList")

        ListViewVirtualMode.ForeColor = divers.ForeColor
        Cursor.Current = System.Windows.Forms.Cursors.Cross
        ' colPersonnes is refilled below and its Count becomes VirtualListSize, so it must be
        ' emptied before any row is added or patients from the previous search would stay in the
        ' list.
        colPersonnes.Clear()
        my_Row_color.index = 0
        If g_form_max Then
            MDIForm1.Text = g_MDI_titre
        End If

        Call MAJ_DDE_AG("")

        ' With a size of zero the virtual ListView asks for no items while colPersonnes is empty
        ' and being refilled.
        ListViewVirtualMode.VirtualListSize = 0

        ' The status bar shows a zero count until the real RecordCount is written once the rows
        ' are loaded.
        Me.SSlabelEtatListe.Text = "0" & FlashScreen.ChargerRessource(333)

        label_vnomini.Text = n

        ' Avecfcnom comes from the ini key listecolor in section dossier; it decides later whether
        ' the colour check boxes of Listcol1 add a condition on patient.fcnom.
        Avecfcnom = GetPrivateProfileInt("dossier", "listecolor", False, Filenameini)
        Me.Listcol3.Visible = False
        ' The default order is surname, first name, then identifier; it is appended to most of the
        ' queries built below.
        If g_order_by = "" Then g_order_by = " order by patient.nom, patient.prenom, patient.identifiant "

        ' Double quotes become single quotes, here for n and just after for the recherche2 text,
        ' because every text literal in the SQL below is delimited by double quotes and a typed "
        ' would end it early; for example ab"c becomes ab'c.
        n = replacecaractère(Trim(n), Chr(34), Chr(39))
        sTxt = Trim(recherche2.Text)
        Txt = replacecaractère(sTxt, Chr(34), Chr(39))

        n = PrepaSQLaccents(Trim(n))

        ' In SEGUR mode hyphens, apostrophes, each whitespace character and any run of a repeated
        ' apostrophe, comma or hyphen become "?", which in a Like pattern matches one character.
        ' For example DUPONT JEAN becomes DUPONT?JEAN and O''NEIL becomes O?NEIL. The "?" also
        ' serves as the word separator when n is split further down.
        If g_SEGUR Then
            n = n.Replace("-", "?")
            n = New System.Text.RegularExpressions.Regex("([',-])\1+|\s|'|-").Replace(n, "?")
        End If

        Dim sTxtparSQL As String = ""
        Dim bNumero As Boolean = False

        ' Each branch chooses the SELECT field list for the current third-column mode, matched
        ' case-insensitively against localized resource labels, and may set sTxtparSQL, an extra
        ' AND condition built from the recherche2 text. The row loop below has a matching Select
        ' Case that reads the fields chosen here, so both must change together.
        Select Case UCase(varlistecol3)

            Case UCase(FlashScreen.ChargerRessource(347))
                ''------- date de naissance
                STRselect = "Select DISTINCTROW patient.identifiant, patient.nom, patient.nomjf, patient.fcnom, patient.prenom, patient.prenomUtilise, patient.fcprenom, patient.dnaiss, patient.fcdnaiss, patient.sexe "

                ' Only text longer than eight characters that parses as a date becomes a filter.
                ' It is parsed with the current culture and rewritten month first because Access #
                ' date literals are read in US order; under a day-first culture 25/12/1980 gives
                ' And dnaiss = #12/25/1980#. Shorter input such as 1/2/80 adds no filter.
                If Txt.Length > 8 Then
                    If IsDate(Txt) Then
                        Txt = System.Convert.ToDateTime(Trim(Txt)).ToString("MM/dd/yyyy")
                        sTxtparSQL = " And dnaiss =  #" & Txt & "#"
                    End If
                End If

            Case UCase(FlashScreen.ChargerRessource(343))
                ''------- telephone
                If GetPrivateProfileInt("option", "formatTEL", 1, Filenameini) Then
                    Txt = formatTEL(Txt)
                End If
                If Txt <> "" Then sTxtparSQL = " And tel Like """ & Trim(Txt) & "*"""
                STRselect = "Select DISTINCTROW patient.identifiant, patient.nom, patient.nomjf, patient.fcnom, patient.prenom, patient.prenomUtilise, patient.fcprenom, " &
                    "patient.dnaiss, patient.tel, patient.fctel, patient.sexe   "

            Case UCase(FlashScreen.ChargerRessource(344))
                ''------- tous les champs telephone
                If GetPrivateProfileInt("option", "formatTEL", 1, Filenameini) Then
                    Txt = formatTEL(Txt)
                End If
                ' The same prefix is tried on tel, telp and telsup0 to telsup7 joined by OR. Every
                ' one of those columns is selected because the row loop must find which of them
                ' matched in order to display it.
                If Txt <> "" Then sTxtparSQL = " And (tel Like """ & Trim(Txt) & "*"" Or telp Like """ & Trim(Txt) & "*"" Or telsup0 Like """ & Trim(Txt) & "*""  Or telsup1 Like """ & Trim(Txt) & "*"" Or telsup2 Like """ & Trim(Txt) & "*""  Or telsup3 Like """ & Trim(Txt) & "*"" Or telsup4 Like """ & Trim(Txt) & "*""  Or telsup5 Like """ & Trim(Txt) & "*"" Or telsup6 Like """ & Trim(Txt) & "*""  Or telsup7 Like """ & Trim(Txt) & "*"" )"
                STRselect = "Select DISTINCTROW patient.identifiant, patient.nom, patient.nomjf, patient.fcnom, patient.prenom, patient.prenomUtilise, patient.fcprenom, " &
                    " patient.dnaiss, patient.tel, patient.fctel, patient.telp, patient.telsup0, patient.telsup1, patient.telsup2, patient.telsup3, patient.telsup4, patient.telsup5, patient.telsup6, patient.telsup7, patient.sexe "

            Case UCase(FlashScreen.ChargerRessource(348))
                ''-------  code postal
                If Txt <> "" Then sTxtparSQL = " And cp Like """ & Trim(Txt) & "*"""
                STRselect = "Select DISTINCTROW patient.identifiant, patient.nom, patient.nomjf, patient.fcnom, patient.prenom, patient.prenomUtilise, patient.fcprenom, patient.dnaiss, patient.CP, patient.fcCP, patient.sexe  "
            Case UCase(FlashScreen.ChargerRessource(346))
                ''-------  Identifiant ou n°Dossier
                If recherche2.Tag = "actif" Then
                    If varnumdossier = 0 Then
                        If Txt <> "" Then sTxtparSQL = " And identifiant Like """ & Trim(Txt) & "*"""
                    Else
                        If Txt <> "" Then sTxtparSQL = " And numdossier Like """ & Trim(Txt) & "*"""
                    End If
                End If
                STRselect = "Select patient.identifiant, patient.nom, patient.nomjf, patient.fcnom, patient.prenom, patient.prenomUtilise, patient.fcprenom, patient.dnaiss, patient.numdossier, patient.sexe  "

            Case UCase(FlashScreen.ChargerRessource(345))
                ''-------  coche
                If recherche2.Tag = "actif" Then
                    recherche2.Visible = False
                End If

                STRselect = "Select DISTINCTROW patient.identifiant, patient.nom, patient.nomjf, patient.fcnom, patient.prenom, patient.prenomUtilise, patient.fcprenom, patient.dnaiss, patient.datecoche, patient.sexe  "

            Case UCase(FlashScreen.ChargerRessource(401))
                ''------- nom prenom Numéro de Sécurité sociale
                STRselect = "Select DISTINCTROW patient.identifiant, patient.nom, patient.nomjf, patient.fcnom, patient.prenom, patient.prenomUtilise, patient.fcprenom, patient.dnaiss, patient.sexe ,patient.`INS-C` "

                ' Fifteen characters are taken as a 13-character number plus a 2-character key, so
                ' 123456789012345 splits into 1234567890123 and 45. A valid pair turns the text
                ' blue and, when DMP.dmp.rechercherInsC returns identifiers, limits the query to
                ' them and echoes the typed value as the INS column. An invalid key turns it red,
                ' and And FALSE returns no rows. Any other non-empty length is red and filtered to
                ' identifiant = 0; empty text is black with no filter.
                If Txt.Length = 15 Then
                    If fonctionsCommunes.isNirEtCleValide(Txt.Substring(0, 13), Txt.Substring(13, 2)) Then
                        recherche2.ForeColor = Color.Blue
                        Dim Liste_id As ArrayList = DMP.dmp.rechercherInsC(Txt)
                        If Liste_id.Count > 0 Then
                            sTxtparSQL = " And identifiant IN (" & String.Join(",", Liste_id.ToArray) & ") "
                            STRselect += ",'" & Txt & "' as INS "
                        Else
                            STRselect += ", """" as INS "
                        End If
                    Else
                        recherche2.ForeColor = Color.Red
                        sTxtparSQL = " And FALSE "
                    End If
                Else
                    If Txt.Length > 0 Then
                        recherche2.ForeColor = Color.Red
                        sTxtparSQL = " And identifiant = 0"
                        STRselect += ", """" as INS "
                    Else
                        recherche2.ForeColor = Color.Black
                        STRselect += ", """" as INS "
                    End If
                End If

            ' Same fields as the default mode; the row loop shows sexe in the third column for
            ' this mode.
            Case UCase(FlashScreen.ChargerRessource(405))
                STRselect = "Select DISTINCTROW patient.identifiant, patient.nom, patient.nomjf, patient.fcnom, patient.prenom, patient.prenomUtilise, patient.fcprenom, patient.dnaiss, patient.sexe "

            Case Else
                ''-------  nom prenom
                STRselect = "Select DISTINCTROW patient.identifiant, patient.nom, patient.nomjf, patient.fcnom, patient.prenom, patient.prenomUtilise, patient.fcprenom, patient.dnaiss, patient.sexe  "

        End Select

        Dim Txt2 As String = ""
        ' In SEGUR mode the separate birth-date box adds its own dnaiss condition, with the same
        ' length, parse and month-first rules as the date mode. It is appended to whatever column
        ' filter was already set.
        If g_SEGUR Then
            Txt2 = Trim(recherche_dnaiss.Text)
            Txt2 = replacecaractère(Txt2, Chr(34), Chr(39))
            If Txt2.Length > 8 Then
                If IsDate(Txt2) Then
                    Txt2 = System.Convert.ToDateTime(Trim(Txt2)).ToString("MM/dd/yyyy")
                    sTxtparSQL = sTxtparSQL & " And dnaiss =  #" & Txt2 & "#"
                End If
            End If
        End If


        ' Every WHERE clause built below is appended after this FROM.
        STRselect = STRselect & " from patient"

        Try
            ' vload stays 1 while loading and is set back to 0 on the empty-result exit and after
            ' a successful fill.
            varchangelist = 0
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Me.Tag = 0
            vartimer = 0
            vdownup = 1
            vload = 1

            ' The two buttons are shown for every list except the appointment list of a
            ' non-archived file.
            If g_listeag And Not varchive Then
            Else
                Me.Button1.Visible = True
                Me.Button2.Visible = True
            End If

            ListViewVirtualMode.BackColor = f_backcolor2

            ' A caller-supplied SELECT replaces everything built so far and g_order_by is appended
            ' to it. P_SQL must therefore carry no ORDER BY of its own, and it must return the
            ' columns the row loop reads for the current mode. The jump skips the second
            ' OpenRecordset at Open_Recordset.
            If P_SQL <> "" Then
                g_requete = True
                STRselect = P_SQL
                g_SQL_string = STRselect & g_order_by
                mydynalist = mydb.OpenRecordset(g_SQL_string, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

                GoTo Recordset_Ouvert

            End If

            ' Appointment mode lists rv rows of practitioner g_pratag on date g_agdate for the
            ' situation chosen in the combo, read-only from mydbag. The LEFT JOIN keeps
            ' appointments without a waiting room, whose sa_color is then null. g_order_by is
            ' overwritten here even though this query carries its own ORDER BY.
            If g_listeag Then

                Dim nbsitu As Integer = DirectCast((situation.SelectedItem), ValueDescriptionPair).Value

                g_order_by = " order by rv.heuredebut"

                STRselect = "Select  rv.* , salleattente.couleur As sa_color" &
                    " FROM rv" &
                    " LEFT JOIN salleattente On rv.salleattente = salleattente.ident" &
                    " Where rv.praticien = """ & Trim(LCase(g_pratag)) & """ And " &
                    "rv.daterv = #" & System.Convert.ToDateTime(g_agdate).ToString("MM/dd/yyyy") & "# And " &
                    "rv.situation = " & nbsitu & "  ORDER BY rv.heuredebut"

                g_SQL_string = STRselect

                mydynalist = mydbag.OpenRecordset(STRselect, DAO.RecordsetTypeEnum.dbOpenSnapshot, DAO.RecordsetOptionEnum.dbReadOnly)
                GoTo Recordset_Ouvert

            End If

            ' A pending duplicate-first-name lookup matches nom and prenom exactly, with no
            ' trailing *. Resetting g_doub_prenom consumes it, so only this one load uses it.
            If g_doub_prenom <> "" Then
                g_doub_prenom = PrepaSQLaccents(g_doub_prenom)
                g_SQL_string = "Select * from patient where nom Like """ & Trim(n) & """ And  prenom Like """ & Trim(g_doub_prenom) & """" & g_order_by
                g_doub_prenom = ""
                GoTo Open_Recordset
            End If

            If STRselect = "" Then STRselect = "Select * from patient"

            ' A single patient is fetched by identifier within the current archive state.
            ' identunique is cleared after a successful load and on error, so the next call
            ' returns to a normal search.
            If identunique <> "" Then
                g_SQL_string = STRselect & " where identifiant= " & identunique & " And  archivage=" & bool2string(varchive)
                GoTo Open_Recordset
            End If

            ' The text is split into words on "?" in SEGUR mode, where spaces were already turned
            ' into "?", and on spaces otherwise.
            If g_SEGUR Then
                arydatas = Split(Trim(n), "?")
            Else
                arydatas = Split(Trim(n), " ")
            End If

            Dim ncomplet As String = ""
            Dim prenomcomplet As String = ""

            ' With two or more words, all but the last form the surname and the last is the first
            ' name; LE BRUN MARIE gives ncomplet LE BRUN and prenomcomplet MARIE. A single word
            ' leaves both empty, which disables the surname-plus-first-name alternative below.
            If UBound(arydatas) >= 1 Then
                ncomplet = ""
                For ing = 0 To UBound(arydatas) - 1
                    If g_SEGUR Then
                        ncomplet = ncomplet & IIf(ncomplet <> "", "?", "") & arydatas(ing)
                    Else
                        ncomplet = ncomplet & IIf(ncomplet <> "", " ", "") & arydatas(ing)
                    End If
                Next ing
                prenomcomplet = arydatas(UBound(arydatas))
                ' "--" is collapsed first. Then each hyphen and apostrophe becomes a Like
                ' character class that also accepts a space, so JEAN-PAUL matches JEAN PAUL as
                ' well.
                prenomcomplet = prenomcomplet.Replace("--", "-")
                prenomcomplet = replacecaractère(prenomcomplet, "-", "[- ]")
                prenomcomplet = replacecaractère(prenomcomplet, "'", "[' ]")
            End If

            ' The whole search text gets the same rewrite before it is used in the surname
            ' conditions.
            n = n.Replace("--", "-")
            n = replacecaractère(n, "-", "[- ]")
            n = replacecaractère(n, "'", "[' ]")

            Dim STRnomjf As String = ""
            Dim strnomjeunefille As String = ""
            Dim strsansnomjeunefille As String = ""
            Dim strprenomUtilise As String = ""
            Dim strnomassu As String = ""
            Dim STRcoche As String = ""
            Dim Strprenomtrouve As Boolean = False
            Dim i0 As Short
            Dim ibv As Integer

            ' Each ini option or check box adds another column, tested with the same prefix and
            ' ORed with nom: Rnomjf or Listcol1 item 0 adds nomjf, RprenomUtil adds prenomUtilise,
            ' and Rnomassu or item 2 adds nomassu.
            ibv = GetPrivateProfileInt("Option", "Rnomjf", "0", Filenameini)

            If ibv = 1 Or Listcol1.GetItemChecked(0) Then strnomjeunefille = " Or nomjf Like """ & Trim(n) & "*"""

            ibv = GetPrivateProfileInt("Option", "RprenomUtil", "0", Filenameini)
            If ibv = 1 Then strprenomUtilise = " Or prenomUtilise Like """ & Trim(n) & "*"""

            ibv = GetPrivateProfileInt("Option", "Rnomassu", "0", Filenameini)
            If ibv = 1 Or Listcol1.GetItemChecked(2) Then strnomassu = "  Or nomassu Like """ & Trim(n) & "*"""

            ' With Avec INS checked, stry limits the query to the identifiers returned by
            ' DMP.dmp.getArrayIdPatient. stry is appended only to the WHERE clauses built further
            ' down, not to the P_SQL, duplicate-first-name or single-identifier paths. When it is
            ' unset, Nothing concatenates as an empty string.
            If (Listcol1.CheckedItems.Contains("Avec INS")) Then
                idPatINS = DMP.dmp.getArrayIdPatient()
                stry = " And identifiant IN (" & String.Join(",", idPatINS.ToArray) & ")"
            End If

            ' STRre is wrapped in parentheses so that its ORs stay grouped when the filter and
            ' archive conditions are ANDed after it.
            STRre = "( nom Like """ & Trim(n) & "*""" & strnomjeunefille & strprenomUtilise & strnomassu & ")"

            ' When listecolor is on, Listcol1 items 3 to 6 each add one fcnom value; these are
            ' joined by OR and ANDed to STRre. Because AND binds tighter than OR, this colour
            ' condition applies to the name group only, not to the surname-plus-first-name
            ' alternative appended next.
            If Avecfcnom Then
                Select Case Listcol1.GetItemChecked(3)
                    Case True
                        filtreCouleurs = "patient.fcnom Like -2147483640 "
                End Select
                Select Case Listcol1.GetItemChecked(4)
                    Case True
                        If filtreCouleurs <> "" Then filtreCouleurs = filtreCouleurs & " Or "
                        filtreCouleurs = filtreCouleurs & "patient.fcnom Like 255 "
                End Select
                Select Case Listcol1.GetItemChecked(5)
                    Case True
                        If filtreCouleurs <> "" Then filtreCouleurs = filtreCouleurs & " Or "
                        filtreCouleurs = filtreCouleurs & "patient.fcnom Like 32768 "
                End Select
                Select Case Listcol1.GetItemChecked(6)
                    Case True
                        If filtreCouleurs <> "" Then filtreCouleurs = filtreCouleurs & " Or "
                        filtreCouleurs = filtreCouleurs & "patient.fcnom Like 12582912 "
                End Select

                If filtreCouleurs <> "" Then
                    STRre = STRre & " And ( " & filtreCouleurs & " ) "
                End If
            End If

            ' Rnomprenom defaults to 1. With two or more words it adds an alternative where the
            ' surname (nom or nomjf) starts with ncomplet and the first name (prenom or
            ' prenomUtilise) starts with prenomcomplet. MARTIN PAUL then also finds nom MARTIN
            ' with prenom PAUL, which nom Like MARTIN PAUL* alone would miss. y is empty here.
            ibv = GetPrivateProfileInt("Option", "Rnomprenom", "1", Filenameini)

            y = ""

            If ibv = 1 And ncomplet <> "" Then
                STRre = STRre & " Or ((nom Like """ & ncomplet & "*"" or nomjf Like """ & ncomplet & "*"" ) And (prenom Like """ & prenomcomplet & "*"" or prenomUtilise Like """ & prenomcomplet & "*""))" & y
            End If

            ' With Picture1 visible only checked patients are listed. An empty varlcoche accepts
            ' any non-empty coche; otherwise coche must equal varlcoche, or the Labelacoch text
            ' when that is filled. The Labelacoch form is ordered by datecoche when g_ordre_coche
            ' is set. All forms except the first select * rather than STRselect.
            If Picture1.Visible Then
                If varlcoche = "" Then
                    g_SQL_string = STRselect &
                                    " where ((" & STRre & ")" &
                                    sTxtparSQL & ")" &
                                    " And coche<>'' and " &
                                    " archivage=" & bool2string(varchive) & stry & g_order_by
                Else

                    If Labelacoch.Text = "" Then
                        g_SQL_string = "select * from patient " &
                                        "where ((" & STRre & ")" & sTxtparSQL & ")" &
                                        " and  coche='" & varlcoche & "' and  " &
                                        "archivage=" & bool2string(varchive) & stry & g_order_by
                    Else
                        If g_ordre_coche Then
                            g_SQL_string = "select * from patient " &
                                            "where ((" & STRre & ")" & sTxtparSQL & ")" &
                                            " and  coche='" & Trim(Labelacoch.Text) & "'" &
                                            " and  archivage=" & bool2string(varchive) & stry &
                                            " order by patient.datecoche, patient.nom, patient.prenom "
                        Else
                            g_SQL_string = "select * from patient where ((" & STRre & ")" & sTxtparSQL & ")" &
                                            " and  coche='" & Trim(Labelacoch.Text) & "'" &
                                            " and  archivage=" & bool2string(varchive) & stry & g_order_by
                        End If
                    End If
                End If
            Else
                ' The outer parentheses keep the name ORs and the column filter together, so the
                ' archivage condition on varchive applies to every alternative.
                g_SQL_string = STRselect &
                                " where ((" & STRre & ")" & sTxtparSQL & ")" &
                                " and  archivage=" & bool2string(varchive) & stry & g_order_by
            End If

' Reached by falling through from the built query and by the duplicate-first-name and
' single-identifier jumps.
Open_Recordset:

            mydynalist = mydb.OpenRecordset(g_SQL_string, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

' All paths meet here with mydynalist open.
Recordset_Ouvert:

            ' With g_liste_cachee set, the recordset is probed for a second row and then rewound.
            ' One row leaves i0 at 0 and the list is shown; two or more set i0 to -1, which counts
            ' as true below and takes the empty-result path. With three rows MoveNext lands on row
            ' two, not EOF, so i0 is -1 and the list stays empty.
            If g_liste_cachee = False Then
                i0 = 0
            Else
                If Not (mydynalist.EOF And mydynalist.BOF) Then
                    mydynalist.MoveNext()
                    If mydynalist.EOF Then
                        i0 = 0
                    Else
                        i0 = -1
                    End If
                    mydynalist.MoveFirst()
                End If
            End If

            ' And binds before Or, so the test reads (no rows) or i0; a DAO recordset with no rows
            ' has EOF and BOF both true.
            If mydynalist.EOF And mydynalist.BOF Or i0 Then
                ' No current patient is left. dossier/patient is written as 0 in the ini,
                ' patient-bound toolbar buttons and screen menus are disabled, and the recordset
                ' is closed. Only the file card and search buttons are enabled again before
                ' returning.
                ibv = WritePrivateProfileString("dossier", "patient", "0", Filenameini)

                Call SaveIniUti()

                Cursor.Current = System.Windows.Forms.Cursors.Default
                BTok.Enabled = False

                TSB_Button_enabled(MDIForm1.ToolStrip1, "cocher,decocher,consult,bio,ordo,certif,courrier,cro,corres,compta,bio", False)
                MDIForm1._menuoption_8.Enabled = True
                MDIForm1._menuecran_11.Enabled = False
                MDIForm1._menuecran_0.Enabled = False
                MDIForm1._menuecran_1.Enabled = False
                MDIForm1._menuecran_2.Enabled = False
                MDIForm1._menuecran_3.Enabled = False
                MDIForm1._menuecran_4.Enabled = False
                MDIForm1._menuecran_5.Enabled = False
                MDIForm1._menuecran_9.Enabled = False
                vload = 0

                Me.SSlabelEtatListe.Text = "0" & FlashScreen.ChargerRessource(333)

                Call listevide()

                MDIForm1.Enabled = True
                Me.Enabled = True
                g_en_recherche = False
                mydynalist.Close()

                ' Access rights are applied only outside the form's own loading.
                If Inloadform2 = False Then active_control_droit("Form2")

                TSB_Button_enabled(MDIForm1.ToolStrip1, "fichec,recherche", True)
                Exit Sub

            End If

            ' From here the recordset holds at least one row, so the check buttons are enabled
            ' before the rows are copied.
            Call enabledbtcoche(True)

            i1 = 1
            icpt = 0
            Cursor.Current = System.Windows.Forms.Cursors.Default

            Dim nbItems As Integer = 0

            ' Each appointment becomes a Personne holding the start time as HH:mm (N.P. when
            ' null), the description (N.P. when null), the notes passed through supp_saut, the
            ' numbdixranix key and a three-part colour string.
            If g_listeag Then

                Dim heuredebutrv As String
                Dim descrv As String
                Dim notervtxt As String
                Dim numbdrv As String
                Dim stringcouleurrv As String
                Dim sale, codesalle As String
                Dim nomPrenom As String

                While Not mydynalist.EOF

                    heuredebutrv = ""
                    descrv = ""
                    notervtxt = ""
                    numbdrv = ""
                    stringcouleurrv = ""

                    If Not IsDBNull(mydynalist.Fields("heuredebut").Value) Then
                        heuredebutrv = System.Convert.ToDateTime(mydynalist.Fields("heuredebut").Value).ToString("HH:mm")
                    Else
                        heuredebutrv = "N.P."
                    End If

                    If Not IsDBNull(mydynalist.Fields("description").Value) Then
                        descrv = Trim(mydynalist.Fields("description").Value)
                    Else
                        descrv = "N.P."
                    End If

                    If Not IsDBNull(mydynalist.Fields("notes").Value) Then
                        notervtxt = supp_saut(Trim(mydynalist.Fields("notes").Value), "")
                    Else
                        notervtxt = ""
                    End If

                    numbdrv = Trim(mydynalist.Fields("numbdixranix").Value)

                    ' The colour string joins ColorListFMAG for the key, the rv colour, then the
                    ' waiting-room colour. When the appointment has no waiting room the rv colour
                    ' is repeated as the third part.
                    If Not IsDBNull(mydynalist.Fields("sa_color").Value) Then
                        stringcouleurrv = LISTPATIENT.ColorListFMAG(numbdrv) & "," & Trim(mydynalist.Fields("couleur").Value) & "," & Trim(mydynalist.Fields("sa_color").Value)
                    Else
                        stringcouleurrv = LISTPATIENT.ColorListFMAG(numbdrv) & "," & Trim(mydynalist.Fields("couleur").Value) & "," & Trim(mydynalist.Fields("couleur").Value)
                    End If

                    colPersonnes.Add(New Personne(heuredebutrv, descrv, notervtxt, numbdrv, stringcouleurrv, "", "", "", ""))

                    mydynalist.MoveNext()
                End While

            Else

                While Not mydynalist.EOF

                    ' When Et nom de naissance is checked, nomjf is carried into each Personne;
                    ' otherwise that field is passed empty.
                    Dim avecNomNaissance As Boolean = Listcol1.CheckedItems.Contains("Et nom de naissance")

                    strdnaiss = ""
                    Dim sexe As String = ""
                    Dim nomvar As String
                    Dim prenomvar As String
                    Dim Cpvar As String
                    Dim numdossiervar As String
                    Dim stringcouleur As String

                    nomvar = ""
                    prenomvar = ""
                    If Not IsDBNull(mydynalist.Fields("nom").Value) Then nomvar = Trim(mydynalist.Fields("nom").Value)
                    If Not IsDBNull(mydynalist.Fields("prenom").Value) Then prenomvar = Trim(mydynalist.Fields("prenom").Value)
                    ' In SEGUR mode the first name is stored upper case.
                    If g_SEGUR Then
                        prenomvar = UCase(prenomvar)
                    End If

                    strnomjeunefille = ""
                    strprenomUtilise = ""
                    If avecNomNaissance Then strnomjeunefille = Trim(fonctionsCommunes.videsinull(mydynalist.Fields("nomjf")))
                    strprenomUtilise = Trim(fonctionsCommunes.videsinull(mydynalist.Fields("prenomUtilise")))

                    Cpvar = ""
                    numdossiervar = ""
                    stringcouleur = ""

                    ' In SEGUR mode the birth date is formatted dd/MM/yyyy when valid. A null sexe
                    ' falls back on vnewsexe (1 gives H, 2 gives F, any other value gives I), and
                    ' a stored empty sexe becomes F.
                    If g_SEGUR Then
                        If Not IsDBNull(mydynalist.Fields("dnaiss").Value) Then
                            If IsDateValid(mydynalist.Fields("dnaiss").Value) Then
                                strdnaiss = System.Convert.ToDateTime(mydynalist.Fields("dnaiss").Value).ToString("dd/MM/yyyy")
                            End If
                        End If
                        If Not IsDBNull(mydynalist.Fields("sexe").Value) Then
                            sexe = Trim(mydynalist.Fields("sexe").Value)
                        Else
                            Select Case vnewsexe
                                Case 1
                                    sexe = "H"
                                Case 2
                                    sexe = "F"
                                Case Else
                                    sexe = "I"
                            End Select
                        End If
                        If sexe = "" Then
                            sexe = "F"
                        End If
                    End If


                    ' Mirrors the Select Case above. Cpvar receives the third-column text and
                    ' numdossiervar the identifier. stringcouleur gets a comma-separated colour
                    ' triple only when every colour field it needs is non-null; otherwise it stays
                    ' empty.
                    Select Case UCase(varlistecol3)

                        ' Date mode: the third column is dnaiss as dd/MM/yyyy when valid. Colours
                        ' need prenom, fcnom, fcprenom and fcdnaiss all non-null.
                        Case UCase(FlashScreen.ChargerRessource(347))
                            If Not IsDBNull(mydynalist.Fields("dnaiss").Value) Then
                                If IsDateValid(mydynalist.Fields("dnaiss").Value) Then
                                    Cpvar = System.Convert.ToDateTime(mydynalist.Fields("dnaiss").Value).ToString("dd/MM/yyyy")
                                End If
                            End If
                            numdossiervar = Trim(mydynalist.Fields("Identifiant").Value)
                            ' avec bonne couleur dans fiche patient / branchement de couleur list de patient
                            If Not IsDBNull(mydynalist.Fields("prenom").Value) Then
                                If Not IsDBNull(mydynalist.Fields("fcnom").Value) And Not IsDBNull(mydynalist.Fields("fcprenom").Value) And Not IsDBNull(mydynalist.Fields("fcdnaiss").Value) Then
                                    stringcouleur = Trim(mydynalist.Fields("fcnom").Value) & "," & Trim(mydynalist.Fields("fcprenom").Value) & "," & Trim(mydynalist.Fields("fcdnaiss").Value)
                                End If
                            End If

                        Case UCase(FlashScreen.ChargerRessource(348))
                            If Not IsDBNull(mydynalist.Fields("CP").Value) Then
                                Cpvar = Trim(mydynalist.Fields("CP").Value)
                            End If
                            numdossiervar = Trim(mydynalist.Fields("Identifiant").Value)
                            ' avec bonne couleur dans fiche patient / branchement de couleur list de patient
                            If Not IsDBNull(mydynalist.Fields("fcnom").Value) And Not IsDBNull(mydynalist.Fields("fcprenom").Value) And Not IsDBNull(mydynalist.Fields("fccp").Value) Then
                                stringcouleur = Trim(mydynalist.Fields("fcnom").Value) & "," & Trim(mydynalist.Fields("fcprenom").Value) & "," & Trim(mydynalist.Fields("fccp").Value)
                            End If

                        Case UCase(FlashScreen.ChargerRessource(343))
                            If Not IsDBNull(mydynalist.Fields("tel").Value) Then
                                Cpvar = Trim(mydynalist.Fields("tel").Value)
                            End If
                            numdossiervar = Trim(mydynalist.Fields("Identifiant").Value)
                            ' avec bonne couleur dans fiche patient / branchement de couleur list de patient
                            If Not IsDBNull(mydynalist.Fields("fcnom").Value) And Not IsDBNull(mydynalist.Fields("fcprenom").Value) And Not IsDBNull(mydynalist.Fields("fctel").Value) Then
                                stringcouleur = Trim(mydynalist.Fields("fcnom").Value) & "," & Trim(mydynalist.Fields("fcprenom").Value) & "," & Trim(mydynalist.Fields("fctel").Value)
                            End If

                        ' The raw search text is reread here, not the formatTEL result, and
                        ' stripped of spaces and asterisks. Each phone field, also without spaces,
                        ' is compared on its first iTxtNum characters. Fields are tested from
                        ' telsup7 up to tel and a later match overwrites an earlier one, so tel
                        ' wins, then telp, then telsup0 and so on. Typing 06 12 gives 0612 of
                        ' length 4; a telp of 06 12 34 56 78 matches and is shown as stored.
                        Case UCase(FlashScreen.ChargerRessource(344))
                            ' Tous les champs telephone------------------------------ OK
                            Txt = recherche2.Text

                            txtNum = replacecaractère(Txt, " ", "")
                            txtNum = replacecaractère(txtNum, "*", "")
                            Dim iTxtNum As Integer = Len(txtNum)
                            numdossiervar = ""
                            ' avec bonne couleur dans fiche patient / branchement de couleur list de patient

                            If recherche2.Text = "" Then
                                ' With empty search text the third column simply shows tel; with
                                ' text and no matching field it stays empty.
                                If Not IsDBNull(mydynalist.Fields("tel").Value) Then
                                    Cpvar = Trim(mydynalist.Fields("tel").Value)
                                End If
                            Else
                                ' critére = tel, telsup7, telsup6, telsup5, telsup4, telsup3, telsup2, telsup1, telsup0, telp

                                If Not IsDBNull(mydynalist.Fields("telsup7").Value) Then
                                    Txt = mydynalist.Fields("telsup7").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("telsup7").Value
                                    End If
                                End If
                                If Not IsDBNull(mydynalist.Fields("telsup6").Value) Then
                                    Txt = mydynalist.Fields("telsup6").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("telsup6").Value
                                    End If
                                End If
                                If Not IsDBNull(mydynalist.Fields("telsup5").Value) Then
                                    Txt = mydynalist.Fields("telsup5").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("telsup5").Value
                                    End If
                                End If
                                If Not IsDBNull(mydynalist.Fields("telsup4").Value) Then
                                    Txt = mydynalist.Fields("telsup4").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("telsup4").Value
                                    End If
                                End If
                                If Not IsDBNull(mydynalist.Fields("telsup3").Value) Then
                                    Txt = mydynalist.Fields("telsup3").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("telsup3").Value
                                    End If
                                End If
                                If Not IsDBNull(mydynalist.Fields("telsup2").Value) Then
                                    Txt = mydynalist.Fields("telsup2").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("telsup2").Value
                                    End If
                                End If
                                If Not IsDBNull(mydynalist.Fields("telsup1").Value) Then
                                    Txt = mydynalist.Fields("telsup1").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("telsup1").Value
                                    End If
                                End If
                                If Not IsDBNull(mydynalist.Fields("telsup0").Value) Then
                                    Txt = mydynalist.Fields("telsup0").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("telsup0").Value
                                    End If
                                End If
                                If Not IsDBNull(mydynalist.Fields("telp").Value) Then
                                    Txt = mydynalist.Fields("telp").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("telp").Value
                                    End If
                                End If
                                If Not IsDBNull(mydynalist.Fields("tel").Value) Then
                                    Txt = mydynalist.Fields("tel").Value
                                    If Microsoft.VisualBasic.Left(replacecaractère(Txt, " ", ""), iTxtNum) = txtNum Then
                                        Cpvar = mydynalist.Fields("tel").Value
                                    End If
                                End If
                            End If
                            numdossiervar = Trim(mydynalist.Fields("Identifiant").Value)

                            If Not IsDBNull(mydynalist.Fields("fcnom").Value) And Not IsDBNull(mydynalist.Fields("fcprenom").Value) And Not IsDBNull(mydynalist.Fields("fctel").Value) Then
                                stringcouleur = Trim(mydynalist.Fields("fcnom").Value) & "," & Trim(mydynalist.Fields("fcprenom").Value) & "," & Trim(mydynalist.Fields("fctel").Value)
                            End If

                        ' A datecoche equal to 00:00:00 leaves the column blank; other values are
                        ' shown as HH:mm:ss  dd/MM/yyyy. In this mode and the next three the
                        ' colour triple has an empty third part after the trailing comma.
                        Case UCase(FlashScreen.ChargerRessource(345))
                            If Not IsDBNull(mydynalist.Fields("datecoche").Value) Then
                                If Not (mydynalist.Fields("datecoche").Value = "00:00:00") Then
                                    Cpvar = System.Convert.ToDateTime(Trim(mydynalist.Fields("datecoche").Value)).ToString("HH:mm:ss  dd/MM/yyyy")
                                End If
                            End If
                            numdossiervar = Trim(mydynalist.Fields("Identifiant").Value)
                            ' avec bonne couleur dans fiche patient / branchement de couleur list de patient
                            If Not IsDBNull(mydynalist.Fields("fcnom").Value) And Not IsDBNull(mydynalist.Fields("fcprenom").Value) Then
                                stringcouleur = Trim(mydynalist.Fields("fcnom").Value) & "," & Trim(mydynalist.Fields("fcprenom").Value) & ","
                            End If

                        ' numdossier is shown unless it is empty or varnumdossier is 0, in which
                        ' case the identifier is shown; this matches the column searched above.
                        Case UCase(FlashScreen.ChargerRessource(346))
                            If Not IsDBNull(mydynalist.Fields("numdossier").Value) Then
                                Cpvar = Trim(mydynalist.Fields("numdossier").Value)
                            End If
                            If Cpvar = "" Or varnumdossier = 0 Then
                                Cpvar = Trim(mydynalist.Fields("Identifiant").Value)
                            End If
                            numdossiervar = Trim(mydynalist.Fields("Identifiant").Value)
                            ' avec bonne couleur dans fiche patient / branchement de couleur list de patient

                            If Not IsDBNull(mydynalist.Fields("fcnom").Value) And Not IsDBNull(mydynalist.Fields("fcprenom").Value) Then
                                stringcouleur = Trim(mydynalist.Fields("fcnom").Value) & "," & Trim(mydynalist.Fields("fcprenom").Value) & ","
                            End If

                        ' INS mode leaves the third column empty; colours are built only when
                        ' prenom is non-null.
                        Case UCase(FlashScreen.ChargerRessource(401))
                            Cpvar = ""
                            numdossiervar = Trim(mydynalist.Fields("Identifiant").Value)
                            ' avec bonne couleur dans fiche patient / branchement de couleur list de patient
                            If Not IsDBNull(mydynalist.Fields("prenom").Value) Then
                                If Not IsDBNull(mydynalist.Fields("fcnom").Value) And Not IsDBNull(mydynalist.Fields("fcprenom").Value) Then
                                    stringcouleur = Trim(mydynalist.Fields("fcnom").Value) & "," & Trim(mydynalist.Fields("fcprenom").Value) & ","
                                End If
                            End If


                        ' Sex mode shows sexe in the third column.
                        Case UCase(FlashScreen.ChargerRessource(405))
                            If Not IsDBNull(mydynalist.Fields("sexe").Value) Then
                                Cpvar = Trim(mydynalist.Fields("sexe").Value)
                            End If
                            numdossiervar = Trim(mydynalist.Fields("Identifiant").Value)
                            ' avec bonne couleur dans fiche patient / branchement de couleur list de patient
                            If Not IsDBNull(mydynalist.Fields("fcnom").Value) And Not IsDBNull(mydynalist.Fields("fcprenom").Value) Then
                                stringcouleur = Trim(mydynalist.Fields("fcnom").Value) & "," & Trim(mydynalist.Fields("fcprenom").Value) & ","
                            End If

                        ' In the default mode Cpvar, numdossiervar and stringcouleur all stay
                        ' empty.
                        Case Else
                            ''-------  nom prenom

                    End Select

                    ' In SEGUR mode without g_droitINS, name, first name, third column, birth date
                    ' and sex pass through replace_all with "*". Identifier, colours, nomjf and
                    ' prenomUtilise are kept as read. Outside SEGUR the birth date and sex are
                    ' passed empty.
                    If g_SEGUR Then
                        If g_droitINS Then
                            colPersonnes.Add(New Personne(nomvar, prenomvar, Cpvar, numdossiervar, stringcouleur, strnomjeunefille, strprenomUtilise, strdnaiss, sexe))
                        Else
                            colPersonnes.Add(New Personne(replace_all(nomvar, "*"), replace_all(prenomvar, "*"), replace_all(Cpvar, "*"), numdossiervar, stringcouleur, strnomjeunefille, strprenomUtilise, replace_all(strdnaiss, "*"), replace_all(sexe, "*")))
                        End If
                    Else
                        colPersonnes.Add(New Personne(nomvar, prenomvar, Cpvar, numdossiervar, stringcouleur, strnomjeunefille, strprenomUtilise, "", ""))
                    End If
                    mydynalist.MoveNext()
                End While

            End If

            ' The loop has moved to EOF, so the snapshot's RecordCount now counts every row; the
            ' same value feeds the status bar below.
            If mydynalist.RecordCount > 0 Then
                MDIForm1._menufichier_13.Enabled = True 'imprimer l'écran'

            Else
                TSB_Button_enabled(MDIForm1.ToolStrip1, "imprimer", False)
                MDIForm1._menufichier_13.Enabled = False 'imprimer l'écran'
                Call listevide()

            End If

            RVICPT = 0
            RVISel = 0
            ' handlerAdded keeps the CacheVirtualItems and RetrieveVirtualItem handlers from being
            ' added again on each reload, which would run each callback more than once per
            ' request. When l_saved is set they are added regardless.
            If Not handlerAdded Or l_saved = True Then
                AddHandler ListViewVirtualMode.CacheVirtualItems, AddressOf Me.OnCacheVirtualItems
                AddHandler ListViewVirtualMode.RetrieveVirtualItem, AddressOf Me.OnRetriveVirtualItem
                Me.handlerAdded = True
            End If

            ' VirtualListSize must equal colPersonnes.Count, because the list asks for items by
            ' index up to that size.
            ListViewVirtualMode.VirtualListSize = colPersonnes.Count
            ListViewVirtualMode.VirtualMode = True
            ctr = colPersonnes.Count

            ' The prebuilt cache covers at most listViewCacheSize items starting at index 0. ReDim
            ' gives ctr + 1 slots and the loop fills 0 to ctr - 1. With 250 rows and a cache size
            ' of 100, items 0 to 99 are built here.
            If (ctr > listViewCacheSize) Then
                ctr = listViewCacheSize
            End If
            ReDim myCache(ctr)

            ' Store the number of items in the cache
            actualCacheLength = ctr

            ' Create the cache of ListViewItems
            firstItem = 0
            For i1 = 0 To ctr - 1
                myCache(i1) = createItemAtIndex(i1 + firstItem)
            Next i1

            ' The count shown is the same RecordCount tested above, followed by the localized
            ' label.
            SSlabelEtatListe.Text = CStr(mydynalist.RecordCount) & FlashScreen.ChargerRessource(333)

            BTok.Enabled = True

            TSB_Button_enabled(MDIForm1.ToolStrip1, "consult,bio,ordo,certif,courrier,cro,corres,compta,bio,recherche,listecocher", True)

            MDIForm1._menuecran_11.Enabled = True
            MDIForm1._menuecran_0.Enabled = True
            MDIForm1._menuecran_1.Enabled = True
            MDIForm1._menuecran_2.Enabled = True
            MDIForm1._menuecran_3.Enabled = True
            MDIForm1._menuecran_4.Enabled = True
            MDIForm1._menuecran_5.Enabled = True
            MDIForm1._menuoption_1.Enabled = True

            MDIForm1._menuecran_9.Enabled = True
            MDIForm1._menuecran_8.Enabled = True
            MDIForm1._menuoption_8.Enabled = True
            BTnouveau.Enabled = True
            vload = 0
            ' Cleared so that the next call does not repeat the single-identifier lookup.
            identunique = ""

            ' Nécessaire pour la barre d'état
            Cursor.Current = System.Windows.Forms.Cursors.Default

            g_en_recherche = False
            mydynalist.Close()

            ' The export query keeps the FROM, WHERE and ORDER BY of the list query but selects
            ' every column. Select DISTINCTROW patient.identifiant, ... from patient where ...
            ' becomes Select DISTINCTROW * from patient where .... IndexOf is case-sensitive, so a
            ' query with only an upper-case FROM, such as the appointment query, is stored whole.
            ctr = g_SQL_string.IndexOf("from")

            If ctr > 0 Then
                Bt_exporterliste.Tag = "Select DISTINCTROW * " & g_SQL_string.Remove(0, ctr)
            Else
                Bt_exporterliste.Tag = g_SQL_string
            End If

            ' The patient card for item 0 is shown only when choixbenvit is not open and no list
            ' index is pending; g_index_LVVM is then reset to -1.
            If Not is_form_load("choixbenvit", False) And g_index_LVVM <= 0 Then
                LVVM_Affiche_Fiche("0")
            End If

            g_index_LVVM = -1
            If Ident = "" Then Ident = "0"

            ' Selecting Items(0) makes the virtual list request that item. The empty-result path
            ' has already returned, so colPersonnes holds at least one row here.
            If Ident >= "0" Then
                ListViewVirtualMode.Focus()
                ListViewVirtualMode.Items(0).Selected = True
            End If
            ' The list is repainted with the new items before the columns are resized to them.
            ListViewVirtualMode.Invalidate()
            resize_col_ListViewVirtualMode()
            Log("LVVM_loadList fin")

        Catch ex As Exception
            ' The error path clears the search flag and identunique so the next call starts a
            ' normal search. Close sits in its own Try because the recordset may already be closed
            ' when the error arises after the normal close.
            g_en_recherche = False
            identunique = ""
            Try
                If mydynalist IsNot Nothing Then mydynalist.Close()
            Catch
            End Try

            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

End Class
