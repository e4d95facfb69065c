Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32
Imports Teleservices

Partial Friend Class Form7cou
    Inherits System.Windows.Forms.Form

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Rows of the letters table read by majcombocourrier; each call opens it and closes it at the
    ''' end.
    ''' </summary>
    Dim mydynacourrier As DAO.Recordset
    ''' <summary>
    ''' Title list of vtb_combocourrier. It stays open after a fill, and majcombotextcourrier closes
    ''' it before opening it again.
    ''' </summary>
    Dim mycombotextcourrier As DAO.Recordset
    ''' <summary>
    ''' Table name, "courrier" or "cro", set when the screen loads. It also builds the key column
    ''' name, as in identcourrier or identcro, and is passed to the rights and configuration
    ''' screens.
    ''' </summary>
    Private l_formname As String
    ''' <summary>
    ''' Last title read by majcombotextcourrier. A null title becomes as many spaces as this
    ''' previous value has characters, or an empty string on the first row.
    ''' </summary>
    Dim Ccourrier As String

    ''' <summary>
    ''' Fills Combo2 with the civilities in alphabetical order. An empty table leaves the list
    ''' empty, and any database error goes to gesterr.
    ''' </summary>
    Public Sub loadcombocivi()

        Dim GetTxtCivilite As String
        Dim str_error As Object

        Me.Combo2.Items.Clear()
        On Error GoTo gesterr

        myspe = mydb.OpenRecordset("select * from civilite order by civilite", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        ' EOF and BOF both true means there are no rows, and MoveFirst would fail on an empty
        ' recordset.
        If (myspe.EOF And myspe.BOF) = True Then
            myspe.Close()
            Exit Sub
        End If
        myspe.MoveFirst()
        ' With Option Strict Off this stores the text "True". A null civility on the first row is
        ' therefore added as four spaces (Len("True") = 4), and a later null row gets as many
        ' spaces as the previous entry.
        GetTxtCivilite = True
        Do While Not myspe.EOF

            If Not IsDBNull(myspe.Fields("civilite").Value) Then
                GetTxtCivilite = Trim(myspe.Fields("civilite").Value)
            Else
                GetTxtCivilite = LSet("", Len(GetTxtCivilite))
            End If
            Me.Combo2.Items.Add(GetTxtCivilite)
            myspe.MoveNext()

        Loop
        myspe.Close()

        Exit Sub
gesterr:
        ' The three listed error codes build the message from resources 112 and 113, and every
        ' other error uses 130. The title carries the error description.
        Select Case Err.Number
            Case 3024, 3044, 3051
                g_MSG1 = FlashScreen.ChargerRessource(112, str_error)
                g_MSG2 = FlashScreen.ChargerRessource(113)
                g_MSG1 = g_MSG1 & g_MSG2

            Case Else
                g_MSG1 = FlashScreen.ChargerRessource(130)

        End Select
        g_MSG_titre = FlashScreen.ChargerRessource(110, Err.Description)

        ' 53 is 48 (exclamation) plus 5 (Retry and Cancel). Retry runs the failing statement again
        ' through Resume; any other answer leaves with the list as filled so far.
        DgDef = 53
        Select Case MsgBox(g_MSG1, DgDef, g_MSG_titre)
            Case MsgBoxResult.Retry
                Resume
            Case MsgBoxResult.Cancel
                Exit Sub
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Same steps as loadcombocivi, for the titles in Combo1. The same null-row spacing and the
    ''' same retry dialog apply.
    ''' </summary>
    Public Sub loadcombotitre()

        Dim GetTxtTitre As String
        Dim str_error As Object

        Me.Combo1.Items.Clear()
        On Error GoTo gesterr

        myspe = mydb.OpenRecordset("select * from titre order by titre", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If (myspe.EOF And myspe.BOF) = True Then
            myspe.Close()
            Exit Sub
        End If
        myspe.MoveFirst()
        GetTxtTitre = True
        Do While Not myspe.EOF

            If Not IsDBNull(myspe.Fields("Titre").Value) Then
                GetTxtTitre = Trim(myspe.Fields("Titre").Value)
            Else
                GetTxtTitre = LSet("", Len(GetTxtTitre))
            End If
            Me.Combo1.Items.Add(GetTxtTitre)
            myspe.MoveNext()

        Loop
        myspe.Close()

        Exit Sub
gesterr:
        Select Case Err.Number
            Case 3024, 3044, 3051
                g_MSG1 = FlashScreen.ChargerRessource(112, str_error)
                g_MSG2 = FlashScreen.ChargerRessource(113)
                g_MSG1 = g_MSG1 & g_MSG2

            Case Else
                g_MSG1 = FlashScreen.ChargerRessource(130)

        End Select
        g_MSG_titre = FlashScreen.ChargerRessource(110, Err.Description)

        DgDef = 53
        Select Case MsgBox(g_MSG1, DgDef, g_MSG_titre)
            Case MsgBoxResult.Retry
                Resume
            Case MsgBoxResult.Cancel
                Exit Sub
            Case Else
                Exit Sub
        End Select
    End Sub


    ''' <summary>
    ''' When the form loses focus, the shared varformulaire is set to mark no screen as current.
    ''' </summary>
    Private Sub Form7cou_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        varformulaire = "aucun"

    End Sub

    ''' <summary>
    ''' Counters, menu and size go through FormClosed_function before the form is disposed.
    ''' </summary>
    Private Sub Form7cou_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        FormClosed_function()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Reloads Combocourrier with the letters of the current patient (identgene) whose name starts
    ''' with the text in Text1. identLastCour marks one letter; the default -1 marks none.
    ''' </summary>
    Private Sub majcombocourrier(Optional ByVal identLastCour As Integer = -1)
        Dim trivalue, order, where As String
        Dim mydate, mynom, MyTitre, gettypedoc As String
        Dim refhtml As String
        Dim dident As String
        Dim Item As ListViewItem
        Dim dest, destcro As String
        Dim Identifiant As Integer
        Dim refimage, refpdf, ext As String

        mydate = ""
        mynom = ""
        MyTitre = ""
        gettypedoc = ""
        dident = ""
        Identifiant = 0
        refimage = ""
        refpdf = ""
        ext = ""
        refhtml = ""
        Me.Combocourrier.Items.Clear()
        Cursor.Current = Cursors.WaitCursor

        ' Ribbon12.Tag chooses the order: "1" newest date first, "3" oldest first, "2" names Z to
        ' A, anything else names A to Z. Date ties are broken by the key column in the same
        ' direction. Example: Tag "1" on the cro screen gives " order by date DESC ,identcro
        ' DESC".
        Select Case Ribbon12.Tag

            Case "1" 'décroissant
                order = " order by date DESC ,ident" & Me.l_formname & " DESC"
            Case "3" 'croissant
                order = " order by date ASC ,ident" & Me.l_formname & " ASC"
            Case "2"
                order = " order by nom DESC"
            Case Else 'alpha
                order = " order by nom "
        End Select

        If Me.l_formname = "courrier" Then
            destcro = varpathcou
        Else

            destcro = varpathcro
        End If

        ' Double quotes typed in the search become single quotes, because the query places the
        ' text between double quotes. Chr(42) appends the * wildcard, so typing ab gives nom like
        ' "ab*".
        trivalue = Function_Renamed.replacecaractère(Trim(Me.Text1.Text), Chr(34), Chr(39))

        Msg = "select * from " & Me.l_formname & " where identifiant = " & identgene & " and nom like " & Chr(34) & trivalue & Chr(42) & Chr(34) & order

        mydynacourrier = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' With no row, the list stays empty and errload disables the buttons; the rights call and
        ' the close at jmp still run.
        If mydynacourrier.BOF And mydynacourrier.EOF Then GoTo errload

        mydynacourrier.MoveFirst()

        ' BeginUpdate and EndUpdate hold the redraw until every row is added.
        Me.Combocourrier.BeginUpdate()

        Do While Not mydynacourrier.EOF
            ' Per-row values are reset so that a null file name gives an empty column instead of
            ' the previous row's value.
            dident = ""
            mydate = ""
            mynom = ""
            MyTitre = ""
            Identifiant = 0

            ' supp_saut removes the line breaks from the stored file path, which then goes into
            ' sub-item 1. That is the hidden Fichier column, which the view and duplicate actions
            ' read as the file to use.
            If Not IsDBNull(mydynacourrier.Fields("NomFichier").Value) Then

                dident = Trim(mydynacourrier.Fields("NomFichier").Value)
                dident = Function_Renamed.supp_saut(dident, "")


            End If

            mynom = Trim(mydynacourrier.Fields("nom").Value)

            mydate = dident

            ' The key goes into sub-item 2, which the rename and delete actions read back with
            ' Val.
            MyTitre = mydynacourrier.Fields("ident" & Me.l_formname).Value
            Dim tableImpact As String
            Dim etatDocumentDmp As structures_publiques_dmp.etat_dmp


            ' typeDoc is read inside Try; if the read fails, gettypedoc keeps the value it already
            ' had.
            Try
                gettypedoc = Trim(fonctionsCommunes.videsinull(mydynacourrier.Fields("typeDoc")))
            Catch ex As Exception

            End Try
            Item = Me.Combocourrier.Items.Add(mynom)
            Function_Renamed.chargeIconeListviewItem(fonctionsCommunes.videsinull(mydynacourrier.Fields("NomFichier")), Item, Me)
            ' The table code passed for the DMP state is "10" on Form7cou, "70" on Form8cro and
            ' "30" for any other form name.
            tableImpact = "30"
            If (Me.Name = "Form7cou") Then
                tableImpact = "10"
            End If
            If (Me.Name = "Form8cro") Then
                tableImpact = "70"
            End If
            etatDocumentDmp = DMP.dmpInterface.getEtatDocumentDmp(tableImpact, mydynacourrier.Fields("ident" & Me.l_formname).Value)
            ' A deletion pending in the DMP colours the row light blue; any other state than rien
            ' colours it red.
            If (etatDocumentDmp = structures_publiques_dmp.etat_dmp.suppression_en_attente) Then
                Item.BackColor = Color.LightBlue
            ElseIf (etatDocumentDmp <> structures_publiques_dmp.etat_dmp.rien) Then
                Item.BackColor = Color.Red
            End If
            Item.SubItems.Add(mydate)

            Item.SubItems.Add(MyTitre)

            Try
                Item.SubItems.Add(gettypedoc)
                ' Sub-item 4 holds a status code, and the first matching case wins: "3" deletion
                ' pending, "0" the letter identLastCour, "2" when the DMP as a whole awaits
                ' reading, "1" otherwise. Sub-item 5 is then added empty.
                If (etatDocumentDmp = structures_publiques_dmp.etat_dmp.suppression_en_attente) Then
                    Item.SubItems.Add("3") ' a supprimer dans le dmp
                ElseIf ((mydynacourrier.Fields("ident" & Me.l_formname).Value = identLastCour)) Then
                    Item.SubItems.Add("0")
                ElseIf (DMP.dmp.etatDmp = structures_publiques_dmp.etat_dmp.en_attente_lecture) Then
                    Item.SubItems.Add("2")
                Else
                    Item.SubItems.Add("1")
                End If
                Item.SubItems.Add("")
            Catch ex1 As Exception

            End Try
            mydynacourrier.MoveNext()
        Loop
        Me.Combocourrier.EndUpdate()
        Me.BTvisuancien.Enabled = True
        Me.Command3.Enabled = True
        Me.BTsupprimer.Enabled = True
        Me.Command1.Enabled = True
        Me.Command2.Enabled = True

        ' The list has at least one row here, since an empty result jumped to errload.
        Me.Combocourrier.Items.Item(0).Focused = True

        GoTo jmp
errload:
        Me.BTvisuancien.Enabled = False
        Me.Command1.Enabled = False
        Me.Command2.Enabled = False
        Me.BTsupprimer.Enabled = False

jmp:

        ' This call runs on both paths, after the buttons have been enabled or disabled.
        Call Utilisateurs.active_control_droit(l_formname)

        mydynacourrier.Close()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists the patient fields that can be inserted, adding each one only when its field on Form2
    ''' is not empty. "Titre" is always added, so index 0 always exists for SelectedIndex.
    ''' </summary>
    Private Sub majcomboinfos()

        Me.Comboinfos.Items.Clear()
        If Form2.nom.Text <> "" Then Me.Comboinfos.Items.Add("Nom")
        If Form2.nomjf.Text <> "" Then Me.Comboinfos.Items.Add("Nom de naissance")
        If Form2.Prenom.Text <> "" Then Me.Comboinfos.Items.Add("Prénom")
        If Form2.adresse.Text <> "" Then Me.Comboinfos.Items.Add("Adresse")
        If Form2.CP.Text <> "" Then Me.Comboinfos.Items.Add("Code postal")
        If Form2.ville.Text <> "" Then Me.Comboinfos.Items.Add("Ville")
        If Form2.tel.Text <> "" Then Me.Comboinfos.Items.Add("Téléphone personnel")
        If Form2.telp.Text <> "" Then Me.Comboinfos.Items.Add("Téléphone Professionel")
        If Form2.Combopro.Text <> "" Then Me.Comboinfos.Items.Add("Profession")
        If Form2.secu.Text <> "" Then Me.Comboinfos.Items.Add("N° de sécurité sociale")
        Me.Comboinfos.Items.Add("Titre")
        If Form2.dnaiss.Text <> "" Then Me.Comboinfos.Items.Add("Age")
        ' Consultation is offered only while vopenconsult is not 0.
        If vopenconsult <> 0 Then Me.Comboinfos.Items.Add("Consultation")
        Me.Comboinfos.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Reloads the letter titles of vtb_combocourrier into Combotextcourrier after closing the
    ''' previous recordset. Any error from that close is ignored.
    ''' </summary>
    Private Sub majcombotextcourrier()

        Me.Combotextcourrier.Items.Clear()

        If mycombotextcourrier IsNot Nothing Then
            Try
                mycombotextcourrier.Close()
            Catch exClose As Exception
            End Try
        End If
        mycombotextcourrier = mydb.OpenRecordset(vtb_combocourrier, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' An empty table leaves before SelectedIndex = 0, which needs at least one item.
        If mycombotextcourrier.BOF And mycombotextcourrier.EOF Then Exit Sub
        mycombotextcourrier.MoveFirst()

        Do While Not mycombotextcourrier.EOF
            If Not IsDBNull(mycombotextcourrier.Fields("Texte").Value) Then
                Ccourrier = Trim(mycombotextcourrier.Fields("Texte").Value)
            Else
                Ccourrier = LSet("", Len(Ccourrier))
            End If
            Me.Combotextcourrier.Items.Add(Ccourrier)

            mycombotextcourrier.MoveNext()
        Loop
        Me.Combotextcourrier.SelectedIndex = 0
    End Sub

    Private Sub Label1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label1.Click
        Dim Index As Short = Label1.GetIndex(eventSender)
    End Sub

    Private Sub ladate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ladate.Leave

        ' An empty date field is refilled with today's date, as dd/MM/yyyy.
        If Me.ladate.Text = "" Then Me.ladate.Text = Format(Now, "dd/MM/yyyy")

    End Sub

    ''' <summary>
    ''' Toggles between date descending ("1") and ascending ("3"), and goes to "1" from a name
    ''' order. The list is then reloaded through Text1_TextChanged, which does nothing while
    ''' enresize is set.
    ''' </summary>
    Private Sub Ribbon12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ribbon12.Click


        If Ribbon12.Tag = "1" Then
            Ribbon12.Tag = "3"
        Else
            Ribbon12.Tag = "1"
        End If
        Me.Text1_TextChanged(Me.Text1, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Toggles between names A to Z ("0") and Z to A ("2"), and goes to "0" from a date order; the
    ''' list is then reloaded.
    ''' </summary>
    Private Sub RibbonAB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RibbonAB.Click
        If Ribbon12.Tag = "0" Then
            Ribbon12.Tag = "2"
        Else
            Ribbon12.Tag = "0"
        End If
        Me.Text1_TextChanged(Me.Text1, New System.EventArgs())
    End Sub

    Private Sub SSCommand1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand1.Click

        ' The table name is put in the Tag of Label_nbs before Formconf is shown modally, so that
        ' Formconf can read it.
        Formconf.Label_nbs.Tag = l_formname ' courrier et compte rendu opératoire

        Formconf.ShowDialog()
    End Sub

    Private Sub SSPanelmedtrait_Click()
        combomedtrait.Focus()
    End Sub

    ''' <summary>
    ''' Asks through FormMSG how to start a new letter, then acts on the answer that FormMSG leaves
    ''' in vMSG.
    ''' </summary>
    Private Sub SSCommand5_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand5.Click
        Dim myret As Integer
        Dim titrecro As String
        Dim titre As String

        FormMSG.Show()
        FormMSG.Hide()
        If l_formname = "courrier" Then
            g_MSG3 = "courrier"
        Else

            ' GetPrivateProfileString fills the 255-space buffer with at most 250 characters from
            ' the titrecro key of section cro in the ini file, or with the default title. It
            ' returns the length copied, and Left keeps just those characters.
            titrecro = Space(255)
            myret = GetPrivateProfileString("cro", "titrecro", "Compte rendu opératoire", titrecro, 250, structures_publiques_generales.Filenameini)
            g_MSG3 = Microsoft.VisualBasic.Left(titrecro, myret)
        End If

        g_MSG2 = Function_Renamed.espace(g_MSG3)
        FormMSG.Text = FlashScreen.ChargerRessource(204) & g_MSG2
        FormMSG.SSFrame1.Text = FlashScreen.ChargerRessource(209)
        FormMSG.Option1.Text = FlashScreen.ChargerRessource(210)
        FormMSG.ToolTip1.SetToolTip(FormMSG.Option1, FlashScreen.ChargerRessource(211))
        FormMSG.Option2.Text = Function_Renamed.majfirst(Trim(g_MSG3)) & Function_Renamed.espace(FlashScreen.ChargerRessource(212))
        FormMSG.ToolTip1.SetToolTip(FormMSG.Option2, FlashScreen.ChargerRessource(213, g_MSG3))

        FormMSG.Option3.Text = FlashScreen.ChargerRessource(214)
        FormMSG.ToolTip1.SetToolTip(FormMSG.Option3, FlashScreen.ChargerRessource(215))
        FormMSG.Option4.Text = FlashScreen.ChargerRessource(216)
        FormMSG.ToolTip1.SetToolTip(FormMSG.Option4, FlashScreen.ChargerRessource(217))
        ' loadmodeles shows Grid2 only when it finds models, so the model option is disabled
        ' otherwise.
        If Grid2.Visible = False Then

            FormMSG.Option2.Enabled = False
        End If
        FormMSG.ShowDialog()
        ' vMSG 0 does nothing, 1 uses the default model modcourt.rtf or modcrot.rtf from
        ' varpathmod, 2 the model focused in Grid2, 3 a blank document, and 4 a file chosen on
        ' disk.
        Select Case vMSG
            Case 0

            Case 1
                If l_formname = "courrier" Then
                    titre = Trim(varpathmod & "modcourt.rtf")
                    newmodcourrier(titre)
                Else

                    titre = Trim(varpathmod & "modcrot.rtf")
                    newmodcourrier(titre)
                End If
            Case 2
                Dim I As Integer
                If Grid2.Visible AndAlso Grid2.FocusedItem IsNot Nothing Then
                    I = Grid2.FocusedItem.Index

                    ' Sub-item 1 of a model row holds its full path; the visible text is only the
                    ' file name.
                    titre = Trim(Grid2.Items.Item(I).SubItems(1).Text)
                    newmodcourrier(titre)

                End If
            Case 3
                Dim ResStruct3 As Short = 0
                ' newfilecourt takes its argument ByRef, so a Short variable is passed: 0 for a
                ' blank document, -1 for a file chosen on disk.
                newfilecourt(ResStruct3)
            Case 4
                Dim ResStruct3 As Short = -1

                newfilecourt(ResStruct3)

        End Select
    End Sub

End Class
