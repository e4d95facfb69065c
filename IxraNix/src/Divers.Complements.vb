Option Strict Off
Option Explicit On

Imports DAO

' The routines of Divers that the screens call and that no other file holds: the waiting
' message, the input box, the objects menus, the start-up reads (lookup tables, card reader),
' the mail-merge values and small helpers.
Partial Module Divers

    Private staticMessage As System.Windows.Forms.Form
    Private staticMessageLabel As System.Windows.Forms.Label

    ''' <summary>Shows a small waiting window with the message, over the main window (on top of all windows with l_topmost).</summary>
    Public Sub ShowStaticMessageDialog(ByVal l_message As String, ByVal l_topmost As Boolean)
        Try
            If staticMessage Is Nothing OrElse staticMessage.IsDisposed Then
                staticMessage = New System.Windows.Forms.Form
                staticMessage.FormBorderStyle = FormBorderStyle.FixedToolWindow
                staticMessage.ControlBox = False
                staticMessage.ShowInTaskbar = False
                staticMessage.StartPosition = FormStartPosition.CenterScreen
                staticMessage.Size = New System.Drawing.Size(420, 80)
                staticMessage.Text = "IxraNix"
                staticMessageLabel = New System.Windows.Forms.Label
                staticMessageLabel.Dock = DockStyle.Fill
                staticMessageLabel.TextAlign = ContentAlignment.MiddleCenter
                staticMessage.Controls.Add(staticMessageLabel)
            End If
            staticMessageLabel.Text = Trim(l_message)
            staticMessage.TopMost = l_topmost
            If Not staticMessage.Visible Then staticMessage.Show()
            staticMessage.Refresh()
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            Log("ShowStaticMessageDialog : " & ex.Message)
        End Try
    End Sub

    Public Sub HideStaticMessageDialog()
        Try
            If staticMessage IsNot Nothing AndAlso Not staticMessage.IsDisposed Then staticMessage.Hide()
        Catch ex As Exception
            Log("HideStaticMessageDialog : " & ex.Message)
        End Try
    End Sub

    Public Sub StaticMessageDialog_TopMost(ByVal l_topmost As Boolean)
        If staticMessage IsNot Nothing AndAlso Not staticMessage.IsDisposed Then staticMessage.TopMost = l_topmost
    End Sub

    ''' <summary>
    ''' Asks a text with FormMSG_C: l_label is the question, l_defaut the proposed text, l_check the
    ''' caption of the box to tick (shown when not empty, ticked with l_coche), l_titre the title.
    ''' The answer is in v_type_MSG_C (MSG_C_name, MSG_C_check); a cancel leaves MSG_C_name empty.
    ''' </summary>
    Public Sub inputMSG_C(ByVal l_label As String, ByVal l_defaut As String, ByVal l_check As String, ByVal l_coche As Object, ByVal l_titre As String, ByVal l_info As String, ByVal l_owner As System.Windows.Forms.Form)
        FormMSG_C.Text = l_titre
        FormMSG_C.Label1.Text = l_label & If(l_info <> "", vbCrLf & l_info, "")
        FormMSG_C.Text1.Text = l_defaut
        FormMSG_C.SSCheck1.Visible = (l_check <> "")
        FormMSG_C.SSCheck1.Text = l_check
        FormMSG_C.SSCheck1.Checked = CBool(l_coche)
        v_type_MSG_C.MSG_C_name = ""
        v_type_MSG_C.MSG_C_check = 0
        If l_owner Is Nothing Then
            FormMSG_C.ShowDialog()
        Else
            FormMSG_C.ShowDialog(l_owner)
        End If
    End Sub

    ''' <summary>The save buttons start greyed: nothing is changed yet.</summary>
    Public Sub initbtsave()
        ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
        MDIForm1._menufichier_2.Enabled = False
    End Sub

    ''' <summary>
    ''' Fills the Objects menu (objects that can be started on the active screen), the show / hide
    ''' list of the options and the Send to menu from typeobjet, for this workstation.
    ''' </summary>
    Public Sub initmenuobjet()
        Dim rs As Recordset
        Dim l_ecran As String = ""
        Try
            MDIForm1._menu_3.DropDownItems.Clear()
            MDIForm1._menuobjetspara_0.DropDownItems.Clear()
            MDIForm1._menu_5.DropDownItems.Clear()
            If MDIForm1.ActiveMdiChild IsNot Nothing Then
                Select Case MDIForm1.ActiveMdiChild.Name
                    Case "Form2", "dossier" : l_ecran = "fichedescriptive"
                    Case "Form3", "consultation" : l_ecran = "consultation"
                    Case "Form4ord", "ordonnance" : l_ecran = "ordonnance"
                End Select
            End If
            MDIForm1._menu_3.Enabled = (l_ecran <> "")
            MDIForm1._menu_5.Enabled = (l_ecran <> "")
            MDIForm1._menuobjetspara_0.Enabled = (l_ecran <> "")
            If l_ecran = "" Or mydb Is Nothing Then Exit Sub
            Dim qd As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pEcran Text ( 255 ), pPoste Text ( 255 ); select * from typeobjet where typeobjet.nomecran = pEcran and typeobjet.poste = pPoste order by nomcomplet")
            qd.Parameters("pEcran").Value = l_ecran
            qd.Parameters("pPoste").Value = Trim(varposte)
            rs = qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Do While Not rs.EOF
                Dim nom As String = Trim(fonctionsCommunes.videsinull(rs.Fields("nomcomplet")))
                If nom <> "" Then
                    Dim visible As Boolean = (Val(fonctionsCommunes.videsinull(rs.Fields("tjs"))) = 1)
                    If visible Then MDIForm1._menu_3.DropDownItems.Add(nom)
                    Dim it As ToolStripItem = MDIForm1._menuobjetspara_0.DropDownItems.Add(nom)
                    CType(it, ToolStripMenuItem).Checked = visible
                    it.Tag = If(visible, 1, 0)
                    MDIForm1._menu_5.DropDownItems.Add(nom)
                End If
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            Log("initmenuobjet : " & ex.Message)
        End Try
    End Sub

    ' The typeobjet row of an object, by its short or full name, for this workstation.
    Private Function typeObjetParNom(ByVal l_nom As String) As Recordset
        Dim qd As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pNom Text ( 255 ), pPoste Text ( 255 ); select * from typeobjet where (typeobjet.nomcour = pNom or typeobjet.nomcomplet = pNom) and typeobjet.poste = pPoste")
        qd.Parameters("pNom").Value = Trim(l_nom)
        qd.Parameters("pPoste").Value = Trim(varposte)
        Return qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
    End Function

    ''' <summary>
    ''' Starts the program of an object (typeobjet.nomexecreate with its parameter) for the patient
    ''' of the screen l_form; the object is named by its short name (l_nomcour) or, from the menu,
    ''' by its full name (l_nomcomplet). l_texte is what the screen passes (a date or its text).
    ''' </summary>
    Public Sub lanceobjet(ByVal l_nomcour As String, ByVal l_nomcomplet As String, ByVal l_form As String, ByVal l_hwnd As Integer, ByVal l_texte As String)
        Dim rs As Recordset
        Try
            rs = typeObjetParNom(If(l_nomcour <> "", l_nomcour, l_nomcomplet))
            If rs.EOF Then
                rs.Close()
                Exit Sub
            End If
            Dim exe As String = Trim(fonctionsCommunes.videsinull(rs.Fields("nomexecreate")))
            Dim param As String = Trim(fonctionsCommunes.videsinull(rs.Fields("parametre2")))
            rs.Close()
            If exe = "" Then Exit Sub
            param = Replace(Replace(Replace(param, "%patient", identgene), "%texte", l_texte), "%ecran", l_form)
            Process.Start(exe, param)
        Catch ex As Exception
            MsgBox("Impossible de lancer l'objet " & l_nomcour & l_nomcomplet & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "IxraNix")
        End Try
    End Sub

    ''' <summary>Sends the patient of the screen l_form to the program of the object chosen in the Send to menu.</summary>
    Public Sub envoyervers(ByVal l_nomcour As String, ByVal l_nomcomplet As String, ByVal l_form As String, ByVal l_hwnd As Integer, ByVal l_texte As String)
        lanceobjet(l_nomcour, l_nomcomplet, l_form, l_hwnd, l_texte)
    End Sub

    ''' <summary>Reads, from [tables] of the user ini, the names of the lookup tables (each keeps its usual name by default).</summary>
    Public Sub readinitables()
        vtb_comboante = lireTable("comboante", vtb_comboante)
        vtb_comboantechi = lireTable("comboantechi", vtb_comboantechi)
        vtb_comboanteob = lireTable("comboanteob", vtb_comboanteob)
        vtb_comboantefa = lireTable("comboantefa", vtb_comboantefa)
        vtb_comboantetrans = lireTable("comboantetrans", vtb_comboantetrans)
        vtb_comboante5 = lireTable("comboante5", vtb_comboante5)
        vtb_comboallerg = lireTable("comboallerg", vtb_comboallerg)
        vtb_comboordo = lireTable("comboordo", vtb_comboordo)
        vtb_comboposo = lireTable("comboposo", vtb_comboposo)
        vtb_comboexamen = lireTable("comboexamen", vtb_comboexamen)
        vtb_comboconsult = lireTable("comboconsult", vtb_comboconsult)
        vtb_comboconsultype = lireTable("comboconsultype", vtb_comboconsultype)
        vtb_combocourrier = lireTable("combocourrier", vtb_combocourrier)
        vtb_combocertif = lireTable("combocertif", vtb_combocertif)
        vtb_confautre = lireTable("confautre", vtb_confautre)
        vtb_correstype = lireTable("correstype", vtb_correstype)
        vtb_recherchetype = lireTable("recherchetype", vtb_recherchetype)
        vtb_flashtype = lireTable("flashtype", vtb_flashtype)
        vtb_posologies = lireTable("posologies", vtb_posologies)
    End Sub

    Private Function lireTable(ByVal cle As String, ByVal defaut As String) As String
        Dim buffer As String = Space(255)
        Dim n As Integer = GetPrivateProfileString("tables", cle, defaut, buffer, 255, Filenameini)
        Return Strings.Left(buffer, n)
    End Function

    ''' <summary>
    ''' With a CPS card to read ([option] lectureCPS), the card reader library is started (ccmLance,
    ''' which the DMP start waits for) with its card services; without, nothing is to start.
    ''' </summary>
    Public Sub initialiserCCM(ByVal l_lectureCPS As Boolean)
        If Not l_lectureCPS Then Exit Sub
        Try
            ccmLance = (Teleservices.Fisisv32.FISISV_InitLIB() = 0)
            If ccmLance Then Teleservices.Vitale_function.initialiserLectureCartes()
            Log("initialiserCCM : lecteur de cartes " & If(ccmLance, "démarré", "non démarré"))
        Catch ex As Exception
            g_lectureCPS = False
            Log("initialiserCCM : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Opens the card reader session of the FISISV library with its ini (fisisv32.ini).</summary>
    Public Sub FISISV_InitInstance()
        Try
            If fisisv32ini Is Nothing OrElse fisisv32ini = "" Then Teleservices.Fisisv32.recupererCheminFisisv32Ini()
            Teleservices.Fisisv32.FISISV_InitLIB()
        Catch ex As Exception
            g_lectureCPS = False
            Log("FISISV_InitInstance : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the CPS card in the reader (the code of its holder is asked by the library's PIN
    ''' window): the holder's names and national number (RPPS for a type 8 number, else ADELI),
    ''' and the activity situations, kept in situcps (the AM number is in the first one).
    ''' </summary>
    Public Function LireCPS_IxraNix(ByVal l_avecCodePorteur As Boolean) As t_CPS
        Dim cps As New t_CPS
        cps.nomPS = "" : cps.prenomPS = "" : cps.adeli = "" : cps.rpps = "" : cps.AM = ""
        cps.RAISON_SOCIALE = "" : cps.secteurActivite = "" : cps.identifiant_structure = "" : cps.savoirFaire = ""
        Try
            Dim carte As Object = Vitale_function.LireCPS()
            Dim idnat As String = Trim(New String(CType(carte.titucps.noident, Char())))
            cps.nomPS = Trim(New String(CType(carte.titucps.nom, Char())))
            cps.prenomPS = Trim(New String(CType(carte.titucps.prenom, Char())))
            If carte.titucps.tyidnat IsNot Nothing AndAlso Trim(New String(CType(carte.titucps.tyidnat, Char()))) = "8" Then
                cps.rpps = idnat
            Else
                cps.adeli = idnat
            End If
            If carte.situcps IsNot Nothing Then
                situcps = CType(carte.situcps, List(Of SSVBloc)).ToArray()
                If situcps.Length > 0 AndAlso situcps(0).Fields IsNot Nothing Then cps.AM = Trim(situcps(0).Fields(8) & situcps(0).Fields(9))
            End If
        Catch ex As Exception
            Log("LireCPS_IxraNix : " & ex.Message)
        End Try
        Return cps
    End Function

    ''' <summary>
    ''' Writes into the language file ([exclure] of fichierini) the controls of the main window
    ''' whose caption is not to be translated: those without a name or without a text.
    ''' </summary>
    Public Sub exclure_controle(ByVal l_fichierini As String)
        Try
            For Each c As Control In MDIForm1.Controls
                If c.Name <> "" AndAlso Trim(c.Text) = "" Then WritePrivateProfileString("exclure", c.Name, "1", l_fichierini)
            Next
        Catch ex As Exception
            Log("exclure_controle : " & ex.Message)
        End Try
    End Sub

    ''' <summary>True when the base holds the table.</summary>
    Public Function VerifierExistanceTable(ByVal l_db As Database, ByVal l_table As String) As Boolean
        Try
            For Each td As TableDef In l_db.TableDefs
                If String.Equals(td.Name, l_table, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
        Catch ex As Exception
            Log("VerifierExistanceTable : " & ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>Creates HistoriqueMAJ, where the updates applied to this installation are kept.</summary>
    Public Sub CreerTableHistoriqueMaj()
        Try
            mydb.Execute("CREATE TABLE HistoriqueMAJ (id COUNTER PRIMARY KEY, titre TEXT(255), version TEXT(50), datemaj DATETIME, poste TEXT(50), description MEMO)")
        Catch ex As Exception
            Log("CreerTableHistoriqueMaj : " & ex.Message)
        End Try
    End Sub

    ''' <summary>A colour of the ini ("&amp;H00FFFFC0" or a number) as a Color.</summary>
    Public Function ColorTranslation(ByVal l_couleur As String) As System.Drawing.Color
        Try
            Return System.Drawing.ColorTranslator.FromOle(CInt(Val(Trim(l_couleur))))
        Catch ex As Exception
            Return System.Drawing.SystemColors.Control
        End Try
    End Function

    ''' <summary>Hides, with l_car, the text of the fields that carry an identity number (INS) on a screen.</summary>
    Public Sub PasswordChar_control(ByVal l_form As Control, ByVal l_car As String)
        For Each c As Control In l_form.Controls
            If TypeOf c Is TextBox AndAlso c.Name.ToUpper().Contains("INS") Then CType(c, TextBox).PasswordChar = Strings.Left(l_car, 1)
            If c.HasChildren Then PasswordChar_control(c, l_car)
        Next
    End Sub

    ''' <summary>The text with its line breaks replaced by l_par.</summary>
    Public Function replace_saut(ByVal l_texte As String, ByVal l_par As String) As String
        Return Replace(Replace(Replace(l_texte, vbCrLf, l_par), vbCr, l_par), vbLf, l_par)
    End Function

    ''' <summary>The age in whole years of someone born on l_dnaiss (0 when the date can't be read).</summary>
    Public Function ecartannee(ByVal l_dnaiss As String) As Integer
        If Not IsDate(l_dnaiss) Then Return 0
        Dim d As Date = CDate(l_dnaiss)
        Dim age As Integer = Today.Year - d.Year
        If d.AddYears(age) > Today Then age -= 1
        Return age
    End Function

    ''' <summary>Writes beside the body mass index what it means (WHO classes).</summary>
    Public Sub commentIMC(ByVal l_imc As String, ByVal l_label As Label)
        Dim v As Double = Val(Replace(l_imc, ",", "."))
        If v <= 0 Then
            l_label.Text = ""
        ElseIf v < 18.5 Then
            l_label.Text = "Maigreur"
        ElseIf v < 25 Then
            l_label.Text = "Corpulence normale"
        ElseIf v < 30 Then
            l_label.Text = "Surpoids"
        ElseIf v < 35 Then
            l_label.Text = "Obésité modérée"
        ElseIf v < 40 Then
            l_label.Text = "Obésité sévère"
        Else
            l_label.Text = "Obésité morbide"
        End If
    End Sub

    ''' <summary>Copies a file; l_ecraser = 1 replaces an existing copy, 0 keeps it.</summary>
    Public Sub copyfile(ByVal l_source As String, ByVal l_dest As String, ByVal l_ecraser As Integer)
        Try
            If l_ecraser = 0 AndAlso System.IO.File.Exists(l_dest) Then Exit Sub
            System.IO.File.Copy(l_source, l_dest, True)
        Catch ex As Exception
            Log("copyfile " & l_source & " : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Stores today as the date of the last change of the patient's file.</summary>
    Public Sub majdategene(ByVal l_ident As Object)
        If Val(l_ident) = 0 Then Exit Sub
        Dim qd As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select * from patient where identifiant = pIdent")
        qd.Parameters("pIdent").Value = CLng(Val(l_ident))
        Dim rs As Recordset = qd.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not rs.EOF Then
            rs.Edit()
            rs.Fields("datemajgene").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")
            rs.Update()
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' After a save, back to the list of patients (l_liste) with the saved patient selected.
    ''' </summary>
    Public Sub golist(ByVal l_liste As Boolean)
        If Not is_form_load("Form2", False) Then Exit Sub
        varnouveau = 0
        Choix_Column_TLP0(False, True, False, True)
        If l_liste Then
            identunique = identgene
            Form2.LVVM_loadList("", "")
        End If
        LISTPATIENT.griseobjet()
    End Sub

    ''' <summary>Copies an object (objet row) of one patient to another; False when it can't be copied.</summary>
    Public Function duplicobjet(ByVal l_identobjet As Object, ByVal l_numenreg As Object, ByVal l_identpatient As Object) As Boolean
        Try
            Dim qd As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select * from objet where identobjet = pIdent")
            qd.Parameters("pIdent").Value = CLng(Val(l_identobjet))
            Dim rs As Recordset = qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If rs.EOF Then
                rs.Close()
                Return True
            End If
            Dim rsNew As Recordset = mydb.OpenRecordset("select * from objet where identobjet = -1", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            rsNew.AddNew()
            For Each f As Field In rs.Fields
                If Not String.Equals(f.Name, "identobjet", StringComparison.OrdinalIgnoreCase) Then rsNew.Fields(f.Name).Value = f.Value
            Next
            rsNew.Fields("identpatient").Value = l_identpatient
            If Val(l_numenreg) <> 0 Then rsNew.Fields("identattach").Value = l_numenreg
            rsNew.Update()
            rsNew.Close()
            rs.Close()
            Return True
        Catch ex As Exception
            Log("duplicobjet : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Records, as an object of the current patient, the document l_ident of the screen l_ecran (l_ecran starts with #dd# for a dropped file).</summary>
    Public Sub add_objet(ByVal l_ecran As String, ByVal l_ident As String, ByVal l_date As String, ByVal l_attache As Integer)
        Try
            Dim rs As Recordset = mydb.OpenRecordset("select * from objet where identobjet = -1", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            rs.AddNew()
            rs.Fields("identpatient").Value = Val(identgene)
            rs.Fields("attachobjet").Value = l_ecran
            rs.Fields("identattach").Value = Val(l_ident)
            rs.Fields("typeobjet").Value = l_ecran
            rs.Fields("dateobjet").Value = l_date
            rs.Update()
            rs.Close()
        Catch ex As Exception
            Log("add_objet : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The value of a mail-merge mark (%name) of a letter for patient l_ident: the date, the
    ''' agreement marks e / es / le (for a woman), the numbering's %space (nothing), the doctor, or the patient's field of that name.
    ''' An unknown mark is kept as written.
    ''' </summary>
    Public Function replace_new_rtf(ByVal l_nom As String, ByVal l_id_dest As Integer, ByVal l_nbr_dest As Integer, ByVal l_type_mail As Integer, ByVal l_ident As Object, ByVal l_ecran As String) As String
        Dim feminin As Boolean = False
        Dim rs As Recordset = Nothing
        Try
            If Val(l_ident) <> 0 Then
                Dim qd As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select * from patient where identifiant = pIdent")
                qd.Parameters("pIdent").Value = CLng(Val(l_ident))
                rs = qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                If Not rs.EOF Then feminin = (UCase(Trim(fonctionsCommunes.videsinull(rs.Fields("sexe")))) = "F")
            End If
            Select Case LCase(l_nom)
                Case "date" : Return Now.ToString("dd/MM/yyyy")
                Case "space" : Return ""
                Case "e" : Return If(feminin, "e", "")
                Case "es" : Return If(feminin, "es", "s")
                Case "le" : Return If(feminin, "la", "le")
                Case "nomdoc" : Return varnomdoc
                Case "prenomdoc" : Return varprenomdoc
            End Select
            If rs IsNot Nothing AndAlso Not rs.EOF Then
                For Each f As Field In rs.Fields
                    If String.Equals(f.Name, l_nom, StringComparison.OrdinalIgnoreCase) Then Return fonctionsCommunes.videsinull(f)
                Next
            End If
            Return "%" & l_nom
        Catch ex As Exception
            Log("replace_new_rtf : " & ex.Message)
            Return "%" & l_nom
        Finally
            If rs IsNot Nothing Then rs.Close()
        End Try
    End Function

    ''' <summary>Fills a letter model with the values of the patient (the mail merge of rereplace_rtf_old).</summary>
    Public Sub rereplace_rtf(ByVal namefichier As String, ByVal namefichierd As String, ByVal l_id_dest As Integer, ByVal l_nbr_dest As Integer, ByVal l_type_mail As Integer, ByVal l_ident As Integer, ByVal l_ecran As String)
        rereplace_rtf_old(namefichier, namefichierd, l_id_dest, l_nbr_dest, l_type_mail, l_ident, l_ecran)
    End Sub

    ''' <summary>
    ''' The text with its %marks replaced: %Mois, %Annee, %JourMois by this month, year, day/month;
    ''' %Q_mois, %Q_annee, %Q_jourmois (and any %Q_...) by the value the user types (an empty answer
    ''' gives ""); any other %name by the current patient's value (as in the letters).
    ''' </summary>
    Public Function replace_string(ByVal l_texte As String, ByVal l_ident As Integer) As String
        If l_texte Is Nothing Then Return ""
        Dim resultat As String = l_texte
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(l_texte, "%([A-Za-z_0-9]+)")
            Dim nom As String = m.Groups(1).Value
            Dim valeur As String
            Select Case LCase(nom)
                Case "mois" : valeur = Format(Now, "MM")
                Case "annee" : valeur = Format(Now, "yyyy")
                Case "jourmois" : valeur = Format(Now, "dd/MM")
                Case Else
                    If LCase(nom).StartsWith("q_") Then
                        valeur = InputBox("Valeur de " & Mid(nom, 3) & " :", "Recherche")
                        If valeur = "" Then Return ""
                    Else
                        valeur = replace_new_rtf(nom, 0, 0, 0, If(l_ident <> 0, l_ident, Val(identgene)), "")
                    End If
            End Select
            resultat = resultat.Replace(m.Value, valeur)
        Next
        Return resultat
    End Function

    ''' <summary>The title of the patient of the file (vtitre) from his sex: Mme, M., nothing when undetermined.</summary>
    Public Sub deftitre()
        vtitre = ""
        If Not is_form_load("Form2", False) Then Exit Sub
        If Form2.feminin.Checked Then
            vtitre = "Mme"
        ElseIf Form2.masculin.Checked Then
            vtitre = "M."
        End If
    End Sub

    ''' <summary>The window events the patient screens share (Form3, Form6cor, Form7cou): the wallpaper dropped
    ''' while the user drags a border and remade at the end, the fonts following the size of TLP0, the screen kept
    ''' at the top left when it fills the main window (g_form_max), and a hidden screen moved off by its own
    ''' width, the mark FormClosed_function reads.</summary>
    Public Sub fenetre_ResizeBegin(ByVal l_form As Form)
        enresize = True
        l_form.BackgroundImage = Nothing
    End Sub

    Public Sub fenetre_ResizeEnd(ByVal l_form As Form, ByVal l_tlp As Control)
        If l_form.WindowState = FormWindowState.Minimized Then Exit Sub
        enresize = False
        If l_form.Visible Then ResizeWallpaper(l_form, l_form.Name)
        fenetre_TLP0_Resize(l_form, l_tlp)
    End Sub

    Public Sub fenetre_SizeChanged(ByVal l_form As Form)
        If g_form_max Then
            If l_form.WindowState = FormWindowState.Maximized Then l_form.WindowState = FormWindowState.Normal
        ElseIf Not enresize And l_form.Visible And l_form.WindowState <> FormWindowState.Minimized Then
            MDIForm1.Timer_ResizeWallpaper.Enabled = True
        End If
    End Sub

    Public Sub fenetre_TLP0_Resize(ByVal l_form As Form, ByVal l_tlp As Control)
        If MDIForm1.WindowState = FormWindowState.Minimized Or enresize Then Exit Sub
        If CStr(l_tlp.Tag) <> CStr(l_tlp.Height) & "," & CStr(l_tlp.Width) Then
            l_tlp.Tag = CStr(l_tlp.Height) & "," & CStr(l_tlp.Width)
            Gere_Resize_police(l_form, False)
        End If
    End Sub

    Public Sub fenetre_VisibleChanged(ByVal l_form As Form)
        If Not g_form_max Then Exit Sub
        If l_form.Visible Then
            l_form.Left = 0
            l_form.Top = 0
        Else
            l_form.Left = l_form.Width
        End If
    End Sub

End Module
