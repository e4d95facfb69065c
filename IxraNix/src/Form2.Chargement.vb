' Loads the patient-record form: it reads window geometry, colours and many behaviour switches
' from the INI file named by Filenameini, then fills the form's lists, captions and combos from
' resource strings and global flags. When an agenda link is active, it also queries the situations
' for the current practitioner. Layout is suspended for the whole setup and resumed at the end,
' after the main table is docked and the ListView columns are sized. Many globals are shared with
' the rest of the form and the MDI parent, such as inloadform2, enresize, g_lienag, g_listeag and
' varcomboante. Up to the On Error GoTo 0 statement, a runtime error shows a message box and
' execution resumes at the next statement, so the load goes on with partial settings.
Option Explicit On

Imports System.Runtime.InteropServices
Imports IxraNix.ExportDossiers


Imports Teleservices



Imports System.Windows.Forms.MessageBox


Partial Friend Class Form2
	Inherits System.Windows.Forms.Form

    Private Sub Form2_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        ' Every runtime error from here until On Error GoTo 0 jumps to the erreur label. That
        ' label shows a message box and then resumes at the statement after the one that failed.
        On Error GoTo erreur

        ' Stays True while controls are being filled. It is set back to False just before the
        ' saved tab is selected, so code that tests this flag during the tab change sees it False.
        inloadform2 = True
        Log("Form2.load")



        AddClickHandlers(Me)

        lastForm.Clear()
        currentForm = "Form2"

        Call sub_DoubleBuffered()

        ' Layout stays suspended until the two ResumeLayout calls near the end, so the many size
        ' and visibility changes below trigger no intermediate layouts. The resume order is the
        ' reverse of this suspend order.
        Me.SuspendLayout()
        TLP0.SuspendLayout()


        Me.Name = "Form2"
        Me.BackColor = My.Forms.MDIForm1.BackColor

        ' Puts the main table far below the visible area while it is being filled. Docking it to
        ' Fill at the end brings it back into place.
        TLP0.Top = 10000

        identgene = ""

        ' Geometry is restored from the INI only when the form is neither maximized nor in the
        ' global full-client mode. Otherwise the form becomes a borderless window covering
        ' g_client_W by g_client_H at the origin.
        If Not (Me.WindowState = FormWindowState.Maximized) And Not g_form_max Then

            ' Stored values are fifteen times the pixel size. The default width 9870 gives 658
            ' pixels, and the default height 6285 gives 419.
            Me.Width = DeclareCS32.GetPrivateProfileInt("dossier", "width", CInt(9870),
                                                structures_publiques_generales.Filenameini) / 15
            Me.Height = DeclareCS32.GetPrivateProfileInt("dossier", "height", CInt(6285),
                                                 structures_publiques_generales.Filenameini) / 15
            Me.Top = DeclareCS32.GetPrivateProfileInt("dossier", "top", CInt(0),
                                              structures_publiques_generales.Filenameini) / 15
            Me.Left = DeclareCS32.GetPrivateProfileInt("dossier", "left", CInt(0),
                                               structures_publiques_generales.Filenameini) / 15

        Else

            FormBorderStyle = Windows.Forms.FormBorderStyle.None
            MaximizeBox = False
            MinimizeBox = False
            ControlBox = False
            Me.Top = 0
            Me.Left = 0
            Me.Width = g_client_W
            Me.Height = g_client_H
            Me.WindowState = FormWindowState.Normal

        End If

        Dim varcolor, varcombo1, varupdate, vardossierant As String
        Dim res, i, ans As Integer
        varcolor = Space(255)
        If varchive Then
            Me.BackColor = Color.Gainsboro
        Else
            ' Only 12 characters of buffer are passed, and res is the count actually copied, so
            ' Left keeps just the value. Val parses the VB hex form, and FromOle reads it as
            ' 0x00BBGGRR: the default gives red 192, green 255, blue 255.
            res = DeclareCS32.GetPrivateProfileString("dossier", "color", "&H00FFFFC0",
                                                  varcolor, 12, structures_publiques_generales.Filenameini)
            varcolor = Microsoft.VisualBasic.Left(varcolor, res)
            Me.BackColor = ColorTranslator.FromOle(CInt(Val(varcolor)))
        End If

        Log("charger liste villes")
        ' When the no-duplicate city table exists, its keys plus INCONNU feed the birthplace
        ' autocomplete. If that table exists but is empty, no autocomplete is set and the other
        ' city list is not consulted.
        If structures_publiques_generales.liste_villes_nf IsNot Nothing Then
            If structures_publiques_generales.liste_villes_nf.Count > 0 Then
                Dim myAutoCompleteCollection As New AutoCompleteStringCollection
                For Each entry In structures_publiques_generales.liste_villes_nf.Keys
                    myAutoCompleteCollection.Add(entry)
                Next
                myAutoCompleteCollection.Add("INCONNU")

                lnaiss.AutoCompleteMode = AutoCompleteMode.Suggest
                lnaiss.AutoCompleteSource = AutoCompleteSource.CustomSource
                lnaiss.AutoCompleteCustomSource = myAutoCompleteCollection
            End If
        Else
            ' Fallback list: each value's text becomes a suggestion, with no INCONNU entry added.
            If structures_publiques_generales.liste_villes IsNot Nothing AndAlso structures_publiques_generales.liste_villes.Count > 0 Then
                Dim myAutoCompleteCollection As New AutoCompleteStringCollection
                For Each entry In structures_publiques_generales.liste_villes.Values
                    myAutoCompleteCollection.Add(entry.ToString())
                Next
                lnaiss.AutoCompleteMode = AutoCompleteMode.Suggest
                lnaiss.AutoCompleteSource = AutoCompleteSource.CustomSource
                lnaiss.AutoCompleteCustomSource = myAutoCompleteCollection
            End If
        End If

        compAuteurPhysio = Nothing

        BCOLOR = loadsize(Me, "dossier")
        Call Choix_Column_TLP0(False, True, False, True)

        ' A zero height hides row 3 of this panel.
        TLP0_4.RowStyles(3).Height = 0

        g_en_recherche = False
        l_cip = 0
        l_ident = 0
        enresize = True
        btd = 0
        vexit = 0
        varformulaire = "dossier"
        Cursor.Current = Cursors.WaitCursor

        Panelepi2.Left = 5
        Panelepi2.Top = 9
        identunique = ""
        FCPTA = 0
        vzap = 0
        vtmpobjet = 0
        vdowncombo = 0
        vkeycombo = 0
        ' The MDI parent's Tag holds a number that is incremented on each load. CDbl needs Tag to
        ' hold a numeric value, otherwise the error handler reports it.
        My.Forms.MDIForm1.Tag = CDbl(My.Forms.MDIForm1.Tag) + 1
        BTenregistrer2.Enabled = False

        ' Button keys are passed as one comma-separated list and switched together.
        Call TSB_Button_enabled(My.Forms.MDIForm1.ToolStrip1, "dossier,archive", False)
        Call TSB_Button_enabled(My.Forms.MDIForm1.ToolStrip1, "fermerd,fermere,flash,recherche", True)

        My.Forms.MDIForm1._menuecran_8.Enabled = True

        My.Forms.MDIForm1._menufichier_3.Enabled = False
        My.Forms.MDIForm1._menufichier_2.Enabled = False
        My.Forms.MDIForm1._menufichier_11.Enabled = False
        My.Forms.MDIForm1._menufichier_13.Enabled = False
        ' Archive mode blocks creating records and swaps which archive menu entries are available.
        If varchive Then
            Call TSB_Button_enabled(My.Forms.MDIForm1.ToolStrip1, "nouveau", False)
            Command3D2.Enabled = False
            My.Forms.MDIForm1._menufichier_0.Enabled = False
            My.Forms.MDIForm1._menuarchive_0.Enabled = False
            My.Forms.MDIForm1._menuarchive_1.Enabled = True
            My.Forms.MDIForm1._menuarchiveliste_0.Enabled = False
            My.Forms.MDIForm1._menuarchiveliste_1.Enabled = True
        Else
            My.Forms.MDIForm1._menuarchive_0.Enabled = True
            My.Forms.MDIForm1._menuarchive_1.Enabled = False
            My.Forms.MDIForm1._menuarchiveliste_0.Enabled = True
            My.Forms.MDIForm1._menuarchiveliste_1.Enabled = False
            Call TSB_Button_enabled(My.Forms.MDIForm1.ToolStrip1, "nouveau", True)
            Command3D2.Enabled = True
            My.Forms.MDIForm1._menufichier_0.Enabled = True
        End If
        varformulaire = "dossier"
        Listcol3.Items.Clear()

        ' The six base entries come from consecutive resource numbers 349 to 354. The INSI and
        ' SEGUR entries, when present, follow them, so SelectedIndex 5 in HAS mode is the last
        ' base entry.
        For i = 0 To 5
            ans = Listcol3.Items.Add(
                My.Forms.FlashScreen.ChargerRessource(CInt(349 + i), String.Empty, String.Empty, String.Empty,
                                                              String.Empty, String.Empty))
        Next

        If g_INSI Then
            Listcol3.Items.Add(
                My.Forms.FlashScreen.ChargerRessource(400, String.Empty, String.Empty, String.Empty,
                                                              String.Empty, String.Empty))
            ' With INSI enabled, patient identifiers and the practitioner list are loaded into
            ' globals for later use by the form.
            idPatINS = DMP.dmp.getArrayIdPatient()
            utilisateurs = teleservices_librairie.getListePraticiens()


        End If
        If g_SEGUR Then
            Listcol3.Items.Add(
                My.Forms.FlashScreen.ChargerRessource(404, String.Empty, String.Empty, String.Empty,
                                                              String.Empty, String.Empty))
            If Declaration.modeHAS Then Listcol3.SelectedIndex = 5
        End If



        Log("initialise Listcol1")
        ' Check states are set by position, so the order of these Add calls matters. Index 0 is
        ' checked by Rnomjf=1 and index 2 by Rnomassu=1; inserting an item before them would shift
        ' which entry gets checked.
        Listcol1.Items.Clear()

        ans = Listcol1.Items.Add(
            My.Forms.FlashScreen.ChargerRessource(381, String.Empty, String.Empty, String.Empty, String.Empty,
                                                          String.Empty))
        ans = DeclareCS32.GetPrivateProfileInt("option", "Rnomjf", "0",
                                           structures_publiques_generales.Filenameini)
        If ans = 1 Then
            Listcol1.SetItemChecked(0, True)
        End If
        ans = Listcol1.Items.Add(
            My.Forms.FlashScreen.ChargerRessource(403, String.Empty, String.Empty, String.Empty, String.Empty,
                                                          String.Empty))
        ans = Listcol1.Items.Add(
            My.Forms.FlashScreen.ChargerRessource(382, String.Empty, String.Empty, String.Empty, String.Empty,
                                                          String.Empty))
        ans = DeclareCS32.GetPrivateProfileInt("option", "Rnomassu", "0",
                                           structures_publiques_generales.Filenameini)
        If ans = 1 Then
            Listcol1.SetItemChecked(2, True)
        End If

        ' The same listecolor key is read again later into f_color. Here it adds four extra
        ' entries, and the INSI entry comes after them.
        If DeclareCS32.GetPrivateProfileInt("dossier", "listecolor", CInt(0),
                                        structures_publiques_generales.Filenameini) = 1 Then
            ans = Listcol1.Items.Add(
                My.Forms.FlashScreen.ChargerRessource(384, String.Empty, String.Empty, String.Empty,
                                                              String.Empty, String.Empty))
            ans = Listcol1.Items.Add(
                My.Forms.FlashScreen.ChargerRessource(385, String.Empty, String.Empty, String.Empty,
                                                              String.Empty, String.Empty))
            ans = Listcol1.Items.Add(
                My.Forms.FlashScreen.ChargerRessource(386, String.Empty, String.Empty, String.Empty,
                                                              String.Empty, String.Empty))
            ans = Listcol1.Items.Add(
                My.Forms.FlashScreen.ChargerRessource(387, String.Empty, String.Empty, String.Empty,
                                                              String.Empty, String.Empty))
        End If

        If g_INSI Then
            ans =
             Listcol1.Items.Add(
                 My.Forms.FlashScreen.ChargerRessource(402, String.Empty, String.Empty, String.Empty,
                                                               String.Empty, String.Empty))

        End If

        appnameini = "dossier"
        varnom = Space(255)
        ' An antefocus value of 1 becomes -1, the VB True value; any other value becomes 0.
        res = DeclareCS32.GetPrivateProfileString(appnameini, "antefocus", "1", varnom, 250,
                                              structures_publiques_generales.Filenameini)
        vantefocus = Microsoft.VisualBasic.Left(varnom, res)
        If vantefocus = 1 Then
            vantefocus = -1
        Else
            vantefocus = 0
        End If
        varnom = Space(255)
        res = DeclareCS32.GetPrivateProfileString(appnameini, "btsuite", "0", varnom, 250,
                                              structures_publiques_generales.Filenameini)
        ' btsuite=1 relabels the close button and its tooltip.
        If Microsoft.VisualBasic.Left(varnom, res) = 1 Then
            BTfermer.Text = "&Suite"
            ToolTip1.SetToolTip(BTfermer, "Suite...")
        End If

        ' Only value 0 disables the record number field; values 1 and 2 leave it unchanged.
        Select Case varnumdossier
            Case 0
                numdossier.Enabled = False
            Case 1

            Case 2


        End Select

        ' ReDim Preserve keeps existing entries and sizes the array to indices 0 to 7. The loop
        ' fills 0 to 6 from LibAnte0 to LibAnte6, falling back to the French default label when a
        ' key is empty or absent.
        ReDim Preserve varcomboante(7)
        appnameini = "option"
        For i = 0 To 6
            varnom = Space(255)
            varcombo1 = "LibAnte" & CStr(i)
            res = DeclareCS32.GetPrivateProfileString(appnameini, varcombo1, "", varnom, 250,
                                                  structures_publiques_generales.Filenameini)
            varnom = Microsoft.VisualBasic.Left(varnom, res)
            If varnom <> "" Then
                varcomboante(i) = varnom
            Else
                Select Case i
                    Case 0
                        varcomboante(i) = "Antécédents médicaux"
                    Case 1
                        varcomboante(i) = "Antécédents chirurgicaux"
                    Case 2
                        varcomboante(i) = "Antécédents obstétricaux"
                    Case 3
                        varcomboante(i) = "Antécédents familiaux"
                    Case 4
                        varcomboante(i) = "Transfusions"
                    Case 5
                        varcomboante(i) = "allergies"
                    Case 6
                        varcomboante(i) = "Option libre"
                End Select
            End If
        Next i

        varnom = Space(255)
        res = DeclareCS32.GetPrivateProfileString("option", "convention", "", varnom, 255,
                                              structures_publiques_generales.Filenameini)
        ' The convention checkbox appears only for convention=yes. Its colour, taken from
        ' colorconv, is kept in Tag only when changecolconv=yes and colorconv is non-empty.
        If Microsoft.VisualBasic.Left(varnom, res) = "yes" Then
            SSCheck4.Visible = True
            varnom = Space(255)
            res = DeclareCS32.GetPrivateProfileString("option", "changecolconv", "", varnom, 255,
                                                  structures_publiques_generales.Filenameini)
            If Microsoft.VisualBasic.Left(varnom, res) = "yes" Then
                varnom = Space(255)
                res = DeclareCS32.GetPrivateProfileString("option", "colorconv", "", varnom, 255,
                                                      structures_publiques_generales.Filenameini)
                If Microsoft.VisualBasic.Left(varnom, res) <> "" Then SSCheck4.Tag = Trim(varnom)
            End If
        End If
        Timer1.Interval = vtmpmovelist
        vardossierant = Space(255)
        ' Unlike the reads that cut at the returned length, this one trims surrounding spaces and
        ' then drops one final character, expected to be the terminator left in the buffer. Only a
        ' stored yes enables the second search box.
        res = DeclareCS32.GetPrivateProfileString(appnameini, "recherche2", "no", vardossierant, 250,
                                              structures_publiques_generales.Filenameini)
        vardossierant = Trim(vardossierant)
        vardossierant = Microsoft.VisualBasic.Left(vardossierant, Len(vardossierant) - 1)
        If vardossierant <> "yes" Then
            recherche2.Visible = False
            recherche2.Enabled = False
        Else
            recherche2.Visible = True
            recherche2.Enabled = True
            ' The actif tag is what later selects the column layout that includes the second
            ' search box.
            recherche2.Tag = "actif"
        End If

        vardossierant = Space(255)
        res = DeclareCS32.GetPrivateProfileString(appnameini, "suiviliste", "no", vardossierant, 250,
                                              structures_publiques_generales.Filenameini)
        vardossierant = Trim(vardossierant)
        vardossierant = Microsoft.VisualBasic.Left(vardossierant, Len(vardossierant) - 1)

        appnameini = "dossier"
        varnom = Space(255)
        res = DeclareCS32.GetPrivateProfileString(appnameini, "newsexman", "yes", varnom, 250,
                                              structures_publiques_generales.Filenameini)
        varnom = Microsoft.VisualBasic.Left(varnom, res)
        ' Accepts yes, no and not as well as the digits 0 to 3. Example: yes gives 1, no gives 2,
        ' and both not and 0 give 0.
        Select Case varnom
            Case "yes"
                vnewsexe = 1
            Case "no"
                vnewsexe = 2
            Case "not"
                vnewsexe = 0
            Case 0
                vnewsexe = 0
            Case 1
                vnewsexe = 1
            Case 2
                vnewsexe = 2
            Case 3
                vnewsexe = 3
        End Select

        varnom = Space(255)
        ' Reads doublon and archisupp with the same trim-and-drop-last pattern. yes becomes -1;
        ' every other value, including absent keys, follows the default shown.
        res = DeclareCS32.GetPrivateProfileString(appnameini, "doublon", "no", varnom, 250,
                                              structures_publiques_generales.Filenameini)
        varnom = Trim(varnom)
        varnom = Microsoft.VisualBasic.Left(varnom, Len(varnom) - 1)
        If varnom = "yes" Then
            g_ger_doublon = -1
        Else
            g_ger_doublon = 0
        End If

        varnom = Space(255)
        res = DeclareCS32.GetPrivateProfileString(appnameini, "archisupp", "yes", varnom, 250,
                                              structures_publiques_generales.Filenameini)
        varnom = Trim(varnom)
        varnom = Microsoft.VisualBasic.Left(varnom, Len(varnom) - 1)
        If varnom = "yes" Then
            g_archisupp = -1
        Else
            g_archisupp = 0
        End If

        ' The agenda link is always off for archive records, whatever g_lienagenda holds.
        If Not varchive Then
            g_lienag = CShort(g_lienagenda)
        Else
            g_lienag = 0
        End If


        varnom = Space(255)
        res = DeclareCS32.GetPrivateProfileString(appnameini, "colordeces", "", varnom, 255,
                                              structures_publiques_generales.Filenameini)
        varnom = Microsoft.VisualBasic.Left(varnom, res)
        ' colordeces holds a decimal OLE colour; an empty value keeps the designer colour of the
        ' death label.
        If varnom <> "" Then Label_deces.BackColor = ColorTranslator.FromOle(CInt(varnom))

        f_color = DeclareCS32.GetPrivateProfileInt("dossier", "listecolor", 0, structures_publiques_generales.Filenameini)

        vardossierant = Space(255)
        res = DeclareCS32.GetPrivateProfileString("option", "altcolorlist", "no", vardossierant, 250,
                                              structures_publiques_generales.Filenameini)
        vardossierant = Microsoft.VisualBasic.Left(vardossierant, res)
        ' With altcolorlist=yes the list alternates two row colours. Archive mode uses fixed pink
        ' tones; otherwise colorlist1 and colorlist2 are read, with numeric defaults passed as
        ' strings.
        If vardossierant = "yes" Then
            f_backcolorAlternat = True
            vardossierant = Space(255)
            If varchive Then
                f_backcolor1 = Color.LavenderBlush
                f_backcolor2 = Color.MistyRose
            Else
                res = DeclareCS32.GetPrivateProfileString("option", "colorlist1", CStr(&H80000005), vardossierant,
                                                      255, structures_publiques_generales.Filenameini)
                f_backcolor1 = ColorTranslation(Microsoft.VisualBasic.Left(vardossierant, res))
                vardossierant = Space(255)
                res = DeclareCS32.GetPrivateProfileString("option", "colorlist2", CStr(&HC0FFFF),
                                                      vardossierant, 255, structures_publiques_generales.Filenameini)
                f_backcolor2 = ColorTranslation(Microsoft.VisualBasic.Left(vardossierant, res))
            End If
        End If

        varenregistrer = 0
        varnosave = 0

        Vrecord = -1

        premsfoiscomboante = 0


        ' SEGUR mode shows the birth-date search and longer name headers. Otherwise column 4 of
        ' TLP0_4_2 is collapsed to zero width.
        If g_SEGUR Then
            ListViewVirtualMode.Columns(3).Width = 60
            recherche_dnaiss.Visible = True

            ListViewVirtualMode.Columns(0).Text = "         Nom (N.Nais.[N.Ut])"
            ListViewVirtualMode.Columns(1).Text = "Prénom (Pr.1[Pr.Ut])"

        Else
            TLP0_4_2.ColumnStyles(4).Width = 0
            recherche_dnaiss.Visible = False
            ListViewVirtualMode.Columns(0).Text = "                 Nom"
            ListViewVirtualMode.Columns(1).Text = "Prénom"
        End If
        ListViewVirtualMode.Columns(3).Text = majfirst(varlistecol3)
        ' The four arguments choose the column layout of the search row, depending on whether the
        ' second search box is active.
        If recherche2.Tag = "actif" Then
            recherche2.Visible = True
            If recherche2.Text <> "" Then recherche2.Text = ""
            Call Choix_col_TLP0_4_2(2, 2, 1, 0)
        Else
            Call Choix_col_TLP0_4_2(2, 2, 0, 2)
        End If
        Me.Tag = 0

        If varoption1 <> "" Then
            Check3D1.Visible = True
            Check3D1.Text = varoption1
        End If
        SSCheckDFG.Visible = True
        _textinf1_7.Visible = True
        _textinf2_7.Visible = True
        Label14.Visible = True
        SSCheck_trans.Enabled = False

        Call loadcombopro()


        ' New Font keeps the family and size of the current font and applies only the chosen
        ' style.
        If vstylelist Then
            ListViewVirtualMode.Font = New Font(ListViewVirtualMode.Font, FontStyle.Bold)
            antecedent.Font = New Font(antecedent.Font, FontStyle.Bold)
            antechi.Font = New Font(antechi.Font, FontStyle.Bold)
            antefa.Font = New Font(antefa.Font, FontStyle.Bold)
            anteobste.Font = New Font(anteobste.Font, FontStyle.Bold)
            antetrans.Font = New Font(antetrans.Font, FontStyle.Bold)
            allergies.Font = New Font(allergies.Font, FontStyle.Bold)
            ante5.Font = New Font(ante5.Font, FontStyle.Bold)
            divers.Font = New Font(divers.Font, FontStyle.Bold)
            Text13.Font = New Font(Text13.Font, FontStyle.Bold)
        Else
            ListViewVirtualMode.Font = New Font(ListViewVirtualMode.Font, FontStyle.Regular)
            antecedent.Font = New Font(antecedent.Font, FontStyle.Regular)
            antechi.Font = New Font(antechi.Font, FontStyle.Regular)
            antefa.Font = New Font(antefa.Font, FontStyle.Regular)
            anteobste.Font = New Font(anteobste.Font, FontStyle.Regular)
            antetrans.Font = New Font(antetrans.Font, FontStyle.Regular)
            allergies.Font = New Font(allergies.Font, FontStyle.Regular)
            ante5.Font = New Font(ante5.Font, FontStyle.Regular)
            divers.Font = New Font(divers.Font, FontStyle.Regular)
            Text13.Font = New Font(Text13.Font, FontStyle.Regular)
        End If

        ' The seven antecedent text boxes share one KeyDown handler; divers and Text13 are not
        ' hooked.
        AddHandler antecedent.KeyDown, AddressOf PreventFormattingPaste
        AddHandler antechi.KeyDown, AddressOf PreventFormattingPaste
        AddHandler antefa.KeyDown, AddressOf PreventFormattingPaste
        AddHandler anteobste.KeyDown, AddressOf PreventFormattingPaste
        AddHandler antetrans.KeyDown, AddressOf PreventFormattingPaste
        AddHandler allergies.KeyDown, AddressOf PreventFormattingPaste
        AddHandler ante5.KeyDown, AddressOf PreventFormattingPaste

        ' AnteStruct=0 selects the free-text antecedent area and hides row 0 of TLP_Ante; any
        ' other value hides row 1 instead. In the free-text mode with g_belge set, the first four
        ' antecedent boxes and their info fields become read-only and their combos are disabled
        ' instead of being loaded.
        res = DeclareCS32.GetPrivateProfileInt("option", "AnteStruct", CInt(0), structures_publiques_generales.Filenameini)
        If res = 0 Then
            If g_belge Then
                antecedent.ReadOnly = True
                antechi.ReadOnly = True
                anteobste.ReadOnly = True
                antefa.ReadOnly = True
                Comboantecedent.Enabled = False
                Comboantechi.Enabled = False
                Comboobste.Enabled = False
                Comboantefa.Enabled = False
                _textinf1_0.ReadOnly = True
                _textinf2_0.ReadOnly = True
                _textinf1_1.ReadOnly = True
                _textinf2_1.ReadOnly = True
                _textinf1_2.ReadOnly = True
                _textinf2_2.ReadOnly = True
                _textinf1_3.ReadOnly = True
                _textinf2_3.ReadOnly = True
                _textinf1_4.ReadOnly = True
                _textinf2_4.ReadOnly = True
            Else
                Call loadcomboante()
                Call loadcomboantechi()
                Call loadcomboantefa()
                Call loadcomboanteob()
            End If
            Call loadcomboantetrans()
            Call LoadCombomedtrait()
            Call loadcomboallergies()
            ' Panel captions take the seven labels resolved from LibAnte0 to LibAnte6 or their
            ' defaults.
            Panel3D3.Text = varcomboante(CInt(0))
            Panel3D4.Text = varcomboante(CInt(1))
            SSPanel4.Text = varcomboante(CInt(2))
            Panel3D5.Text = varcomboante(CInt(3))
            SSPanel5.Text = varcomboante(CInt(4))
            Panel3D6.Text = varcomboante(CInt(5))
            Panel3D9.Text = varcomboante(6)
            Call loadcomboante5()
            TLP_Ante.RowStyles(0).Height = 0
        Else
            TLP_Ante.RowStyles(1).Height = 0
        End If

        Call LoadCombomedtrait()
        Call loadcombotitre()

        ' When the export module is absent, the request button is shown and the row layout
        ' reserves its last row for it.
        If ExportDossiers.ExportInstalle() Then
            Choix_row_TLP0_4_6(1, 1, 1, 1, 0)
        Else
            bt_requete.Visible = True
            Choix_row_TLP0_4_6(1, 1, 0, 0, 1)
        End If

        'gestion situation
        If g_lienag Then
            ' The agenda is linked. The listeag=yes setting turns on the agenda list view, unless
            ' varnouveau is 1.
            _ssCommand4_0.Visible = True
            Choix_col_TLP0_4_2(1, 2, 2, 2)
            g_agdate = Now
            varnom = Space(255)
            res = DeclareCS32.GetPrivateProfileString(appnameini, "listeag", "no", varnom, 250,
                                                  structures_publiques_generales.Filenameini)
            varnom = Trim(varnom)
            varnom = Microsoft.VisualBasic.Left(varnom, Len(varnom) - 1)
            myCache = Nothing

            If varnom = "yes" And varnouveau <> 1 Then
                Call Choix_row_TLP0_4(True, False, True, False, True, True, True)

                g_listeag = True
            Else
                Call Choix_row_TLP0_4(True, True, False, False, True, True, True)

                g_listeag = False

            End If

            ' A parameterized DAO query lists the situations of the current practitioner. The
            ' practitioner name is trimmed and lower-cased before binding, and the recordset is a
            ' read-only snapshot.
            varupdate = "PARAMETERS pPraticien Text; select * from situations Where situations.praticien = pPraticien"
            Dim qdfSituations As DAO.QueryDef = mydbag.CreateQueryDef("", varupdate)
            qdfSituations.Parameters("pPraticien").Value = Trim(LCase(g_pratag))
            mydynalist = qdfSituations.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, DAO.RecordsetOptionEnum.dbReadOnly)
            ' EOF and BOF together mean no rows; a single placeholder entry with value 0 is then
            ' selected.
            If mydynalist.EOF And mydynalist.BOF Then
                situation.Items.Add(New ValueDescriptionPair(0, "0"))
                situation.SelectedIndex = 0
            Else
                While Not mydynalist.EOF
                    situation.Items.Add(New ValueDescriptionPair(mydynalist.Fields("Numero").Value, CStr(mydynalist.Fields("libellecourt").Value)))
                    mydynalist.MoveNext()
                End While

                Select Case situation.Items.Count
                    Case 0
                        situation.Items.Add(New ValueDescriptionPair(0, "0"))
                        situation.SelectedIndex = 0
                        Choix_row_TLP0_4_3(True, False, True, True, True, True)
                    Case 1
                        situation.SelectedIndex = 0
                        Choix_row_TLP0_4_3(True, False, True, True, True, True)
                    Case Else
                        Choix_row_TLP0_4_3(True, True, True, True, True, True)
                        ' With several situations, the saved FMagenda index is used after taking
                        ' its absolute value, and an out-of-range index falls back to 0. Example:
                        ' with 3 items, -2 selects index 2 and 5 selects index 0.
                        res = DeclareCS32.GetPrivateProfileInt("FMagenda", "situation", 0,
                                                           structures_publiques_generales.Filenameini)
                        res = Math.Abs(res)
                        If res >= situation.Items.Count() Then
                            situation.SelectedIndex = 0
                        Else
                            situation.SelectedIndex = res
                        End If

                End Select

            End If
            mydynalist.Close()

        Else
            ' Without an agenda link, the situation button is hidden and the row and column
            ' layouts omit the agenda parts.
            Call Choix_row_TLP0_4(True, True, False, False, True, True, True)
            Call Choix_col_TLP0_4_2(0, 2, 2, 2)
            _ssCommand4_0.Visible = False
        End If

        varnom = Space(255)
        ' liblisteconf overrides the caption of the associated-practitioners panel; the default
        ' text is used when the key is absent.
        res = DeclareCS32.GetPrivateProfileString("dossier", "liblisteconf", "Praticiens associés aux soins       Spécialités", varnom, 250,
                                          structures_publiques_generales.Filenameini)
        SSPanelmedtrait.Text = Microsoft.VisualBasic.Left(varnom, res)

        BTsupprimer.Text = My.Forms.FlashScreen.ChargerRessource(196, String.Empty, String.Empty,
                                                                            String.Empty, String.Empty, String.Empty)


        ' The delete button caption comes from resource 196, and is replaced by resource 281 when
        ' not in archive mode and archisupp is on.
        If Not varchive Then
            panel_new_liste.BackColor = Me.BackColor
            If g_archisupp <> 0 Then
                BTsupprimer.Text = My.Forms.FlashScreen.ChargerRessource(281, String.Empty, String.Empty,
                                                                            String.Empty, String.Empty, String.Empty)


            End If
        Else
            Label22.Visible = False
            Me.BackgroundImageLayout = ImageLayout.None
            Me.BackgroundImage = Nothing
            Label15.Text = "Fiche Archive"
            ' FromOle(255) is pure red in the 0x00BBGGRR layout; the line below copies this title
            ' colour.
            Label15.ForeColor = ColorTranslator.FromOle(255)
        End If
        ' Sums the four geometry values, converted back to the INI's units. Example: left 0, top
        ' 0, width 658 and height 419 give 16155.
        varsize = Me.Left * 15 + Me.Height * 15 + Me.Width * 15 + Me.Top * 15
        Line2.BackColor = Label15.ForeColor

        Call loadtelsup()
        Call loadsupfree()

        SSTab1.TabPages(CInt(0)).Text = My.Forms.FlashScreen.ChargerRessource(366, String.Empty, String.Empty,
                                                                            String.Empty, String.Empty, String.Empty)
        SSTab1.TabPages(CInt(1)).Text = My.Forms.FlashScreen.ChargerRessource(367, String.Empty, String.Empty,
                                                                            String.Empty, String.Empty, String.Empty)
        SSTab1.TabPages(CInt(2)).Text = My.Forms.FlashScreen.ChargerRessource(368, String.Empty, String.Empty,
                                                                            String.Empty, String.Empty, String.Empty)
        SSTab1.TabPages(CInt(3)).Text = My.Forms.FlashScreen.ChargerRessource(369, String.Empty, String.Empty,
                                                                            String.Empty, String.Empty, String.Empty)

        enresize = False
        ' The INS picture is shown only when INSI is on and the current user has the Modification
        ' right for this form, whose Name was set to Form2 above.
        PictureBox_INS.Visible = g_INSI And IxraNix.Utilisateurs.controle_droit(Me.Name, "Modification")

        Call gerevitale()

        LISTPATIENT.griseobjet()

        loadpa()

        DnaissTP.Value = Now
        g_nouveautotal = True

        inloadform2 = False

        varnom = Space(255)

        res = DeclareCS32.GetPrivateProfileString("dossier", "onglet", "0", varnom, 255,
                                              structures_publiques_generales.Filenameini)
        varnom = Microsoft.VisualBasic.Left(varnom, res)
        ' Only saved tabs 1 to 3 are restored; 0, out-of-range and non-numeric values all select
        ' the first tab, because Val of text returns 0.
        If Val(varnom) > 0 And Val(varnom) < 4 Then

            SSTab1.SelectedIndex = Val(varnom)

        Else
            SSTab1.SelectedIndex = 0

        End If

        Timer1.Interval = vtmpmovelist
        ListViewVirtualMode.HideSelection = True
        recherche.Focus()
        _Bt_suite_1.Enabled = True
        _Option5_4.Visible = True

        Label_vnomini.Text = vnomini


        requestSQL_IN()

        Label20.BackColor = Color.LemonChiffon

        Call LISTPATIENT.ixranix_list2load()

        g_form2ws = CShort(Me.WindowState)

        TLP_sex.BackColor = nom.BackColor
        Labelag.BackColor = nom.BackColor
        ' One tint derived from the form colour by a factor of 0.25 is applied to most sub-panels,
        ' so they all follow the INI or archive colour.
        TLP0_4.BackColor = Modif_teinte_Color(Me.BackColor, 0.25)
        TLP_Ante_1.BackColor = TLP0_4.BackColor
        TLP0_4_6.BackColor = TLP0_4.BackColor
        SSlabelEtatListe.ForeColor = TLP0_4.BackColor
        Picture1.BackColor = TLP0_4.BackColor
        Listcol1.BackColor = SystemColors.ButtonHighlight
        Listcol3.BackColor = SystemColors.ButtonHighlight
        Listcol3.ForeColor = Button1.ForeColor
        Listcol1.ForeColor = Button1.ForeColor
        TLP0_4_5.BackColor = TLP0_4.BackColor
        Labelacoch.ForeColor = Me.BackColor
        Label_vnomini.ForeColor = Labelacoch.ForeColor
        SSlabelEtatListe.ForeColor = Labelacoch.ForeColor
        TLP0_4_1.BackColor = TLP0_4.BackColor
        TLP0_4_2.BackColor = TLP0_4.BackColor
        TLP0_4_3.BackColor = TLP0_4.BackColor
        TLP0_4_4.BackColor = TLP0_4.BackColor
        Label20.ForeColor = System.Drawing.Color.Black
        Check_archive.ForeColor = System.Drawing.Color.Navy
        panel_new_liste.BackColor = System.Drawing.Color.Transparent
        Label_deces.ForeColor = System.Drawing.Color.White


        Cursor.Current = Cursors.Default

        ' An open Form1 instance is disposed once this form has loaded.
        If is_form_load("Form1", False) Then
            Form1.Dispose()
        End If

        ' From here on, errors are no longer caught by the message-box handler and propagate to
        ' the caller.
        On Error GoTo 0

        ' Only the width assignment runs with enresize True; the height is set after the flag is
        ' cleared.
        enresize = True
        TLP0.Width = ClientSize.Width
        enresize = False
        TLP0.Height = ClientSize.Height
        Call Choix_Column_TLP0(False, True, False, True)

        If g_SEGUR Then
            ListViewVirtualMode.Columns(4).Width = 0
            Dim largeur = ListViewVirtualMode.ClientSize.Width
            ' The shares are 30, 30, 18 and 22 percent of the client width, column 1 less the
            ' width of column 5. Example: a width of 800 gives 240, 240 less column 5, 144 and
            ' 176. Column 4 is hidden.
            ListViewVirtualMode.Columns(0).Width = largeur * 30 / 100
            ListViewVirtualMode.Columns(1).Width = largeur * 30 / 100 - ListViewVirtualMode.Columns(5).Width
            ListViewVirtualMode.Columns(2).Width = largeur * 18 / 100
            ListViewVirtualMode.Columns(3).Width = largeur * 22 / 100
            ListViewVirtualMode.Columns(5).DisplayIndex = 2

        End If

        ' Docking to Fill brings back the table that was moved off-screen at the start.
        TLP0.Dock = DockStyle.Fill
        ' The search label and button are sized from the search box height plus 2, which keeps the
        ' button square.
        label7.Height = recherche.Height + 2
        Command3D3.Height = recherche.Height + 2
        Command3D3.Width = recherche.Height + 2

        TLP0.ResumeLayout()
        Me.ResumeLayout()

        TLP0.Visible = True
        Me.Refresh()

        ' In agenda-list mode, a HOME keystroke is queued and focus goes to the agenda button;
        ' otherwise the main search box gets focus.
        If g_listeag Then
            My.Computer.Keyboard.SendKeys("{HOME}")
            _SSCommand3_1.Focus()
        Else
            recherche.Focus()

        End If
        Log("Form2.load fin")
        Call Color_Barre(Me.BackColor, False)
        ' chargee is set only in the full-client mode.
        If g_form_max Then
            chargee = True
        End If
        ' Keeps the normal path from falling into the error handler.
        Exit Sub
erreur:
        ' The title combines the error number and source, and the body is the description. Resume
        ' Next then continues after the failing statement, so each failure inside the guarded span
        ' shows its own box.
        g_MSG_titre = "Erreur " & Str(Err.Number) & " a été générée par " & Err.Source
        g_MSG1 = Err.Description

        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)

        Resume Next

    End Sub

End Class
