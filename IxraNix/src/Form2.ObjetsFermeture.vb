' Form2 code that fills the object buttons or the object list for the current workstation, runs
' the close sequence, starts a patient search, loads saved search criteria into a grid, handles
' the list and birthplace field events, and fills the allergies combo. l_controlobjet shows up to
' four buttons, or switches to a panel plus Combo3 once a fifth row appears, and rebuilds
' g_ObjetGo on each call. Closing runs in two stages. FormClosing may ask to save or cancel.
' FormClosed then resets the MDI parent's menus and toolbar, closes the other children, and saves
' window geometry and settings before disposing the form. Most handlers test whether TLP0 column 3
' has zero width to tell list mode from record mode.
Option Strict Off
Option Explicit On


Partial Friend Class Form2
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Reads the typeobjet rows with tjs=1 for the "fichedescriptive" screen and the current
    ''' workstation. With fewer than five rows, each row fills one button in order, with nomcour as
    ''' the text and nomexecreate as the image. With five or more, the buttons are hidden and
    ''' Panel3D7 is shown instead. Every row is also added to Combo3.
    ''' </summary>
    Public Sub l_controlobjet()

        Dim mycampos As DAO.Recordset
        Dim n, nbmax1 As Short
        Dim i As Integer
        Dim vtpf As String
        Dim icone As System.Drawing.Icon

        ' i ends up as the length of the longest nomcour, which is later used to pad the panel
        ' caption.
        i = 0
        ' g_ObjetGo is rebuilt on each call as a semicolon-terminated list of the names whose
        ' parametre2 starts with "go", for example "A;C;".
        g_ObjetGo = ""
        vtpf = "fichedescriptive"

        If Combo3.Items.Count > 0 Then
            Combo3.Items.Clear()
        End If

        ' Starts from a fully hidden state, so that when the workstation has no rows, the early
        ' exit leaves no buttons and a collapsed column.
        Panel3D7.Visible = False
        _Command3D6_0.Visible = False
        _Command3D6_0.Enabled = False
        _Command3D6_0.TabStop = False
        _Command3D6_1.Visible = False
        _Command3D6_1.Enabled = False
        _Command3D6_1.TabStop = False
        _Command3D6_2.Visible = False
        _Command3D6_2.Enabled = False
        _Command3D6_2.TabStop = False
        _Command3D6_3.Visible = False
        _Command3D6_3.Enabled = False
        _Command3D6_3.TabStop = False
        TLP0_2_3.ColumnStyles.Item(3).Width = 0

        ' Double quotes inside varposte are doubled so they cannot close the string literal in the
        ' query.
        Msg = "select * from typeobjet where typeobjet.tjs=1 and " & _
                    "  typeobjet.nomecran = """ & Trim(vtpf) & """ and  " & _
                    " typeobjet.poste = """ & Replace(Trim(varposte), """", """""") & """"

        mycampos = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If mycampos.BOF And mycampos.EOF Then
            mycampos.Close()
            Exit Sub
        End If
        nbmax1 = mycampos.RecordCount
        mycampos.MoveFirst()

        Do While Not mycampos.EOF
            n = n + 1
            ' Example with 3 rows: n runs 1 to 3 and fills buttons 0 to 2, and button 3 stays
            ' hidden.
            If n < 5 And nbmax1 < 5 Then
                Select Case n
                    Case 1
                        _Command3D6_0.Visible = True
                        _Command3D6_0.Enabled = True
                        _Command3D6_0.TabStop = True
                        _Command3D6_0.Text = mycampos.Fields("nomcour").Value
                        chargeImageAsync(mycampos.Fields("nomexecreate").Value, _Command3D6_0)

                    Case 2
                        _Command3D6_1.Visible = True
                        _Command3D6_1.Enabled = True
                        _Command3D6_1.TabStop = True
                        _Command3D6_1.Text = mycampos.Fields("nomcour").Value
                        chargeImageAsync(mycampos.Fields("nomexecreate").Value, _Command3D6_1)
                    Case 3
                        _Command3D6_2.Visible = True
                        _Command3D6_2.Enabled = True
                        _Command3D6_2.TabStop = True
                        _Command3D6_2.Text = mycampos.Fields("nomcour").Value
                        chargeImageAsync(mycampos.Fields("nomexecreate").Value, _Command3D6_2)
                    Case 4
                        _Command3D6_3.Visible = True
                        _Command3D6_3.Enabled = True
                        _Command3D6_3.TabStop = True
                        _Command3D6_3.Text = mycampos.Fields("nomcour").Value
                        chargeImageAsync(mycampos.Fields("nomexecreate").Value, _Command3D6_3)
                End Select

            End If


            ' n equals 5 only once, on the fifth row, so the switch to the panel happens a single
            ' time and hides any buttons already shown.
            If n = 5 Then
                _Command3D6_0.Visible = False
                _Command3D6_1.Visible = False
                _Command3D6_2.Visible = False
                _Command3D6_3.Visible = False
                TLP0_2_3.ColumnStyles.Item(3).Width = 95
                Panel3D7.Visible = True
            End If
            ' Combo3 receives every row, whatever the count, so it holds the full list behind the
            ' panel.
            Combo3.Items.Add(mycampos.Fields("nomcour").Value)
            If Len(mycampos.Fields("nomcour").Value) > i Then
                i = Len(mycampos.Fields("nomcour").Value)
            End If
            ' The null check comes first because Strings.Left is applied to the field value only
            ' when it is not DBNull.
            If Not IsDBNull(mycampos.Fields("parametre2").Value) Then
                If Strings.Left(mycampos.Fields("parametre2").Value, 2) = "go" Then g_ObjetGo = g_ObjetGo & mycampos.Fields("nomcour").Value & ";"
            End If
            mycampos.MoveNext()
        Loop

        mycampos.Close()


        ' Centres the panel caption on the longest name. With names up to 20 characters and an
        ' 8-character caption, i becomes 12 and 6 spaces go on each side. An odd difference such
        ' as 7 gives 3.5, which the conversion to Integer rounds to 4.
        If n >= 4 Then
            If Len(Panel3D7.Text) < i Then
                i = i - Len(Panel3D7.Text)
                Panel3D7.Text = Space(i / 2) & Panel3D7.Text & Space(i / 2)
            End If
        End If


    End Sub
    ''' <summary>
    ''' Losing focus disables file menu items 0 and 13 and the "nouveau" and "imprimer" toolbar
    ''' buttons.
    ''' </summary>
    Private Sub Form2_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        MDIForm1._menufichier_0.Enabled = False
        TSB_Button_enabled(MDIForm1.ToolStrip1, "nouveau,imprimer", False)
        MDIForm1._menufichier_13.Enabled = False

    End Sub
    ''' <summary>
    ''' Prompts only when Tag is 1 and file menu item 2 is enabled. Yes saves through
    ''' savefichedescriptive with vexit set, No sets varnosave, and Cancel stops the close. Cancel
    ''' is a local copy, so it is written back to eventArgs before each exit.
    ''' </summary>
    Private Sub Form2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' Any error resumes at the statement after the failing one, so closing goes on.
        On Error GoTo erreur
        Cursor.Current = Cursors.WaitCursor
        maxidf = 0

        If Me.Tag = 1 And MDIForm1._menufichier_2.Enabled Then
            DgDef = MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation
            g_MSG_titre = FlashScreen.ChargerRessource(125)
            g_MSG1 = FlashScreen.ChargerRessource(126)
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
            Select Case Response
                Case MsgBoxResult.Yes 'oui
                    vexit = True
                    savefichedescriptive()
                    varenregistrer = 1
                    Cancel = False

                Case MsgBoxResult.Cancel 'annuler
                    Cancel = True
                    Cursor.Current = Cursors.Default
                    eventArgs.Cancel = Cancel
                    Exit Sub
                Case MsgBoxResult.No 'non
                    varenregistrer = 1
                    varnosave = 1
                    Cancel = False
            End Select

        Else
            Cancel = False
        End If
        eventArgs.Cancel = Cancel
        Exit Sub

erreur:
        Resume Next
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Resets the MDI parent's toolbar and menus and closes every other MDI child except ficheflash
    ''' and fisiform. Unless an early exit applies, it then saves window geometry, savePA state and
    ''' the situation index before disposing the form.
    ''' </summary>
    Private Sub Form2_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim n As Integer
        Dim gauche, cx, cy, Y, X As Integer

        On Error GoTo erreur

        g_order_by = ""
        Timer1.Enabled = False

        MAJ_DDE_AG("")
        If g_lecteur_vital = True Then
            TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale", False)
            MDIForm1._menufichier_7.Enabled = False
            MDIForm1._menufichier_9.Enabled = False

        End If
        TSB_Button_enabled(MDIForm1.ToolStrip1, "nouveau", False)
        TSB_Button_enabled(MDIForm1.ToolStrip1, "dossier,archive", True)
        TSB_Button_enabled(MDIForm1.ToolStrip1, "fermerd,fermere,flash", False)

        MDIForm1._menufichier_0.Enabled = False
        If MDIForm1.ToolStripStatusLabel3.Visible = True Then MDIForm1.ToolStripStatusLabel3.Text = ""
        varformulaire = "aucun"
        Cursor.Current = Cursors.Default
        varEXIT = True

        ' MdiChildren returns an array, so closing forms inside the loop does not disturb the
        ' enumeration.
        For Each frm As Form In MDIForm1.MdiChildren
            If Not (frm.Name = Me.Name Or frm.Name = "ficheflash" Or frm.Name = "fisiform") Then
                frm.Close()
            End If
        Next


        If Not Form8cro Is Nothing Then
            Form8cro = Nothing
        End If
        ' effacement des items des fiches récentes
        MDIForm1._menufichierlist_0.DropDownItems.Clear()
        If Panelepi2.Visible = True Then closepidemiologie()
        enabledbtcoche(False)


        ' MDIForm1.Tag is used as a number and drops by one each time this form closes.
        MDIForm1.Tag = MDIForm1.Tag - 1
        TSB_Button_enabled(MDIForm1.ToolStrip1, "nouveau,imprimer,ouvrir,fermer,fermerd,enregistrer,supprimer,imprimer,consult,bio,ordo,certif,courrier,cro,corres,compta,bio,flash,recherche", False)

        MDIForm1._menufichier_3.Enabled = False
        MDIForm1._menufichier_1.Enabled = True
        MDIForm1._menufichier_13.Enabled = False
        MDIForm1._menuecran_0.Enabled = False
        MDIForm1._menuecran_1.Enabled = False
        MDIForm1._menuecran_2.Enabled = False
        MDIForm1._menuecran_3.Enabled = False
        MDIForm1._menuecran_4.Enabled = False
        MDIForm1._menuecran_5.Enabled = False
        MDIForm1._menuecran_9.Enabled = False
        MDIForm1._menuecran_8.Enabled = False
        MDIForm1._menuecran_11.Enabled = False
        MDIForm1._menuecran_12.Enabled = False

        MDIForm1._menuarchive_0.Enabled = False
        MDIForm1._menuarchive_1.Enabled = False
        MDIForm1._menuarchiveliste_0.Enabled = False
        MDIForm1._menuarchiveliste_1.Enabled = False


        Command3D2.Enabled = True

        MDIForm1._menufichier_0.Enabled = True
        If WindowState = System.Windows.Forms.FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        ' Both early exits skip the geometry save, savePA, the ini write and the Dispose call at
        ' the end.
        If MDIForm1._menuoption_6.Checked = False Or varchive = True Then Exit Sub
        If Me.Left = Me.Width Then Exit Sub
        appnameini = "dossier"
        X = WindowState
        n = System.Drawing.ColorTranslator.ToOle(BackColor)
        ' Pixel sizes are multiplied by 15 to give twips, so a width of 800 is stored as 12000. n
        ' holds BackColor as an OLE colour and X holds WindowState as a number.
        cx = 15 * (Me.Width)
        cy = 15 * (Me.Height)
        Y = 15 * (Me.Top)
        gauche = 15 * (Me.Left)

        ' varchive is always False here because the earlier check exits when it is True. It is
        ' then reset anyway.
        If varchive = False Then savesize(cx, cy, Y, gauche, X, n, appnameini)
        varchive = False


        savePA()

        If g_lienag And situation.Text <> "" Then
            ' Str puts a leading space before non-negative numbers, so index 2 is written as " 2".
            Dim ret As Integer = WritePrivateProfileString("FMagenda", "situation", Str(situation.SelectedIndex), Filenameini)
            g_listeag = False

        End If

        If MDIForm1.Statusbar1.Visible = True Then MDIForm1.ToolStripStatusSexe.Text = ""

        Cursor.Current = Cursors.Default

        Me.Dispose()
        Exit Sub
erreur:
        Resume Next
    End Sub
    ''' <summary>
    ''' Runs a patient search sorted by name, first name and identifier. When recherche, recherche2
    ''' and Labelacoch are all empty, the search term is vnomini. With no results, BTok is disabled
    ''' and focus returns to a search box. Otherwise the first entry ("0") is displayed.
    ''' </summary>
    Public Sub Label7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles label7.Click
        Dim s, s1 As String
        s = ""
        If vnom = "" And recherche2.Text = "" Then vnom = vnomini
        g_requete = False
        g_en_recherche = True
        g_order_by = " order by patient.nom ASC, patient.prenom, patient.identifiant "
        If recherche.Text = "" And recherche2.Text = "" And Labelacoch.Text = "" Then
            s = vnomini

        Else
            s = recherche.Text
        End If
        s1 = ""
        LVVM_loadList(s, s1)


        If ListViewVirtualMode.Items.Count = 0 Then
            ' Focus goes to recherche2 when recherche.Tag is "2" and recherche2 is visible, and to
            ' recherche otherwise.
            If recherche.Tag = "2" And recherche2.Visible = True Then
                recherche2.Focus()


            Else
                recherche.Focus()
            End If
            BTok.Enabled = False
            g_en_recherche = False
        Else
            LVVM_Affiche_Fiche("0")
            If recherche.Tag = "2" And recherche2.Visible = True Then
                If recherche2.Visible Then recherche2.Focus()

            Else
                If recherche.Visible Then recherche.Focus()
            End If
            g_en_recherche = False


        End If
    End Sub
    ''' <summary>
    ''' Loads the stored criteria of the selected search type into Grid2, one line per recherchetype
    ''' row, with the champs, operateur, critere and etoufin columns.
    ''' </summary>
    Private Sub Listrecherchetype_Click(sender As Object, e As EventArgs) Handles Listrecherchetype.Click

        Dim rs As DAO.Recordset
        Dim idRechType As Short
        Dim champ As String = ""
        Dim operateur As String = ""
        Dim valcritere As String = ""
        Dim etoufin As String = ""
        Dim myitem As Object

        If Listrecherchetype.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' The column fractions are about 40%, 19%, 27% and 12% of the grid width, roughly 98% in
        ' total.
        Grid2.Columns(0).Width = Grid2.Width / 2.5
        Grid2.Columns(1).Width = Grid2.Width / 5.2
        Grid2.Columns(2).Width = Grid2.Width / 3.7
        Grid2.Columns(3).Width = Grid2.Width / 8.4

        btsup.Enabled = True
        ' The btnouvelle handler runs before any rows are added, so whatever it resets happens
        ' first.
        btnouvelle.PerformClick()
        idRechType = Listrecherchetype.SelectedIndex

        ' The selected item must be a ValueDescriptionPair whose Value fits in a Short. That value
        ' is used as identrecherche.
        idRechType = CType(Listrecherchetype.SelectedItem, ValueDescriptionPair).Value
        rs = mydb.OpenRecordset("select * from recherchetype where identrecherche=" & idRechType, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        ' When there are no rows, execution jumps to exit_sub, which still closes rs. The empty
        ' grid then disables both save and search.
        If rs.BOF And rs.EOF Then GoTo exit_sub
        idRechType = 0
        While Not rs.EOF
            champ = Trim(rs.Fields("champs").Value)
            operateur = Trim(rs.Fields("operateur").Value)
            valcritere = Trim(rs.Fields("critere").Value)
            etoufin = Trim(rs.Fields("etoufin").Value)

            myitem = Grid2.Items.Add(champ)
            myitem.SubItems.Add(operateur)
            myitem.SubItems.Add(valcritere)
            myitem.SubItems.Add(etoufin)


            rs.MoveNext()
        End While
exit_sub:
        rs.Close()
        critere.Text = ""
        btsave.Tag = "modifier"
        If Grid2.Items.Count < 1 Then
            btsave.Enabled = False
            Btepirechercher.Enabled = False
        Else
            Btepirechercher.Enabled = True
            Grid2.Items(Grid2.Items.Count - 1).Focused = True
        End If

    End Sub
    Private Sub Listrecherchetype_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Listrecherchetype.DoubleClick
        Btepirechercher.PerformClick()
    End Sub
    ''' <summary>
    ''' Any click resets the gauge. A right click stores the vertical offset of the selected item in
    ''' Tag, for example item height 16 at index 3 gives 48.
    ''' </summary>
    Private Sub Listrecherchetype_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Listrecherchetype.MouseDown
        Dim f1 As Single
        gauge1.Value = 0
        gauge1.Refresh()
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then
            f1 = Listrecherchetype.GetItemHeight(0) * Listrecherchetype.SelectedIndex
            Listrecherchetype.Tag = f1
        End If
    End Sub
    ''' <summary>
    ''' In record mode with a non-empty list, the focused item must have a non-empty third column.
    ''' Then Formconf opens modally with SSCommand1 tagged "traitant", followed by minute2(1) and
    ''' Loadlistmedtrait. In list mode, CFTDEsub runs only when the ini option Opt_CFTDE in section
    ''' dossier equals 1.
    ''' </summary>
    Public Sub ListView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView1.DoubleClick

        Dim ic As Integer
        Dim n As Short
        Dim k As Integer

        'Si pas mode Liste (Retour à la Recherche car il n'y a qu'un seul patient dans la liste)
        If (TLP0.ColumnStyles.Item(3).Width = 0) And (ListView1.Items.Count <> 0) Then
            k = ListView1.FocusedItem.Index
            If (ListView1.Items.Item(k).SubItems.Item(2).Text = "") Then Exit Sub
            SSCommand1.Tag = "traitant"
            ' Pending window messages are processed before the modal dialog opens.
            System.Windows.Forms.Application.DoEvents()
            Formconf.ShowDialog()
            n = 1
            k = minute2(n)
            Loadlistmedtrait()
            varformulaire = "dossier"
            ic = 0
        Else
            If GetPrivateProfileInt("dossier", "Opt_CFTDE", 0, Filenameini) = 1 Then
                CFTDEsub()
            End If
        End If

    End Sub
    Private Sub ListView1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView1.Enter
        On Error GoTo erreur
        ' In list mode, focus is sent back to recherche when vzap is 0. Errors are ignored.
        If TLP0.ColumnStyles.Item(3).Width = 0 Then Exit Sub
        If vzap = 0 Then recherche.Focus()
        Exit Sub
erreur:
        Resume Next
    End Sub
    Public Sub ListView1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Select Case KeyCode
            ' Key code 46 is Delete. It removes the focused item and flags the record as changed.
            Case 46
                If ListView1.Items.Count > 0 AndAlso ListView1.FocusedItem IsNot Nothing Then
                    ListView1.Items.RemoveAt(ListView1.FocusedItem.Index)
                    change()
                End If

        End Select
    End Sub
    Private Sub lnaiss_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lnaiss.TextChanged
        change()
    End Sub
    Private Sub lnaiss_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lnaiss.Enter
        ' In list mode this field cannot keep focus, which is redirected to recherche.
        If TLP0.ColumnStyles.Item(3).Width = 0 Then Exit Sub
        recherche.Focus()
    End Sub
    ''' <summary>
    ''' Normalises birthplace input. A double quote becomes an apostrophe, accents are removed, and
    ''' both apostrophe and hyphen then become a space, so a typed quote ends up as a space.
    ''' </summary>
    Private Sub lnaiss_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lnaiss.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 34 Then KeyAscii = 39


        eventArgs.KeyChar = Chr(KeyAscii)
        eventArgs.KeyChar = Teleservices.interface_generale.SupprimeTousLesAccents(eventArgs.KeyChar)
        ' Only a real space key expands abbreviations. For example "st denis" (more than 4
        ' characters) becomes "saint denis" before the space is added. Embedded " st " and " ste "
        ' are expanded too, and the caret moves to the end.
        If eventArgs.KeyChar = " " Then
            If lnaiss.Text.Length > 4 Then
                If Strings.Left(lnaiss.Text, 3) = "st " Then
                    lnaiss.Text = "saint " & Mid(lnaiss.Text, 4)
                ElseIf Strings.Left(lnaiss.Text, 4) = "ste " Then
                    lnaiss.Text = "sainte " & Mid(lnaiss.Text, 5)
                End If
            End If
            lnaiss.Text = lnaiss.Text.Replace(" st ", " saint ")
            lnaiss.Text = lnaiss.Text.Replace(" ste ", " sainte ")
            lnaiss.SelectionStart = lnaiss.Text.Length
            lnaiss.SelectionLength = 0
        Else
            If eventArgs.KeyChar = "-" Then eventArgs.KeyChar = " "
            If eventArgs.KeyChar = "'" Then eventArgs.KeyChar = " "
        End If
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub lnaiss_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lnaiss.Leave
        ' Truncation to 50 characters runs after majtext, so the limit holds on the final text.
        lnaiss.Text = majtext(lnaiss.Text)
        If Len(lnaiss.Text) > 50 Then lnaiss.Text = Strings.Left(lnaiss.Text, 50)
    End Sub
    Private Sub lnaiss_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lnaiss.MouseDown
        ' Dividing by &H100000 maps MouseButtons.Left (&H100000) to 1 and Right (&H200000) to 2.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim couleur As Object

        If TLP0.ColumnStyles.Item(3).Width <> 0 Then Exit Sub
        ' Only in record mode. Pressing the right button sets btd, and MouseUp clears it. Another
        ' press while btd is 1 cycles the text colour through Colorfield and marks a change.
        If Button = 2 Then

            btd = 1
        Else
            If btd = 1 Then
                couleur = ColorTranslator.ToOle(lnaiss.ForeColor)
                lnaiss.ForeColor = ColorTranslator.FromOle(Colorfield(couleur))
                change()
            End If
        End If

    End Sub
    Private Sub lnaiss_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lnaiss.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then
            btd = 0
        End If


    End Sub
    ''' <summary>
    ''' Fills comboallergies from the vtb_comboallerg query through the shared mycomboante recordset
    ''' and then selects the first entry. With no rows, the combo stays empty and nothing is
    ''' selected.
    ''' </summary>
    Private Sub loadcomboallergies()
        Dim ss As String

        comboallergies.Items.Clear()

        Cursor.Current = Cursors.WaitCursor
        mycomboante = mydb.OpenRecordset(vtb_comboallerg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If mycomboante.BOF And mycomboante.EOF Then
            Cursor.Current = Cursors.Default
            mycomboante.Close()
            Exit Sub
        End If

        mycomboante.MoveFirst()
        ss = ""
        Do While Not mycomboante.EOF
            ' A null Texte adds a blank entry as long as the previous one, so after "pollen" the
            ' entry is 6 spaces.
            If Not IsDBNull(mycomboante.Fields("Texte").Value) Then ss = Trim(mycomboante.Fields("Texte").Value) Else ss = LSet("", Len(ss))
            comboallergies.Items.Add(ss)
            mycomboante.MoveNext()
        Loop
        mycomboante.Close()
        comboallergies.SelectedIndex = 0
        Cursor.Current = Cursors.Default

    End Sub
End Class
