' Loads one patient record into the Form2 dossier screen when a row of the virtual-mode list is
' chosen. LVVM_Affiche_Fiche turns the row index into a patient identifier, sets buttons and
' menus, may restore an archived record, and writes the current patient to the INI file. It then
' reads the patient row through DAO and copies each column into the form's controls. Along the way
' it can clear stale physiological dates in the database, rebuild the medical-devices grid, the
' window title and the status bar, and select the patient in the DMP interface when INS and DMP
' support are on. Shared module state such as Ident, identgene, g_id and vzap is read and written
' throughout.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Linq
Imports DAO
Imports DMPLibrary.ServicesDMP
Imports DMPLibrary.ServicesDMP.XDSDocumentBaseService
Imports Teleservices
Imports System.Data.Odbc
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO

Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

#Region "LVVM"
#Region "Charger et afficher une fiche depuis la listview ListViewVirtualMode"
    ''' <summary>
    ''' l_id is a row index into ListViewVirtualMode passed as text; an empty string means the first
    ''' selected row. Sub-item 4 of that row carries the patient identifier, which becomes Ident and
    ''' drives every query below. The method can call itself from the renamed-patient branch further
    ''' down.
    ''' </summary>
    Public Sub LVVM_Affiche_Fiche(ByVal l_id As String)
        Dim idx As Integer
        Dim i As Object
        Dim y As Object
        Dim buf As String
        Dim nom1 As String
        Dim nom2, nom3 As String
        Dim dat As String
        Dim texteLibre As String
        Dim allait As String
        Dim ecart As Long
        Dim rst As Recordset
        Dim rst1 As Recordset

        ' The status bar is cleared first so that text from the previously shown patient does not
        ' remain.
        MDIForm1.mdiform_instance.ToolStripStatusLabel2.Text = ""
        MDIForm1.mdiform_instance.ToolStripStatusPlusInfo.Visible = False

        ' When the card was read by hand, VITALE.benef is kept across the patient switch;
        ' otherwise it is cleared. vitale_presente follows the same flag.
        If Not lecturemanuellevitale Then
            VITALE.benef = Nothing
        End If
        vitale_presente = lecturemanuellevitale

        Try
            ' With no explicit index, the first selected row is used. If the list has rows but
            ' nothing is selected, SelectedIndices(0) throws and the Catch takes over; an empty
            ' list exits before anything on the form changes.
            If l_id = "" Then
                If ListViewVirtualMode.Items.Count > 0 Then
                    l_id = ListViewVirtualMode.SelectedIndices(0)
                Else
                    Exit Sub
                End If
            End If

            ' CInt raises for non-numeric text and Items raises for an index out of range; both
            ' cases land in the Catch below.
            idx = CInt(l_id)
            Ident = ListViewVirtualMode.Items(CInt(l_id)).SubItems(4).Text
        Catch ex As Exception
            ' Fallback identifier: sub-item 3 of the first row, or "0" when the list is empty. "0"
            ' later disables the action buttons.
            If ListViewVirtualMode.Items.Count > 0 Then
                Ident = ListViewVirtualMode.Items(0).SubItems(3).Text
            Else
                Ident = "0"
            End If
        End Try

        ' Val reads the leading digits, so "12" gives 12, and text with no digits gives 0 instead
        ' of an error.
        g_id = CLng(Val(l_id))

        ' RVICPT and RVISel are reset to zero before the new record is shown.
        RVICPT = 0
        RVISel = 0

        vide_ico_ins_dmp()

        ' An empty identifier becomes "0". The rest of the method treats "0" as no patient.
        If Ident = "" Then Ident = "0"

        ' varformulaire is tested near the end before load_liste_icone_new is called.
        varformulaire = "dossier"

        ' Identifier "0" disables validation, printing and both exports; any other identifier
        ' enables them. The g_listeag branch below can override these settings.
        If Ident = "0" Then
            BTok.Enabled = False
            Bt_imprimerliste.Enabled = False
            Bt_exporterliste.Enabled = False
            Bt_exporterdossier.Enabled = False
        Else
            BTok.Enabled = True
            Bt_imprimerliste.Enabled = True
            Bt_exporterliste.Enabled = True
            Bt_exporterdossier.Enabled = True
        End If

        BTnouveau.Enabled = True

        ' In g_listeag mode both exports stay disabled. The other buttons depend on whether the
        ' identifier exists in the patient table.
        If g_listeag Then
            Bt_exporterliste.Enabled = False
            Bt_exporterdossier.Enabled = False

            Msg = "select * from patient where patient.identifiant = " & CLng(Ident)
            rst = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            ' If no patient matches and the list is empty, everything is disabled, including the
            ' "nouveau" command in the MDI menu and toolbar. If no patient matches but the list
            ' has rows, only creating a new record is allowed.
            If rst.BOF And rst.EOF Then
                If ListViewVirtualMode.Items.Count = 0 Then
                    BTok.Enabled = False
                    Bt_imprimerliste.Enabled = False
                    Bt_exporterliste.Enabled = False
                    Bt_exporterdossier.Enabled = False

                    MDIForm1._menufichier_3.Enabled = False
                    Bt_exporterdossier.Enabled = False
                    BTnouveau.Enabled = False
                    ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "nouveau", False)
                Else
                    MDIForm1._menufichier_3.Enabled = True
                    BTnouveau.Enabled = True
                    BTok.Enabled = False
                    Bt_imprimerliste.Enabled = False
                    Bt_exporterdossier.Enabled = False
                    Bt_exporterliste.Enabled = False
                    ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "nouveau", True)
                End If
            Else
                ' Patient found: validation and printing are allowed, and creating a new record is
                ' not.
                BTok.Enabled = True
                Bt_imprimerliste.Enabled = True
                MDIForm1._menufichier_3.Enabled = False
                BTnouveau.Enabled = False
                ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "nouveau", False)
            End If

            rst.Close()

            ' A second query checks whether the same identifier is flagged as archived. This runs
            ' before the main query, so the restore below decides which row that query finds.
            Msg = "select * from patient where patient.identifiant = " & CLng(Ident) & " and  archivage = true"

            rst = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            If Not (rst.BOF And rst.EOF) Then
                Title = "Attention, Achivage/Désarchivage"
                Msg = "Ce dossier est dans la base archive !"
                Msg = Msg & vbCrLf & "Souhaitez-vous le reprendre dans la base courante ?"
                DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2
                Response = MsgBox(Msg, DgDef, Title)

                ' Declining sets Ident to "0", and that value is what gets written to the INI and
                ' queried below. Accepting clears archivage for this patient inside a DAO
                ' transaction.
                If Response = vbNo Then
                    Ident = "0"
                Else
                    sqlstr = "update distinctrow patient set patient.archivage =false"
                    sqlstr = sqlstr & " where patient.identifiant=" & CLng(Trim(Ident))
                    DAODBEngine_definst.BeginTrans()
                    mydb.Execute(sqlstr, dbOptions)
                    DAODBEngine_definst.CommitTrans()
                End If

            End If

            rst.Close()
        End If

        ' identgene still holds the previously displayed patient here. So the pending message
        ' entry in the INI is cleared only when switching to a different patient.
        If Ident <> identgene Then
            y = DeclareCS32.WritePrivateProfileString("option", "message", "", Filenameini)

        End If
        If Ident <> "" Then
            ' Str converts the identifier to a number and puts a space before positive values, so
            ' 12 is stored as " 12".
            y = DeclareCS32.WritePrivateProfileString("dossier", "patient", Str(Ident), Filenameini)
        End If

        saveDel.saveIniUti()

        If Ident = "" Then
            vzap = 0
            Exit Sub
        End If

        ' An empty virtual list stops here, before identgene changes, so identgene keeps the
        ' previous patient.
        If ListViewVirtualMode.VirtualListSize = 0 Then Exit Sub

        ' From here on, identgene names the patient being shown. The devices query, AnteStruct1
        ' and the DMP checks all read it.
        identgene = Ident

        ' Only a row whose archivage flag matches varchive is loaded. The snapshot recordset is
        ' read-only, so the later physiological resets go through a separate dynaset.
        Msg = "select * from patient where identifiant = " & CLng(Ident) & " and  archivage= " & bool2string(varchive)

        rst = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

        ' If the row is not found, newmode(-1) is called, vzap is reset and the controls keep
        ' their current contents.
        If rst.BOF And rst.EOF Then
            LISTPATIENT.newmode(-1)
            vzap = 0
            rst.Close()
            Exit Sub
        Else

            If g_listeag Then
                LISTPATIENT.newmode(0)
            End If

            ' active_control_droit runs only outside the initial form load.
            If Not inloadform2 Then Call active_control_droit("Form2")

            ' In g_listeag mode, the name stored in the database is compared with the name shown
            ' in the list row. This catches a record renamed after the appointment was taken.
            If g_listeag Then
                If Not IsDBNull(rst.Fields("nom").Value) Then
                    nom1 = rst.Fields("nom").Value
                Else
                    nom1 = ""
                End If
                If Not IsDBNull(rst.Fields("prenom").Value) Then
                    nom1 = nom1 & " " & rst.Fields("prenom").Value
                Else
                    nom1 = nom1 & ""
                End If

                nom2 = ListViewVirtualMode.Items(idx).SubItems(0).Text & " " & ListViewVirtualMode.Items(idx).SubItems(1).Text
                nom3 = ListViewVirtualMode.Items(idx).SubItems(1).Text

                ' The prompt appears only when the database name (trimmed and lower-cased) differs
                ' from both candidates. The first is list columns 0 and 1 joined by a space; the
                ' second is column 1 alone. For example, a database name "a b" against list
                ' columns "a" and "c" gives candidates "a c" and "c", neither of which matches, so
                ' the user is asked.
                If Trim(LCase(nom1)) <> Trim(LCase(nom2)) And Trim(LCase(nom1)) <> Trim(LCase(nom3)) Then
                    Title = "Recherche de dossier"
                    Msg = "Attention, le dossier de '" & LCase(nom2) & _
                                                    "'" & vbCrLf & _
                                                    "a été modifié en '" & LCase(nom1) & _
                                                    "' depuis la prise du rendez-vous." & vbCrLf & vbCrLf
                    Msg = Msg & "Voulez-vous pointer sur le dossier modifié ?" & vbCrLf &
                          "(OUI dossier modifié / NON nouveau dossier)"
                    DgDef = vbExclamation + vbYesNo + vbDefaultButton1
                    Response = MsgBox(Msg, DgDef, Title)
                    ' Answering No calls newmode(-1), resets vzap and stops loading.
                    If Response = vbNo Then
                        LISTPATIENT.newmode(-1)
                        vzap = 0
                        rst.Close()
                        Exit Sub
                    End If
                    ' Answering Yes copies the database name into the form and calls MajFMagenda
                    ' with the selected row, or 0 for an empty list. It then switches the list to
                    ' agenda mode and reloads through a recursive call. When that call returns,
                    ' this one carries on with its own open recordset.
                    nom.Text = rst.Fields("nom").Value
                    Prenom.Text = rst.Fields("prenom").Value
                    If ListViewVirtualMode.Items.Count = 0 Then
                        l_id = 0
                    Else
                        l_id = ListViewVirtualMode.SelectedIndices(0)
                    End If
                    LISTPATIENT.MajFMagenda(l_id)
                    ListViewVirtualMode_mode_agenda()
                    LVVM_Affiche_Fiche(l_id)
                    LISTPATIENT.newmode(0)
                End If
            End If

            ' g_autochargeform2 stays True while controls are filled from the record. It is set
            ' back to False just before rst is closed.
            g_autochargeform2 = True

            ' When varnumdossier is 0, the file number box shows the internal identifier and the
            ' numdossier column is skipped through the Suite label. Any other value shows the
            ' stored column.
            Select Case varnumdossier
                Case Is <> 0
                Case Else
                    numdossier.Text = Ident
                    GoTo Suite
            End Select

            If Not IsDBNull(rst.Fields("numdossier").Value) Then
                numdossier.Text = rst.Fields("numdossier").Value
            Else
                numdossier.Text = ""
            End If
