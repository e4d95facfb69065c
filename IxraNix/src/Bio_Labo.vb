' Maintains the laboratory table biolabo through the shared DAO recordset BioRl. Users can view,
' create, edit and delete records here. ShowLabo reopens BioRl sorted by nom_labo and fills
' ListViewLabo in that same order. Selecting a row moves BioRl to the record at the row's index
' and copies its fields into the text boxes, so list order and recordset order must stay in step.
' Typing runs CaModifi to enable the save button, and CmdEnregLabo_Click writes back with Edit or
' AddNew depending on nouveau. Postal code and city lookups go to CP_VILLE through its kcp and
' cbocp flags, and any close rebuilds Bio_Form.CmbLabo from a fresh snapshot.
Imports VB = Microsoft.VisualBasic

Partial Friend Class Bio_Labo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True from CmdNouveau_Click until a save or ShowLabo resets it. It makes the save handler use
    ''' AddNew instead of Edit, and it makes CaModifi check only that a name is present.
    ''' </summary>
    Dim nouveau As Boolean
    ''' <summary>
    ''' True only while Bio_Labo_Load runs. It tells ShowLabo there is no earlier BioRl to close,
    ''' and it stops CmdNouveau_Click from focusing the name box during load.
    ''' </summary>
    Dim first As Boolean

    ''' <summary>
    ''' Each trimmed input is compared with its field on the current record, with videsinull turning
    ''' the field into a comparable string. The first field that differs enables save. In edit mode
    ''' this only ever sets Enabled to True; ModNormal and the list selection handler are what turn
    ''' it back off.
    ''' </summary>
    Private Sub CaModifi()

        'True si la saisie a été modifiée
        'Affecte le CmdEnregLabo.

        If Not nouveau AndAlso (Not BioRl.EOF And Not BioRl.BOF) Then
            If Trim(TxtNomLabo.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("nom_labo")) Then
                CmdEnregLabo.Enabled = True
            ElseIf Trim(TxtRespLabo.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("resp_labo")) Then
                CmdEnregLabo.Enabled = True
            ElseIf Trim(TxtAd1.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("Ad1_labo")) Then
                CmdEnregLabo.Enabled = True
            ElseIf Trim(TxtAd2.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("ad2_labo")) Then
                CmdEnregLabo.Enabled = True
            ElseIf Trim(Acp.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("cp_labo")) Then
                CmdEnregLabo.Enabled = True
            ElseIf Trim(ComboAville.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("ville_labo")) Then
                CmdEnregLabo.Enabled = True
            ElseIf Trim(TxtTel1.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("tel1_labo")) Then
                CmdEnregLabo.Enabled = True
            ElseIf Trim(TxtTel2.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("tel2_labo")) Then
                CmdEnregLabo.Enabled = True
            ElseIf Trim(TxtFax.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("fax_labo")) Then
                CmdEnregLabo.Enabled = True
            ElseIf Trim(TxtEmail.Text) <> Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("email_labo")) Then
                CmdEnregLabo.Enabled = True
            End If
        Else
            ' In new mode, save is enabled only by a non-blank name. For example, "  " trims to ""
            ' and disables the button, while "Labo" enables it.
            CmdEnregLabo.Enabled = (Trim(TxtNomLabo.Text) <> "")
        End If

    End Sub


    ''' <summary>
    ''' Every change to the postal code first updates the save button, then may ask CP_VILLE for the
    ''' matching cities.
    ''' </summary>
    Private Sub Acp_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Acp.TextChanged

        CaModifi()

        'le code suivant permet de gerer la recherche de la ville connaissant le cp

        If Len(Acp.Text) <> 5 Then
            CP_VILLE.rechercher_ville(Acp, ComboAville, varpathcdb)
        Else
            If CP_VILLE.kcp Then CP_VILLE.rechercher_ville(Acp, ComboAville, varpathcdb)
        End If

        ' kcp is cleared after every change, so the next change counts as typed only if
        ' Acp_KeyPress sets the flag again.
        CP_VILLE.kcp = False

    End Sub

    ''' <summary>
    ''' While Form2.SSCommand1.Tag is "recherche", focus is sent straight on to CmdFermer. The field
    ''' still gets the highlight color that every Enter handler here uses; its Leave handler
    ''' restores ListViewLabo's color.
    ''' </summary>
    Private Sub Acp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Acp.Enter
        If Form2.SSCommand1.Tag = "recherche" Then
            CmdFermer.Focus()
        End If
        Acp.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
        CP_VILLE.kcp = False
    End Sub

    ''' <summary>
    ''' A typed double quote (34) is replaced by a single quote (39) before it reaches the box. Any
    ''' key also sets kcp, so Acp_TextChanged treats the coming change as typed.
    ''' </summary>
    Private Sub Acp_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Acp.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 34 Then
            KeyAscii = 39
        End If
        CP_VILLE.kcp = True
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps at most the first 5 characters of the trimmed code. For example, " 750012 " becomes
    ''' "75001". That assignment raises TextChanged again.
    ''' </summary>
    Private Sub Acp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Acp.Leave
        Acp.BackColor = ListViewLabo.BackColor
        If Acp.Text = "" Then Exit Sub
        If Len(Trim(Acp.Text)) > 5 Then Acp.Text = VB.Left(Trim(Acp.Text), 5)
    End Sub

    ''' <summary>
    ''' Cancelling discards the inputs and reloads the list, which also resets nouveau and reopens
    ''' BioRl. It then restores the browse buttons and closes the form, so the close handlers
    ''' refresh Bio_Form's combo.
    ''' </summary>
    Private Sub CmdAnnul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnul.Click

        CleanTxt()
        ShowLabo()
        ModNormal()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Browse state: delete, close and new are available, while cancel and save are off.
    ''' </summary>
    Private Sub ModNormal()

        '   Gestion des boutons d'action en fin de modification ou d'inserton d'enregistrement.

        CmdSupLabo.Enabled = True
        CmdSupLabo.Enabled = True
        CmdAnnul.Enabled = False
        CmdFermer.Enabled = True
        CmdEnregLabo.Enabled = False
        CmdNouveau.Enabled = True

    End Sub

    ''' <summary>
    ''' Edit or new state: only cancel is available. Save stays off until CaModifi finds a change.
    ''' </summary>
    Public Sub ModModif()

        ' Gestion des boutons d'action en mode modification ou nouveau.

        CmdSupLabo.Enabled = False
        CmdSupLabo.Enabled = False
        CmdAnnul.Enabled = True
        CmdFermer.Enabled = False
        CmdEnregLabo.Enabled = False
        CmdNouveau.Enabled = False

    End Sub


    ''' <summary>
    ''' Writes the inputs either to the record BioRl currently points at or to a new record, then
    ''' reloads the list and returns to browse state.
    ''' </summary>
    Private Sub CmdEnregLabo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEnregLabo.Click

        ' Edit branch. BioRl must already be on the record chosen in ListViewLabo, because
        ' ListViewLabo_SelectedIndexChanged positions it by list index. The name is stored as
        ' typed; every other field is trimmed and passed through NulleDonneVide.
        If nouveau = False Then

            BioRl.Edit()

            BioRl.Fields("nom_labo").Value = TxtNomLabo.Text
            BioRl.Fields("resp_labo").Value = Bio_module.NulleDonneVide(Trim(TxtRespLabo.Text))
            BioRl.Fields("Ad1_labo").Value = Bio_module.NulleDonneVide(Trim(TxtAd1.Text))
            BioRl.Fields("ad2_labo").Value = Bio_module.NulleDonneVide(Trim(TxtAd2.Text))
            BioRl.Fields("cp_labo").Value = Bio_module.NulleDonneVide(Trim(Acp.Text))
            BioRl.Fields("ville_labo").Value = Bio_module.NulleDonneVide(Trim(ComboAville.Text))
            BioRl.Fields("tel1_labo").Value = Bio_module.NulleDonneVide(Trim(TxtTel1.Text))
            BioRl.Fields("tel2_labo").Value = Bio_module.NulleDonneVide(Trim(TxtTel2.Text))
            BioRl.Fields("fax_labo").Value = Bio_module.NulleDonneVide(Trim(TxtFax.Text))
            BioRl.Fields("email_labo").Value = Bio_module.NulleDonneVide(Trim(TxtEmail.Text))

            BioRl.Update()

        Else

            ' New records need a name. Without one the save is refused, and the form stays in new
            ' mode with its inputs intact.
            If Trim(TxtNomLabo.Text) = "" Or IsDBNull(TxtNomLabo.Text) Then
                MsgBox("Veuillez donner un nom à ce laboratoire.", MsgBoxStyle.Exclamation, "Attention")
                Exit Sub
            End If

            ' AddNew starts a record that only exists in the table after Update. The creation date
            ' is set only on this branch, so editing a record keeps its original date.
            BioRl.AddNew()

            BioRl.Fields("nom_labo").Value = TxtNomLabo.Text
            BioRl.Fields("resp_labo").Value = Bio_module.NulleDonneVide(Trim(TxtRespLabo.Text))
            BioRl.Fields("Ad1_labo").Value = Bio_module.NulleDonneVide(Trim(TxtAd1.Text))
            BioRl.Fields("ad2_labo").Value = Bio_module.NulleDonneVide(Trim(TxtAd2.Text))
            BioRl.Fields("cp_labo").Value = Bio_module.NulleDonneVide(Trim(Acp.Text))
            BioRl.Fields("ville_labo").Value = Bio_module.NulleDonneVide(Trim(ComboAville.Text))
            BioRl.Fields("tel1_labo").Value = Bio_module.NulleDonneVide(Trim(TxtTel1.Text))
            BioRl.Fields("tel2_labo").Value = Bio_module.NulleDonneVide(Trim(TxtTel2.Text))
            BioRl.Fields("fax_labo").Value = Bio_module.NulleDonneVide(Trim(TxtFax.Text))
            BioRl.Fields("email_labo").Value = Bio_module.NulleDonneVide(Trim(TxtEmail.Text))

            BioRl.Fields("creation_labo").Value = Today
            LblDateCreation.Text = "Date d'enregistrement du laboratoire :"

            BioRl.Update()

            ' Leaving new mode here means a second click on save edits instead of inserting again.
            nouveau = False

        End If

        ' ShowLabo reopens the recordset, so a new or renamed record lands in its sorted place.
        ' Selecting the first row there refills the cleared boxes from a record.
        CleanTxt()
        ShowLabo()

        ModNormal()

        CmdFermer.Focus()

    End Sub

    ''' <summary>
    ''' Rebuilds Bio_Form.CmbLabo from a read-only snapshot sorted by name. Each entry is the
    ''' trimmed name followed by the city in parentheses, for example "LABO A  " and "Lyon" give
    ''' "LABO A ( Lyon )".
    ''' </summary>
    Private Sub CmdFermer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFermer.Click

        BioTs = BioBd.OpenRecordset("select * from biolabo order by biolabo.nom_labo", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

        Bio_Form.CmbLabo.Items.Clear()

        Do While BioTs.EOF = False
            Bio_Form.CmbLabo.Items.Add(Trim(BioTs.Fields("nom_labo").Value) & " ( " & BioTs.Fields("ville_labo").Value & " )")
            BioTs.MoveNext()
        Loop
        BioTs.Close()

        Me.Close()


    End Sub

    ''' <summary>
    ''' Enters new mode: buttons first, then cleared inputs, then a creation label showing today's
    ''' date. nouveau is set last of all.
    ''' </summary>
    Private Sub CmdNouveau_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNouveau.Click

        ModModif()
        CleanTxt()

        LblDateCreation.Text = "Date d'enregistrement du laboratoire : " & Today & "."

        ' During load the name box is not focused; ShowLabo calls this handler when the table is
        ' empty.
        If Not first Then TxtNomLabo.Focus()

        nouveau = True

    End Sub

    ''' <summary>
    ''' Deletion acts on BioRl's current record, which is the record loaded by the last list
    ''' selection. The focused-item test only checks that some row is focused.
    ''' </summary>
    Private Sub CmdSupLabo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSupLabo.Click

        If ListViewLabo.FocusedItem Is Nothing OrElse ListViewLabo.FocusedItem.Index = -1 Then
            MsgBox("selectionner un laobratoire a supprimer dans la liste de droite")
        Else

            BioRl.Delete()
            ' Reloading rebuilds the list so row indexes match the recordset again after the
            ' deletion.
            ShowLabo()

        End If
    End Sub


    ''' <summary>
    ''' City edits update the save button the same way as the other fields.
    ''' </summary>
    Private Sub ComboAville_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboAville.TextChanged

        CaModifi()

    End Sub

    ''' <summary>
    ''' Runs the postal-code lookup only when cbocp was set by opening the drop-down. That filters
    ''' out selection changes made in code, such as those made by CP_VILLE itself.
    ''' </summary>
    Private Sub ComboAville_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboAville.SelectedIndexChanged

        If CP_VILLE.cbocp Then

            ' The flag is cleared before any CP_VILLE call, so selection changes those calls cause
            ' do not run this block again.
            CP_VILLE.cbocp = False
            'le code suivant permet de gerer la recherche du cp connaissant la ville

            If Len(Acp.Text) <> 5 Then CP_VILLE.rechercher_cp(Acp, ComboAville, varpathcdb)

            ' positionner_ville runs after the optional postal-code lookup, whether or not that
            ' lookup happened.
            CP_VILLE.positionner_ville(Acp, ComboAville, varpathcdb)
        End If


    End Sub

    ''' <summary>
    ''' Marks the next selection change as coming from the user's use of the list.
    ''' </summary>
    Private Sub ComboAville_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboAville.DropDown
        CP_VILLE.cbocp = True
    End Sub

    ''' <summary>
    ''' The highlight is applied even to a disabled combo. The city list is filled from the postal
    ''' code only when the combo is enabled and empty.
    ''' </summary>
    Private Sub ComboAville_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboAville.Enter

        ComboAville.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)

        If Not ComboAville.Enabled Then Exit Sub

        If ComboAville.Text = "" Then
            CP_VILLE.rechercher_ville(Acp, ComboAville, varpathcdb)
        End If

    End Sub

    Private Sub ComboAville_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ComboAville.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Each key code goes to CP_VILLE.del_cpville together with both boxes and the database
        ' path.
        CP_VILLE.del_cpville(KeyCode, Acp, ComboAville, varpathcdb)

    End Sub

    ''' <summary>
    ''' Same double-to-single quote replacement as in the postal code box. It does not touch kcp.
    ''' </summary>
    Private Sub ComboAville_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ComboAville.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 34 Then
            KeyAscii = 39
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills a missing postal code from the city whenever the code is not 5 characters, even if the
    ''' combo is disabled. For an enabled combo, the city is then passed through majtext, cut to 50
    ''' characters, and, if not empty, saved as a code/city pair by save_cpville.
    ''' </summary>
    Private Sub ComboAville_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboAville.Leave
        ComboAville.BackColor = ListViewLabo.BackColor
        If Len(Acp.Text) <> 5 Then
            CP_VILLE.rechercher_cp(Acp, ComboAville, varpathcdb)
        End If
        If Not Me.ComboAville.Enabled Then Exit Sub
        Me.ComboAville.Text = majtext(Me.ComboAville.Text)
        If Len(Me.ComboAville.Text) > 50 Then
            Me.ComboAville.Text = VB.Left(Me.ComboAville.Text, 50)
        End If
        If Me.ComboAville.Text = "" Then Exit Sub
        CP_VILLE.save_cpville(Acp, ComboAville, varpathcdb)

    End Sub

    ''' <summary>
    ''' Setup order matters. enresize mutes the resize handlers and first protects ShowLabo, and
    ''' both are set before the list is loaded and cleared only afterwards.
    ''' </summary>
    Private Sub Bio_Labo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        sub_DoubleBuffered()

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' While enresize is True, TLP0_Resize and ListViewLabo_Resize do nothing. This keeps
        ' layout and font scaling from running during setup.
        enresize = True

        ColorZoneSaisie(Me, "biologie", "")

        Me.BackColor = Bio_Form.BackColor
        Me.LblDateCreation.ForeColor = System.Drawing.Color.Red
        loadsizeform(Me, "Bio_Labo")

        first = True

        ' ColHeader is late bound, so Text and width are resolved at run time on the column
        ' header. The starting widths of 180 and 130 are later replaced by the 55/45 split in
        ' ListViewLabo_Resize.
        Dim ColHeader As Object
        ColHeader = ListViewLabo.Columns.Add("")
        ColHeader.Text = "Laboratoire"
        ColHeader.width = 180

        ColHeader = ListViewLabo.Columns.Add("")
        ColHeader.Text = "Ville"
        ColHeader.width = 130

        ' Loading the list selects the first row, which fills the inputs. If the table is empty,
        ' the form switches to new mode instead.
        ShowLabo()

        ModNormal()

        first = False

        enresize = False

        Me.TLP0.Dock = DockStyle.Fill
        Me.TextBox_sizecombo.BackColor = Me.BackColor

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub


    ''' <summary>
    ''' Resets nouveau, closes the previous BioRl except during load, and reopens it as a dynaset
    ''' sorted by nom_labo. Row i of ListViewLabo therefore matches record i.
    ''' </summary>
    Public Sub ShowLabo()

        Dim x As Object
        Dim nomLabo As String
        Dim villeLabo As String

        nomLabo = ""
        villeLabo = ""
        nouveau = False

        ListViewLabo.Items.Clear()

        If Not first Then BioRl.Close()
        BioRl = BioBd.OpenRecordset("select * from biolabo order by nom_labo;", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        ' An empty table sends the form straight into new mode, and the list is left empty.
        If BioRl.EOF And BioRl.BOF Then
            CmdNouveau_Click(CmdNouveau, New System.EventArgs())
            Exit Sub
        Else
            ' Adds one row per record, in recordset order, with name and city trimmed. The loop
            ' leaves BioRl at EOF; the selection handler moves it back.
            Do While BioRl.EOF = False
                BioRl.Edit()
                nomLabo = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("nom_labo")))
                villeLabo = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("ville_labo")))
                x = ListViewLabo.Items.Add(nomLabo)
                x.SubItems.add(villeLabo)
                BioRl.MoveNext()
            Loop
            ListViewLabo.Alignment = System.Windows.Forms.ListViewAlignment.Top
            ' Selecting the first row raises SelectedIndexChanged, which positions BioRl and loads
            ' that record into the inputs.
            ListViewLabo.Items(0).Selected = True

        End If

    End Sub

    ''' <summary>
    ''' Every way of closing the form runs the CmdFermer refresh of Bio_Form.CmbLabo, including
    ''' cancel and the window's close box.
    ''' </summary>
    Private Sub Bio_Labo_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CmdFermer_Click(CmdFermer, New System.EventArgs())
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each assignment raises that control's TextChanged. CaModifi therefore runs once per field,
    ''' and the postal code handler may run a city lookup.
    ''' </summary>
    Private Sub CleanTxt()

        TxtNomLabo.Text = ""
        TxtRespLabo.Text = ""
        TxtAd1.Text = ""
        TxtAd2.Text = ""
        Acp.Text = ""
        ComboAville.Text = ""
        TxtTel1.Text = ""
        TxtTel2.Text = ""
        TxtFax.Text = ""
        TxtEmail.Text = ""

    End Sub

    ''' <summary>
    ''' The text fields share one pattern: TextChanged rechecks the save button, Enter gives the
    ''' active control the highlight color, and Leave restores ListViewLabo's color.
    ''' </summary>
    Private Sub TxtAd1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAd1.TextChanged

        CaModifi()

    End Sub
    Private Sub TxtAd1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAd1.Enter
        Me.ActiveControl.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
    Private Sub TxtAd1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAd1.Leave
        TxtAd1.BackColor = ListViewLabo.BackColor
    End Sub
    Private Sub TxtAd2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAd2.TextChanged

        CaModifi()

    End Sub
    Private Sub TxtAd2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAd2.Enter
        Me.ActiveControl.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
    Private Sub TxtAd2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAd2.Leave
        TxtAd2.BackColor = ListViewLabo.BackColor
    End Sub
    Private Sub TxtEmail_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEmail.TextChanged

        CaModifi()

    End Sub
    Private Sub TxtEmail_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEmail.Enter
        Me.ActiveControl.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
    Private Sub TxtEmail_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEmail.Leave
        TxtEmail.BackColor = ListViewLabo.BackColor
    End Sub
    Private Sub TxtFax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtFax.TextChanged

        CaModifi()

    End Sub
    Private Sub TxtFax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtFax.Enter
        Me.ActiveControl.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
    Private Sub TxtFax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtFax.Leave
        TxtFax.BackColor = ListViewLabo.BackColor
    End Sub
    Private Sub TxtNomLabo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtNomLabo.TextChanged

        CaModifi()

    End Sub
    Private Sub TxtNomLabo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtNomLabo.Enter
        Me.ActiveControl.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
    Private Sub TxtNomLabo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtNomLabo.Leave
        TxtNomLabo.BackColor = ListViewLabo.BackColor
    End Sub
    Private Sub TxtRespLabo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtRespLabo.TextChanged

        CaModifi()

    End Sub
    Private Sub TxtRespLabo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtRespLabo.Enter
        Me.ActiveControl.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
    Private Sub TxtRespLabo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtRespLabo.Leave
        TxtRespLabo.BackColor = ListViewLabo.BackColor
    End Sub
    Private Sub TxtTel1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTel1.TextChanged

        CaModifi()

    End Sub
    Private Sub TxtTel1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTel1.Enter
        Me.ActiveControl.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
    Private Sub TxtTel1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTel1.Leave
        TxtTel1.BackColor = ListViewLabo.BackColor
    End Sub
    Private Sub TxtTel2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTel2.TextChanged

        CaModifi()

    End Sub
    Private Sub TxtTel2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTel2.Enter
        Me.ActiveControl.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub
    Private Sub TxtTel2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTel2.Leave
        TxtTel2.BackColor = ListViewLabo.BackColor
    End Sub
    ''' <summary>
    ''' Maps the chosen row to a record by moving from the first record by the row index. For
    ''' example, the third row (index 2) gives MoveFirst then Move 2. If no row is focused, the
    ''' exception is caught and the first record is used.
    ''' </summary>
    Private Sub ListViewLabo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewLabo.SelectedIndexChanged
        If BioRl.EOF And BioRl.BOF Then Exit Sub
        Dim numl As Integer
        Try
            numl = ListViewLabo.FocusedItem.Index
        Catch ex As Exception
            numl = 0
        End Try
        BioRl.MoveFirst()
        BioRl.Move(numl)

        BioRl.Edit()

        ' The name goes through Trim directly, while the other fields go through videsinull first.
        ' Each assignment fires TextChanged and thus CaModifi.
        TxtNomLabo.Text = Trim(BioRl.Fields("nom_labo").Value)
        TxtRespLabo.Text = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("resp_labo")))
        TxtAd1.Text = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("Ad1_labo")))
        TxtAd2.Text = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("ad2_labo")))
        Acp.Text = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("cp_labo")))
        ComboAville.Text = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("ville_labo")))
        TxtTel1.Text = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("tel1_labo")))
        TxtTel2.Text = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("tel2_labo")))
        TxtFax.Text = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("fax_labo")))
        TxtEmail.Text = Trim(Teleservices.fonctionsCommunes.videsinull(BioRl.Fields("email_labo")))
        LblDateCreation.Text = "Date d'enregistrement du laboratoire : " & BioRl.Fields("creation_labo").Value & "."
        ' Outside new mode, save is switched off again after CaModifi may have turned it on during
        ' the loading above.
        If Not nouveau Then CmdEnregLabo.Enabled = False

    End Sub

    ''' <summary>
    ''' Stores size, position, window state and back color under "Bio_Labo"; loadsizeform reads that
    ''' key back at load.
    ''' </summary>
    Private Sub Bio_Labo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        savesize(Me.Width, Me.Height, Me.Top, Me.Left, Me.WindowState, System.Drawing.ColorTranslator.ToOle(Me.BackColor), "Bio_Labo")
    End Sub

    ''' <summary>
    ''' Font rescaling is skipped if the MDI parent or this form is minimized, or if the form is
    ''' normal while g_form_max is set. The "height,width" text kept in TLP0.Tag makes it run only
    ''' when the size really changes; for example, a Tag of "400,600" and a 400 by 600 panel are
    ''' skipped.
    ''' </summary>
    Private Sub TLP0_Resize(sender As Object, e As EventArgs) Handles TLP0.Resize
        If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub

        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        If Me.WindowState = FormWindowState.Normal And g_form_max = True Then Exit Sub

        If Not enresize Then
            If Me.TLP0.Tag <> Me.TLP0.Height & "," & Me.TLP0.Width Then
                Me.TLP0.Tag = Me.TLP0.Height & "," & Me.TLP0.Width

                Me.TLP0.SuspendLayout()
                Gere_Resize_police(Me, False)
                Me.TLP0.ResumeLayout()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits the list width 55/45 between name and city once the form is visible. For example, a
    ''' width of 400 gives columns of 220 and 180.
    ''' </summary>
    Private Sub ListViewLabo_Resize(sender As Object, e As EventArgs) Handles ListViewLabo.Resize
        If enresize = False Then
            If Me.Visible = True Then
                Me.ListViewLabo.Columns(0).Width = ListViewLabo.Width * 55 / 100
                Me.ListViewLabo.Columns(1).Width = ListViewLabo.Width * 45 / 100
            End If
        End If
    End Sub

    ''' <summary>
    ''' DoubleBuffered is a protected property, so reflection with NonPublic is used to switch it on
    ''' for the form, TLP0, TLP1 and ListViewLabo. This reduces flicker while redrawing.
    ''' </summary>
    Private Sub sub_DoubleBuffered()

        Dim DGTS As Type = Me.GetType()

        Dim pi As Reflection.PropertyInfo = DGTS.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        pi.SetValue(Me, True, Nothing)

        Dim T0 As Type = Me.TLP0.GetType()
        Dim T0pi As Reflection.PropertyInfo = T0.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        T0pi.SetValue(Me.TLP0, True, Nothing)

        Dim TLP1 As Type = Me.TLP1.GetType()
        Dim TLP1pi As Reflection.PropertyInfo = TLP1.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        TLP1pi.SetValue(Me.TLP1, True, Nothing)

        Dim Listviewtype As Type = Me.ListViewLabo.GetType()
        Dim ppi As Reflection.PropertyInfo = Listviewtype.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ppi.SetValue(Me.ListViewLabo, True, Nothing)

    End Sub

    Private Sub Bio_Labo_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub
End Class