Suite:

            ' A creation date is shown only if it parses, is not the bare time 00:00:00, and lies
            ' within the picker's MinDate..MaxDate range; DateTimePicker throws when Value is set
            ' outside that range. A value that is not a date puts the picker at MinDate.
            If IsDate(rst.Fields("datecre").Value) Then
                If Not IsDBNull(rst.Fields("datecre").Value) And Not rst.Fields("datecre").Value = "00:00:00" Then
                    dat = Convert.ToDateTime(rst.Fields("datecre").Value).ToString("dd/MM/yyyy")
                    If IsDate(dat) Then
                        If DatecreTP.MinDate <= dat And DatecreTP.MaxDate >= dat Then
                            DatecreTP.Value = CDate(dat)
                        End If
                    End If
                Else
                    DatecreTP.Value = (DatecreTP.MinDate)
                    dat = Format(Now, "dd/MM/yyyy")
                End If
            Else
                DatecreTP.Value = DatecreTP.MinDate
                dat = Format(Now, "dd/MM/yyyy")
            End If

            If Not IsDBNull(rst.Fields("nom").Value) Then
                ' The fc* columns hold OLE colour values, converted with ColorTranslator.FromOle.
                ' A colour is applied only when its column is not null.
                If Not IsDBNull(rst.Fields("fcnom").Value) Then nom.ForeColor = ColorTranslator.FromOle(rst.Fields("fcnom").Value)
                nom.Text = rst.Fields("nom").Value
            Else
                nom.Text = ""
            End If

            If Not IsDBNull(rst.Fields("prenom").Value) Then
                If Not IsDBNull(rst.Fields("fcprenom").Value) Then Prenom.ForeColor = ColorTranslator.FromOle(rst.Fields("fcprenom").Value)

                ' With g_SEGUR on, first names are shown in upper case. The same rule applies to
                ' the prenoms and prenomUtilise fields below.
                If g_SEGUR Then
                    Prenom.Text = UCase(rst.Fields("prenom").Value)
                Else
                    Prenom.Text = rst.Fields("prenom").Value
                End If
            Else
                Prenom.Text = ""
            End If
            ' MAJ_DDE_AG receives the surname and first name as displayed, after any SEGUR
            ' upper-casing.
            MAJ_DDE_AG(nom.Text & " " & Prenom.Text)

            If Not IsDBNull(rst.Fields("nomjf").Value) Then
                nomjf.Text = rst.Fields("nomjf").Value
            Else
                nomjf.Text = ""
            End If

            If Not IsDBNull(rst.Fields("ranggem").Value) Then
                ranggem.Text = rst.Fields("ranggem").Value
            Else
                ranggem.Text = ""
            End If

            If Not IsDBNull(rst.Fields("CP").Value) Then
                If Not IsDBNull(rst.Fields("fccp").Value) Then CP.ForeColor = ColorTranslator.FromOle(rst.Fields("fccp").Value)
                CP.Text = rst.Fields("CP").Value
            Else
                CP.Text = ""
            End If

            ' SSCommandplus starts at colour 0. It switches to &HC0& as soon as any of the four
            ' free-text fields is non-empty.
            SSCommandplus.ForeColor = ColorTranslator.FromOle(0)

            ' Each of free0..free3 is copied into both its text box and its combo box. A null
            ' column becomes an empty string.
            For i = 0 To 3
                texteLibre = ""
                Select Case i
                    Case 0
                        If Not IsDBNull(rst.Fields("free0").Value) Then texteLibre = rst.Fields("free0").Value
                        _Text_free_0.Text = texteLibre
                        _combo_free_0.Text = texteLibre
                    Case 1
                        If Not IsDBNull(rst.Fields("free1").Value) Then texteLibre = rst.Fields("free1").Value
                        _Text_free_1.Text = texteLibre
                        _combo_free_1.Text = texteLibre
                    Case 2
                        If Not IsDBNull(rst.Fields("free2").Value) Then texteLibre = rst.Fields("free2").Value
                        _Text_free_2.Text = texteLibre
                        _combo_free_2.Text = texteLibre
                    Case 3
                        If Not IsDBNull(rst.Fields("free3").Value) Then texteLibre = rst.Fields("free3").Value
                        _Text_free_3.Text = texteLibre
                        _combo_free_3.Text = texteLibre
                End Select

                If texteLibre <> "" Then SSCommandplus.ForeColor = ColorTranslator.FromOle(&HC0&)

            Next i

            ' The birth date box is cleared first and filled, as dd/MM/yyyy, only for a valid
            ' date. That text feeds DnaissTP and the age check at the end.
            dnaiss.Text = ""

            If Not IsDBNull(rst.Fields("dnaiss").Value) Then
                If IsDateValid(rst.Fields("dnaiss").Value) Then
                    If Not IsDBNull(rst.Fields("fcdnaiss").Value) Then dnaiss.ForeColor = ColorTranslator.FromOle(rst.Fields("fcdnaiss").Value)
                    dnaiss.Text = Format(rst.Fields("dnaiss").Value, "dd/MM/yyyy")
                End If

            End If

            ' By default the death label is hidden: column 2 of TLP_dnaiss gets width 50 and
            ' column 3 gets 0. A valid ddeces swaps the two widths and shows resource 290 followed
            ' by the date, which is also kept in Label_deces.Tag.
            Label_deces.Tag = ""
            Label_deces.Text = ""
            Label_deces.Visible = False
            TLP_dnaiss.ColumnStyles(2).Width = 50.0F
            TLP_dnaiss.ColumnStyles(3).Width = 0.0F

            If Not IsDBNull(rst.Fields("ddeces").Value) Then
                If IsDateValid(rst.Fields("ddeces").Value) Then
                    g_MSG2 = FlashScreen.ChargerRessource(290, "", "", "", "", "")
                    Label_deces.Tag = Format(DateValue(Trim(rst.Fields("ddeces").Value)), "dd/MM/yyyy")
                    Label_deces.Text = g_MSG2 & ": " & Label_deces.Tag
                    Label_deces.Visible = True
                    TLP_dnaiss.ColumnStyles(2).Width = 0.0F
                    TLP_dnaiss.ColumnStyles(3).Width = 50.0F
                End If
            End If

            ' SSCheck4 is ticked for any non-empty convention. GetPrivateProfileString returns the
            ' number of characters copied into the 255-space buffer, so Left(buf, idx) keeps only
            ' the INI value. The convention text is added to the box's label only when that value
            ' is exactly "yes".
            SSCheck4.Checked = False

            If Not IsDBNull(rst.Fields("convention").Value) Then
                If rst.Fields("convention").Value <> "" Then
                    SSCheck4.Checked = True
                    buf = Space(255)
                    idx = DeclareCS32.GetPrivateProfileString("option", "affichenonconv", "", buf, 255, Filenameini)
                    If Strings.Left(buf, idx) = "yes" Then
                        SSCheck4.Text = " " & rst.Fields("convention").Value
                    End If
                End If
            End If

            ' The birth picker follows the text box when the date is within its range. A missing
            ' birth date puts it at today.
            If IsDate(dnaiss.Text) Then
                If DnaissTP.MinDate <= CDate(dnaiss.Text) And DnaissTP.MaxDate >= CDate(dnaiss.Text) Then
                    DnaissTP.Value = dnaiss.Text
                End If
            Else
                DnaissTP.Value = Now
            End If

            If Not IsDBNull(rst.Fields("lnaiss").Value) Then
                If Not IsDBNull(rst.Fields("fclnaiss").Value) Then lnaiss.ForeColor = ColorTranslator.FromOle(rst.Fields("fclnaiss").Value)
                lnaiss.Text = rst.Fields("lnaiss").Value
            Else
                lnaiss.Text = ""
            End If

            ' The identity fields are blanked before being refilled, so a null column never leaves
            ' the previous patient's value on screen.
            TextBox_prenoms.Text = ""
            TextBox_prenom_utilise.Text = ""
            TextBox_INS.Text = ""
            TextBox_OID.Text = ""
            TextBox_INSEE.Text = ""
            If Not IsDBNull(rst.Fields("prenoms").Value) Then
                If g_SEGUR Then
                    TextBox_prenoms.Text = UCase(rst.Fields("prenoms").Value)
                Else
                    TextBox_prenoms.Text = rst.Fields("prenoms").Value
                End If
            Else
                TextBox_prenoms.Text = ""
            End If

            If Not IsDBNull(rst.Fields("prenomUtilise").Value) Then
                If g_SEGUR Then
                    TextBox_prenom_utilise.Text = UCase(rst.Fields("prenomUtilise").Value)
                Else
                    TextBox_prenom_utilise.Text = rst.Fields("prenomUtilise").Value
                End If
            Else
                TextBox_prenom_utilise.Text = ""
            End If

            If Not IsDBNull(rst.Fields("INS-A").Value) Then
                TextBox_INS.Text = rst.Fields("INS-A").Value
            Else
                TextBox_INS.Text = ""
            End If

            If Not IsDBNull(rst.Fields("code_INSEE").Value) Then
                TextBox_INSEE.Text = rst.Fields("code_INSEE").Value
            Else
                TextBox_INSEE.Text = ""
            End If

            If Not IsDBNull(rst.Fields("tel").Value) Then
                If Not IsDBNull(rst.Fields("fctel").Value) Then tel.ForeColor = ColorTranslator.FromOle(rst.Fields("fctel").Value)
                tel.Text = rst.Fields("tel").Value
            Else
                tel.Text = ""
            End If

            If Not IsDBNull(rst.Fields("telp").Value) Then
                If Not IsDBNull(rst.Fields("fctelp").Value) Then telp.ForeColor = ColorTranslator.FromOle(rst.Fields("fctelp").Value)
                telp.Text = rst.Fields("telp").Value
            Else
                telp.Text = ""
            End If

            ' All eight extra-phone boxes are cleared and SSCommand6 is reset to black. Each
            ' non-empty telsup0..telsup7 fills its box and turns SSCommand6 to &HC0&.
            _Text_phone_0.Text = ""
            _Text_phone_1.Text = ""
            _Text_phone_2.Text = ""
            _Text_phone_3.Text = ""
            _Text_phone_4.Text = ""
            _Text_phone_5.Text = ""
            _Text_phone_6.Text = ""
            _Text_phone_7.Text = ""

            SSCommand6.ForeColor = Color.Black

            If Not IsDBNull(rst.Fields("telsup0").Value) Then
                If rst.Fields("telsup0").Value <> "" Then
                    _Text_phone_0.Text = rst.Fields("telsup0").Value
                    SSCommand6.ForeColor = ColorTranslator.FromOle(&HC0&)
                End If
            End If

            If Not IsDBNull(rst.Fields("telsup1").Value) Then
                If rst.Fields("telsup1").Value <> "" Then
                    _Text_phone_1.Text = rst.Fields("telsup1").Value
                    SSCommand6.ForeColor = ColorTranslator.FromOle(&HC0&)
                End If
            End If

            If Not IsDBNull(rst.Fields("telsup2").Value) Then
                If rst.Fields("telsup2").Value <> "" Then
                    _Text_phone_2.Text = rst.Fields("telsup2").Value
                    SSCommand6.ForeColor = ColorTranslator.FromOle(&HC0&)
                End If
            End If

            If Not IsDBNull(rst.Fields("telsup3").Value) Then
                If rst.Fields("telsup3").Value <> "" Then
                    _Text_phone_3.Text = rst.Fields("telsup3").Value
                    SSCommand6.ForeColor = ColorTranslator.FromOle(&HC0&)
                End If
            End If

            If Not IsDBNull(rst.Fields("telsup4").Value) Then
                If rst.Fields("telsup4").Value <> "" Then
                    _Text_phone_4.Text = rst.Fields("telsup4").Value
                    SSCommand6.ForeColor = ColorTranslator.FromOle(&HC0&)
                End If
            End If

            If Not IsDBNull(rst.Fields("telsup5").Value) Then
                If rst.Fields("telsup5").Value <> "" Then
                    _Text_phone_5.Text = rst.Fields("telsup5").Value
                    SSCommand6.ForeColor = ColorTranslator.FromOle(&HC0&)
                End If
            End If

            If Not IsDBNull(rst.Fields("telsup6").Value) Then
                If rst.Fields("telsup6").Value <> "" Then
                    _Text_phone_6.Text = rst.Fields("telsup6").Value
                    SSCommand6.ForeColor = ColorTranslator.FromOle(&HC0&)
                End If
            End If

            If Not IsDBNull(rst.Fields("telsup7").Value) Then
                If rst.Fields("telsup7").Value <> "" Then
                    _Text_phone_7.Text = rst.Fields("telsup7").Value
                    SSCommand6.ForeColor = ColorTranslator.FromOle(&HC0&)
                End If
            End If

            If Not IsDBNull(rst.Fields("adresse").Value) Then
                ' zerosivide is applied to fcadresse before the colour conversion, unlike the
                ' other fc* columns.
                If Not IsDBNull(rst.Fields("fcadresse").Value) Then adresse.ForeColor = ColorTranslator.FromOle(zerosivide(rst.Fields("fcadresse").Value))
                adresse.Text = rst.Fields("adresse").Value
            Else
                adresse.Text = ""
            End If

            If Not IsDBNull(rst.Fields("ville").Value) Then
                If Not IsDBNull(rst.Fields("fcville").Value) Then ville.ForeColor = ColorTranslator.FromOle(rst.Fields("fcville").Value)
                ville.Text = rst.Fields("ville").Value
            Else
                ville.Text = ""
            End If

            If Not IsDBNull(rst.Fields("profession").Value) Then
                Combopro.Text = rst.Fields("profession").Value
            Else
                Combopro.Text = ""
            End If

            If Not IsDBNull(rst.Fields("divers").Value) Then
                ' Long texts such as divers and the antecedent fields go through Trim and then
                ' sizetextmax before display.
                divers.Text = sizetextmax(Trim(rst.Fields("divers").Value))
            Else
                divers.Text = ""
            End If

            ' An AnteStruct value of 0 in the INI (the default) means the antecedent boxes are
            ' filled from the patient row. Any other value leaves them alone, and AnteStruct1 is
            ' configured after rst is closed.
            idx = DeclareCS32.GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
            If idx = 0 Then
                If Not IsDBNull(rst.Fields("antecedent").Value) Then
                    antecedent.Text = sizetextmax(Trim(rst.Fields("antecedent").Value))
                Else
                    antecedent.Text = ""
                End If

                If Not IsDBNull(rst.Fields("antechi").Value) Then
                    antechi.Text = sizetextmax(Trim(rst.Fields("antechi").Value))
                Else
                    antechi.Text = ""
                End If

                If Not IsDBNull(rst.Fields("antefa").Value) Then
                    antefa.Text = sizetextmax(Trim(rst.Fields("antefa").Value))
                Else
                    antefa.Text = ""
                End If

                If Not IsDBNull(rst.Fields("anteob").Value) Then
                    anteobste.Text = sizetextmax(Trim(rst.Fields("anteob").Value))
                Else
                    anteobste.Text = ""
                End If

                If Not IsDBNull(rst.Fields("antetrans").Value) Then
                    antetrans.Text = sizetextmax(Trim(rst.Fields("antetrans").Value))
                Else
                    antetrans.Text = ""
                End If

                If Not IsDBNull(rst.Fields("allergie").Value) Then
                    allergies.Text = sizetextmax(Trim(rst.Fields("allergie").Value))
                Else
                    allergies.Text = ""
                End If

                If Not IsDBNull(rst.Fields("ante5").Value) Then
                    ante5.Text = sizetextmax(Trim(rst.Fields("ante5").Value))
                Else
                    ante5.Text = ""
                End If

            End If

            If Not IsDBNull(rst.Fields("Titre").Value) Then
                Combo4.Text = rst.Fields("Titre").Value
            Else
                Combo4.Text = ""
            End If

            ' mem_sexe and the three sex buttons are cleared before one button is set. A stored
            ' "H" or "F" selects masculin or feminin, and any other value selects indetermine. A
            ' null column falls back to vnewsexe: 1 is masculin, 2 is feminin, anything else is
            ' indetermine.
            mem_sexe = 0
            masculin.Checked = False
            feminin.Checked = False
            indetermine.Checked = False

            If IsDBNull(rst.Fields("Sexe").Value) Then
                Select Case vnewsexe
                    Case 1
                        masculin.Checked = True
                    Case 2
                        feminin.Checked = True
                    Case Else
                        indetermine.Checked = True
                End Select
            Else
                Select Case rst.Fields("Sexe").Value
                    Case "H"
                        masculin.Checked = True
                    Case "F"
                        feminin.Checked = True
                    Case Else
                        indetermine.Checked = True
                End Select
            End If

            ' panel_Ameno is called only after the sex buttons are set, because it receives
            ' whether feminin is checked.
            panel_Ameno(Name, feminin.Checked)

            ' The three transmission items are ticked from auto_trans, auto_trans_MSS_pat and
            ' auto_trans_MSS_med, with null counting as ticked. The Tag records the loaded states
            ' as comma-separated text. For example, auto_trans False, MSS_pat null and MSS_med
            ' True give "False,True,True"; all three null give "true,True,True".
            CheckedListBox_trans.Tag = ""

            If Not IsDBNull(rst.Fields("auto_trans").Value) Then
                CheckedListBox_trans.SetItemChecked(0, rst.Fields("auto_trans").Value)
                CheckedListBox_trans.Tag = CBool(rst.Fields("auto_trans").Value)
            Else
                CheckedListBox_trans.SetItemChecked(0, True)
                CheckedListBox_trans.Tag = "true"
            End If

            If Not IsDBNull(rst.Fields("auto_trans_MSS_pat").Value) Then
                CheckedListBox_trans.SetItemChecked(1, rst.Fields("auto_trans_MSS_pat").Value)
                CheckedListBox_trans.Tag = CheckedListBox_trans.Tag & "," & CBool(rst.Fields("auto_trans_MSS_pat").Value)
            Else
                CheckedListBox_trans.SetItemChecked(1, True)
                CheckedListBox_trans.Tag &= ",True"
            End If

            If Not IsDBNull(rst.Fields("auto_trans_MSS_med").Value) Then
                CheckedListBox_trans.SetItemChecked(2, rst.Fields("auto_trans_MSS_med").Value)
                CheckedListBox_trans.Tag = CheckedListBox_trans.Tag & "," & CBool(rst.Fields("auto_trans_MSS_med").Value)
            Else
                CheckedListBox_trans.SetItemChecked(2, True)
                CheckedListBox_trans.Tag &= ",True"
            End If

            ' SSCheck_trans is ticked when at least one of the three items is ticked.
            If CheckedListBox_trans.CheckedItems.Count <> 0 Then
                SSCheck_trans.Checked = True
            Else
                SSCheck_trans.Checked = False
            End If

            ' Option1 is read only when varoption1 is configured.
            If varoption1 <> "" Then
                If Not IsDBNull(rst.Fields("Option1").Value) Then
                    Check3D1.Checked = rst.Fields("Option1").Value
                Else
                    Check3D1.Checked = False
                End If
            End If

            If Not IsDBNull(rst.Fields("secu").Value) Then
                If Not IsDBNull(rst.Fields("fcsecu").Value) Then secu.ForeColor = ColorTranslator.FromOle(rst.Fields("fcsecu").Value)
                secu.Text = Trim(rst.Fields("secu").Value)
            Else
                secu.Text = ""
            End If

            ' Labelcoche is shown only for a coche value that is not blank.
            If Not IsDBNull(rst.Fields("coche").Value) Then
                If Trim(rst.Fields("coche").Value) <> "" Then
                    Labelcoche.Visible = True
                    Labelcoche.Text = rst.Fields("coche").Value
                Else
                    Labelcoche.Visible = False
                    Labelcoche.Text = ""
                End If
            Else
                Labelcoche.Visible = False
                Labelcoche.Text = ""
            End If

            If Not IsDBNull(rst.Fields("gps").Value) Then
                Combogps.Text = rst.Fields("gps").Value
            Else
                Combogps.Text = ""
            End If

            ' Values go into _textinf1_ boxes and their dates into the matching _textinf2_ boxes:
            ' 0 poids, 1 taille, 2 pouls, 3 tamax, 4 tamin, 5 Creatinine, 7 DFG. _textinf2_6 holds
            ' DateAmeno and _textinf2_8 holds dateAllait. Each date box is cleared first and
            ' filled only for a valid date.
            If Not IsDBNull(rst.Fields("taille").Value) Then
                _textinf1_1.Text = rst.Fields("taille").Value
            Else
                _textinf1_1.Text = ""
            End If

            If Not IsDBNull(rst.Fields("poids").Value) Then
                _textinf1_0.Text = rst.Fields("poids").Value
            Else
                _textinf1_0.Text = ""
            End If

            If Not IsDBNull(rst.Fields("pouls").Value) Then
                _textinf1_2.Text = rst.Fields("pouls").Value
            Else
                _textinf1_2.Text = ""
            End If

            If Not IsDBNull(rst.Fields("tamax").Value) Then
                _textinf1_3.Text = rst.Fields("tamax").Value
            Else
                _textinf1_3.Text = ""
            End If

            If Not IsDBNull(rst.Fields("tamin").Value) Then
                _textinf1_4.Text = rst.Fields("tamin").Value
            Else
                _textinf1_4.Text = ""
            End If

            _textinf2_0.Text = ""

            If Not IsDBNull(rst.Fields("dpoids").Value) Then
                If IsDateValid(rst.Fields("dpoids").Value) Then
                    _textinf2_0.Text = rst.Fields("dpoids").Value
                End If
            End If

            _textinf2_1.Text = ""

            If Not IsDBNull(rst.Fields("dtaille").Value) Then
                If IsDateValid(rst.Fields("dtaille").Value) Then
                    _textinf2_1.Text = rst.Fields("dtaille").Value
                End If
            End If

            _textinf2_2.Text = ""

            If Not IsDBNull(rst.Fields("dpouls").Value) Then
                If IsDateValid(rst.Fields("dpouls").Value) Then
                    _textinf2_2.Text = rst.Fields("dpouls").Value
                End If
            End If

            _textinf2_3.Text = ""

            If Not IsDBNull(rst.Fields("dtamax").Value) Then
                If IsDateValid(rst.Fields("dtamax").Value) Then
                    _textinf2_3.Text = rst.Fields("dtamax").Value
                End If
            End If

            _textinf2_4.Text = ""

            If Not IsDBNull(rst.Fields("dtamin").Value) Then
                If IsDateValid(rst.Fields("dtamin").Value) Then
                    _textinf2_4.Text = rst.Fields("dtamin").Value
                End If
            End If

            If Not IsDBNull(rst.Fields("Creatinine").Value) Then
                _textinf1_5.Text = rst.Fields("Creatinine").Value
            Else
                _textinf1_5.Text = ""
            End If

            _textinf2_5.Text = ""

            If Not IsDBNull(rst.Fields("dcreatinine").Value) Then
                If IsDateValid(rst.Fields("dcreatinine").Value) Then
                    _textinf2_5.Text = rst.Fields("dcreatinine").Value
                End If
            End If

            ' With actualiser_physio at its default of 1, stale dates for a female patient are
            ' cleared in the database before display. DateAmeno is cleared when older than 630
            ' days. DateAllait is cleared when older than 1099 days and Allaitement is 1, which
            ' also resets Allaitement to 0.
            If DeclareCS32.GetPrivateProfileInt("dossier", "actualiser_physio", 1, Filenameini) = 1 Then

                If Not IsDBNull(rst.Fields("Sexe").Value) Then
                    If rst.Fields("Sexe").Value = "F" Then
                        If Not IsDBNull(rst.Fields("DateAmeno").Value) Then
                            If IsDateValid(rst.Fields("DateAmeno").Value) Then
                                ' ecart counts days from the stored date to today at midnight. For
                                ' example, a date 700 days back gives 700, which is over 630 and
                                ' triggers the reset; exactly 630 does not.
                                ecart = DateDiff(DateInterval.Day, DateValue(rst.Fields("DateAmeno").Value), CDate(Now.ToString("dd/MM/yyyy")))
                                If ecart > 630 Then
                                    ' rst is a snapshot and cannot be edited, so the reset goes
                                    ' through a separate dynaset on the same identifier.
                                    ' rst.Requery then reloads the snapshot so the fields read
                                    ' below show the cleared value.
                                    Msg = "select * from patient where patient.identifiant = " & CLng(Ident)
                                    rst1 = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                                    If Not (rst1.BOF And rst1.EOF) Then
                                        rst1.Edit()
                                        rst1.Fields("DateAmeno").Value = 0
                                        rst1.Update(UpdateTypeEnum.dbUpdateRegular, False)
                                    End If
                                    rst1.Close()
                                    rst.Requery()

                                End If
                            End If
                        End If
                        If Not IsDBNull(rst.Fields("Allaitement").Value) Then
                            If Val(rst.Fields("Allaitement").Value) = 1 Then
                                If Not IsDBNull(rst.Fields("DateAllait").Value) Then
                                    If IsDateValid(rst.Fields("DateAllait").Value) Then
                                        ecart = DateDiff(DateInterval.Day, DateValue(rst.Fields("DateAllait").Value), CDate(Now.ToString("dd/MM/yyyy")))
                                        If ecart > 1099 Then
                                            Msg = "select * from patient where patient.identifiant = " & CLng(Ident)
                                            rst1 = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                                            If Not (rst1.BOF And rst1.EOF) Then
                                                rst1.Edit()
                                                rst1.Fields("DateAllait").Value = 0
                                                rst1.Fields("Allaitement").Value = 0
                                                rst1.Update(UpdateTypeEnum.dbUpdateRegular, False)
                                            End If
                                            rst1.Close()
                                            rst.Requery()
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If


            _textinf2_6.Text = ""

            If Not IsDBNull(rst.Fields("DateAmeno").Value) Then
                If IsDateValid(rst.Fields("DateAmeno").Value) Then
                    _textinf2_6.Text = rst.Fields("DateAmeno").Value
                End If
            End If

            If Not IsDBNull(rst.Fields("DFG").Value) Then
                _textinf1_7.Text = rst.Fields("DFG").Value
            Else
                _textinf1_7.Text = ""
            End If

            _textinf2_7.Text = ""

            If Not IsDBNull(rst.Fields("dateDFG").Value) Then
                If IsDateValid(rst.Fields("dateDFG").Value) Then
                    _textinf2_7.Text = rst.Fields("dateDFG").Value
                End If
            End If

            If Not IsDBNull(rst.Fields("compAuteurPhysio").Value) Then
                compAuteurPhysio.decomp(rst.Fields("compAuteurPhysio").Value)
            End If

            If Not IsDBNull(rst.Fields("Allaitement").Value) Then
                allait = rst.Fields("Allaitement").Value
            Else
                allait = ""
            End If

            ' Allaitement "1" ticks SSCheckAllait and shows dateAllait when it is valid. Any other
            ' value, including null, unticks the box and clears the date.
            Select Case allait
                Case "1"
                    SSCheckAllait.Checked = True
                    _textinf2_8.Text = ""
                    If Not IsDBNull(rst.Fields("dateAllait").Value) Then
                        If IsDateValid(rst.Fields("dateAllait").Value) Then
                            _textinf2_8.Text = rst.Fields("dateAllait").Value
                        End If
                    End If
                Case Else
                    SSCheckAllait.Checked = False
                    _textinf2_8.Text = ""
            End Select

            ' The hepatic combo defaults to index 0. Codes A, B and C are shown as "Stade A" and
            ' so on, with the caret moved to the end; other values keep index 0.
            ComboHepatique.SelectedIndex = 0

            If Not IsDBNull(rst.Fields("InsuffisanceHepatique").Value) Then
                Select Case rst.Fields("InsuffisanceHepatique").Value
                    Case "A", "B", "C"
                        ComboHepatique.Text = "Stade " & rst.Fields("InsuffisanceHepatique").Value
                        ComboHepatique.SelectionStart = ComboHepatique.Text.Length
                End Select
            End If

            ' lentilles and pdent tick their boxes for any value that Val reads as non-zero.
            SSCheck1.Checked = False

            If Not IsDBNull(rst.Fields("lentilles").Value) Then
                SSCheck1.Checked = Not (Val(rst.Fields("lentilles").Value) = 0)
            End If

            SSCheck2.Checked = False

            If Not IsDBNull(rst.Fields("pdent").Value) Then
                SSCheck2.Checked = Not (Val(rst.Fields("pdent").Value) = 0)
            End If

            ' Without the devices grid, pautres goes into Text13. With the grid, it is rebuilt in
            ' two steps. First comes one row per S_DonneePatient entry of dictionary type DM for
            ' identgene, showing libelle and dateajout as dd/MM/yyyy. Then comes one row per
            ' non-blank piece of pautres split at carriage returns, with an empty date.
            If lvDispositifsMedicaux Is Nothing Then
                If Not IsDBNull(rst.Fields("pautres").Value) Then
                    Text13.Text = sizetextmax(Trim(videsinull(rst.Fields("pautres"))))
                Else
                    Text13.Text = ""
                End If
            Else
                'récupération des Dispositifs médicaux
                lvDispositifsMedicaux.Rows.Clear()
                ' listeCommentairesDispositifsMed gets one entry per grid row, in row order, so a
                ' row index also indexes its comment. That is why both are cleared together here.
                listeCommentairesDispositifsMed.Clear()
                Dim rs As Recordset = mydb.OpenRecordset("Select S_Dictionnaire.code,S_Dictionnaire.libelle,S_DonneePatient.dateajout,S_DonneePatient.commentaire from S_DonneePatient INNER JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id where idPatient=" & CLng(identgene) & " AND S_Dictionnaire.type = 'DM'")
                Dim ligne As Integer
                Do Until rs.EOF = True
                    ligne = lvDispositifsMedicaux.Rows.Add()
                    lvDispositifsMedicaux.Rows(ligne).Cells(0).Value = videsinull(rs.Fields("libelle"))
                    lvDispositifsMedicaux.Rows(ligne).Cells(1).Value = CDate(rs.Fields("dateajout").Value).ToString("dd/MM/yyyy")
                    Dim com As String = Trim(videsinull(rs.Fields("commentaire")))
                    listeCommentairesDispositifsMed.Add(com)
                    ' A row with a comment gets the green info icon. Rows built from pautres
                    ' always get the plain icon and an empty comment.
                    If com.Length > 0 Then
                        lvDispositifsMedicaux.Rows(ligne).Cells(2).Value = My.Resources.info_b_t_vert
                    Else
                        lvDispositifsMedicaux.Rows(ligne).Cells(2).Value = My.Resources.info_b_t
                    End If
                    rs.MoveNext()
                Loop
                rs.Close()
                rs = Nothing
                Dim autresStr As String = sizetextmax(Trim(videsinull(rst.Fields("pautres"))))
                Dim autresTab() As String = autresStr.Split(vbCr)
                For Each autres As String In autresTab
                    autres = Trim(autres)
                    If autres.Length > 0 Then
                        Dim ligneAutre As Integer = lvDispositifsMedicaux.Rows.Add
                        lvDispositifsMedicaux.Rows(ligneAutre).Cells(0).Value = autres
                        lvDispositifsMedicaux.Rows(ligneAutre).Cells(1).Value = ""
                        lvDispositifsMedicaux.Rows(ligneAutre).Cells(2).Value = My.Resources.info_b_t
                        listeCommentairesDispositifsMed.Add("")
                    End If
                Next
            End If

            If Not IsDBNull(rst.Fields("clesecuassu").Value) Then
                Aclefsecu.Text = rst.Fields("clesecuassu").Value
            Else
                Aclefsecu.Text = ""
            End If

            If Not IsDBNull(rst.Fields("secuassu").Value) Then
                Asecu.Text = rst.Fields("secuassu").Value
            Else
                Asecu.Text = ""
            End If

            If Not IsDBNull(rst.Fields("nomassu").Value) Then
                Anom.Text = rst.Fields("nomassu").Value
            Else
                Anom.Text = ""
            End If

            If Not IsDBNull(rst.Fields("prenomassu").Value) Then
                Aprenom.Text = rst.Fields("prenomassu").Value
            Else
                Aprenom.Text = ""
            End If

            If Not IsDBNull(rst.Fields("adresseassu").Value) Then
                Aadresse.Text = rst.Fields("adresseassu").Value
            Else
                Aadresse.Text = ""
            End If

            If Not IsDBNull(rst.Fields("cpassu").Value) Then
                Acp.Text = rst.Fields("cpassu").Value
            Else
                Acp.Text = ""
            End If

            If Not IsDBNull(rst.Fields("villeassu").Value) Then
                ComboAville.Text = rst.Fields("villeassu").Value
            Else
                ComboAville.Text = ""
            End If

            If Not IsDBNull(rst.Fields("regime").Value) Then
                Aregime.Text = rst.Fields("regime").Value
            Else
                Aregime.Text = ""
            End If

            If Not IsDBNull(rst.Fields("caissegest").Value) Then
                Acaisse.Text = rst.Fields("caissegest").Value
            Else
                Acaisse.Text = ""
            End If

            If Not IsDBNull(rst.Fields("centregest").Value) Then
                Acentre.Text = rst.Fields("centregest").Value
            Else
                Acentre.Text = ""
            End If

            ' mrassu "V" or "A" selects one of the two _Option4 buttons. Anything else, including
            ' null, clears both.
            If Not IsDBNull(rst.Fields("mrassu").Value) Then
                Select Case rst.Fields("mrassu").Value
                    Case "V"
                        _Option4_0.Checked = True
                    Case "A"
                        _Option4_1.Checked = True
                    Case Else
                        _Option4_0.Checked = False
                        _Option4_1.Checked = False
                End Select
            Else
                _Option4_0.Checked = False
                _Option4_1.Checked = False
            End If

            ' notesitu, datesitu and Ldatesitu are hidden here. situassu 2 puts notesituassu into
            ' datesitu, and 4 puts it into notesitu. Values 0 to 4 each select the matching
            ' _Option3 button; other values clear all five.
            notesitu.Visible = False
            datesitu.Visible = False
            Ldatesitu.Visible = False

            If Not IsDBNull(rst.Fields("situassu").Value) Then
                Select Case rst.Fields("situassu").Value
                    Case "0"
                        _Option3_0.Checked = True
                    Case "1"
                        _Option3_1.Checked = True
                    Case "2"
                        _Option3_2.Checked = True
                        If Not IsDBNull(rst.Fields("notesituassu").Value) Then
                            datesitu.Text = rst.Fields("notesituassu").Value
                        Else
                            datesitu.Text = ""
                        End If
                    Case "3"
                        _Option3_3.Checked = True
                    Case "4"
                        _Option3_4.Checked = True
                        If Not IsDBNull(rst.Fields("notesituassu").Value) Then
                            notesitu.Text = rst.Fields("notesituassu").Value
                        Else
                            notesitu.Text = ""
                        End If
                    Case Else
                        _Option3_0.Checked = False
                        _Option3_1.Checked = False
                        _Option3_2.Checked = False
                        _Option3_3.Checked = False
                        _Option3_4.Checked = False
                End Select
            Else
                _Option3_0.Checked = False
                _Option3_1.Checked = False
                _Option3_2.Checked = False
                _Option3_3.Checked = False
                _Option3_4.Checked = False
            End If

            ' pguerre, pension and ald tick their boxes only for the exact value "1".
            Check1.CheckState = System.Windows.Forms.CheckState.Unchecked

            If Not IsDBNull(rst.Fields("pguerre").Value) Then
                If rst.Fields("pguerre").Value = "1" Then
                    Check1.CheckState = System.Windows.Forms.CheckState.Checked
                End If
            End If

            ' lienassu 0 to 4 selects the matching _Option5 button. Anything else, including null,
            ' clears all five.
            If Not IsDBNull(rst.Fields("lienassu").Value) Then
                Select Case rst.Fields("lienassu").Value
                    Case "0"
                        _Option5_0.Checked = True
                    Case "1"
                        _Option5_1.Checked = True
                    Case "2"
                        _Option5_2.Checked = True
                    Case "3"
                        _Option5_3.Checked = True
                    Case "4"
                        _Option5_4.Checked = True
                    Case Else
                        _Option5_0.Checked = False
                        _Option5_1.Checked = False
                        _Option5_2.Checked = False
                        _Option5_3.Checked = False
                        _Option5_4.Checked = False
                End Select
            Else
                _Option5_0.Checked = False
                _Option5_1.Checked = False
                _Option5_2.Checked = False
                _Option5_3.Checked = False
                _Option5_4.Checked = False
            End If

            Check2.CheckState = System.Windows.Forms.CheckState.Unchecked

            If Not IsDBNull(rst.Fields("pension").Value) Then
                If rst.Fields("pension").Value = "1" Then
                    Check2.CheckState = System.Windows.Forms.CheckState.Checked
                End If
            End If

            CheckALD.CheckState = System.Windows.Forms.CheckState.Unchecked

            If Not IsDBNull(rst.Fields("ald").Value) Then
                If rst.Fields("ald").Value = "1" Then
                    CheckALD.CheckState = System.Windows.Forms.CheckState.Checked
                End If
            End If
            ' A null auto_trans counts as permission, and OrElse avoids converting the null. This
            ' flag later gates the DMP menu items.
            autorisationEnvoiDMP = IsDBNull(rst.Fields("auto_trans").Value) OrElse CBool(rst.Fields("auto_trans").Value)

            text2.Text = ""
            text1.Text = ""
            Text5.Text = ""
            g_autochargeform2 = False
            rst.Close()

            ' The AnteStruct flag is read again after the record is closed. A non-zero value
            ' collapses row 1 of TLP_Ante and gives AnteStruct1 its colours, database, INI file,
            ' screen name and patient identifier. Zero collapses row 0 instead.
            idx = DeclareCS32.GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
            If idx <> 0 Then
                TLP_Ante.RowStyles(1).Height = 0
                AnteStruct1.BackColor = divers.BackColor
                AnteStruct1.FMbackcolorZS = divers.BackColor
                AnteStruct1.FMforecolorZS = divers.ForeColor
                AnteStruct1.FMbackcolor = BackColor
                AnteStruct1.FMforecolor = _SSPanel3_0.ForeColor
                AnteStruct1.FMBase = mydb
                AnteStruct1.FMFileNameIni = Filenameini
                AnteStruct1.FMecran = "dossier"
                AnteStruct1.FMFontBold = vstyletext
                ' AnteStruct1 is made visible only while the first tab of SSTab1 is selected.
                ' FMIdPatient is assigned after every other setting.
                If SSTab1.SelectedIndex = 0 Then AnteStruct1.Visible = True
                AnteStruct1.FMIdPatient = identgene
            Else
                TLP_Ante.RowStyles(0).Height = 0
            End If

            ' The icon list, ListView1, the treatment list and the two LISTPATIENT loaders are
            ' refreshed only after rst has been closed.
            If varformulaire = "dossier" Then load_liste_icone_new()
            ListView1.Items.Clear()

            Loadlistmedtrait()

            LISTPATIENT.loadtldf2()
            LISTPATIENT.loadliens()

            varchangelist = 0

            If modeHAS Then initEcranALD()
            Call deftitre()

            ' The window title is resource 332 for the archive base or 331 for the current base,
            ' followed by vtitre, the surname and the first name. Without g_droitINS, the title is
            ' passed through replace_all with "*".
            If varchive Then
                Me.Text = FlashScreen.ChargerRessource(332, "", "", "", "", "") & vtitre & " " & Trim(nom.Text) & " " & Trim(Prenom.Text)
            Else
                Me.Text = FlashScreen.ChargerRessource(331, "", "", "", "", "") & vtitre & " " & Trim(nom.Text) & " " & Trim(Prenom.Text)
            End If

            If Not g_droitINS Then
                Text = replace_all(Text, "*")
            End If

            ' The status bar repeats the title and appends resource 174 with Label20 when that
            ' label has text. It shows the F icon for feminin, and the M icon for both masculin
            ' and indetermine; the tooltip names the sex.
            If MDIForm1.Statusbar1.Visible = True Then
                MDIForm1.ToolStripStatusSexe.Text = Text

                If Label20.Text <> "" Then
                    MDIForm1.ToolStripStatusSexe.Text = MDIForm1.ToolStripStatusSexe.Text & "      " & FlashScreen.ChargerRessource(174, "", "", "", "", "") & " " & Label20.Text
                End If

                If MDIForm1.ToolStripStatusLabel3.Visible Then
                    ' ToolStripStatusLabel3 is rebuilt from its Tag through replace_string
                    ' whenever it is visible.
                    MDIForm1.ToolStripStatusLabel3.Text = replace_string(MDIForm1.ToolStripStatusLabel3.Tag, 0)
                End If

                MDIForm1.F.Visible = False
                MDIForm1.M.Visible = False

                If feminin.Checked = True Then
                    MDIForm1.F.Visible = True
                    MDIForm1.ToolStripStatusSexe.ToolTipText = "(Féminin) " & Text
                End If

                If masculin.Checked = True Then
                    MDIForm1.M.Visible = True
                    MDIForm1.ToolStripStatusSexe.ToolTipText = "(Masculin) " & Text
                End If

                If indetermine.Checked = True Then
                    MDIForm1.M.Visible = True
                    MDIForm1.ToolStripStatusSexe.ToolTipText = "(Indéterminé) " & Text
                End If
            End If

            If FCPTA = True Then nouveaucpta()

            ' When deracc is 0 (its default), ixranix_list2 is called, except during the form's
            ' initial load.
            If DeclareCS32.GetPrivateProfileInt("dossier", "deracc", 0, Filenameini) = 0 Then
                If Not inloadform2 Then Call LISTPATIENT.ixranix_list2()
            End If

            ' vzap returns to 0 here, as it does on the not-found and declined paths.
            vzap = 0

            If g_form_max Then MDIForm1.Text = g_MDI_titre & " - [" & Text & "]"

            ' The VSM pictures are hidden and the INS and DMP pictures shown. The DMP image is
            ' reset to the not-created button before the DMP status is known.
            PictureBox_VSMIn.Visible = False
            PictureBox_VSMIn.BackColor = Color.White
            PictureBox_VSMOut.Visible = False

            PictureBox_INS.Visible = True
            PictureBox_DMP.Visible = True
            PictureBox_DMP.Image = My.Resources.BoutonDMP_nonCree20x20

            ' The stored INS individual belongs to DMP.Mobjet.patient, so it is dropped when that
            ' patient differs from the one now shown.
            If DMP.Mobjet.patient <> identgene Then DMP.Mobjet.ins_individu_courant = Nothing

            ' With both g_INSI and g_DMP on, a newly shown patient is selected in the DMP with
            ' messages suppressed for the duration. If it is the same patient, only the status is
            ' refreshed.
            If g_INSI And g_DMP Then
                If DMP.Mobjet.patient <> identgene Then
                    DMP.dmp.afficherMessagesDMP = False
                    ' rafraichirStatutDMP is registered as the status callback only while none is
                    ' set, with this form as its synchronizing object. Later calls keep the
                    ' existing delegate.
                    If DMP.dmpInterface.methodeSetStatutPatient Is Nothing Then
                        DMP.dmpInterface.methodeSetStatutPatient = AddressOf Me.rafraichirStatutDMP
                        DMP.dmpInterface.methodeSetStatutPatientSynchronizingObject = Me

                    End If
                    ' The document list is replaced before selection. If selectionnerPatientDMP
                    ' returns False the hourglass is hidden; otherwise it is left as it is.
                    DMP.RechercheDocumentsDMP.listeDocs = New List(Of XDSDocumentBaseService.tDocumentInfos)
                    If DMP.dmpInterface.selectionnerPatientDMP(identgene, True) Then
                    Else
                        PictureBox_Hourglass_DMP.Visible = False
                    End If

                    ' Sending to the DMP and vaccine synchronisation are enabled only when
                    ' envoiDMPSansAutorisation is 1 (its default) and autorisationEnvoiDMP allows
                    ' it. Retrieval from the DMP is disabled on this path in every case.
                    If DeclareCS32.GetPrivateProfileInt("DMP", "envoiDMPSansAutorisation", 1, Filenameini) = 1 And autorisationEnvoiDMP Then
                        MDIForm1.mdiform_instance.SynchroniserLesVaccinsToolStripMenuItem.Enabled = True
                        MDIForm1.mdiform_instance.VersDMPPatientToolStripMenuItem.Enabled = True
                    Else
                        MDIForm1.mdiform_instance.SynchroniserLesVaccinsToolStripMenuItem.Enabled = False
                        MDIForm1.mdiform_instance.VersDMPPatientToolStripMenuItem.Enabled = False
                    End If
                    MDIForm1.mdiform_instance.RécupérerSurLeDMPToolStripMenuItem.Enabled = False
                    DMP.dmp.afficherMessagesDMP = True
                Else
                    rafraichirStatutDMP()
                End If

                ' loadINS runs only for users with the Modification right on this form.
                If Controle_droit(Name, "Modification") Then loadINS()

            End If

            ' When CheckAge is 1 (its default), a red Combo4 is first given back lnaiss's colours.
            ' It is then painted white on red when the title is ENFANT or L'ENFANT and the value
            ' from ecartdate for the birth date is 18 or more. A value of 17 leaves the normal
            ' colours.
            idx = DeclareCS32.GetPrivateProfileInt("dossier", "CheckAge", 1, Filenameini)

            If idx = 1 Then
                If Combo4.BackColor = Color.Red Then
                    Combo4.BackColor = lnaiss.BackColor
                    Combo4.ForeColor = lnaiss.ForeColor
                End If

                If UCase(Combo4.Text) = "ENFANT" Or UCase(Combo4.Text) = "L'ENFANT" Then
                    If Val(ecartdate(dnaiss.Text, "", 0, 3)) >= 18 Then
                        Combo4.BackColor = Color.Red
                        Combo4.ForeColor = Color.White
                    End If
                End If
            End If
        End If

    End Sub
#End Region

#End Region

End Class
