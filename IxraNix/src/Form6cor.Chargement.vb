Option Strict Off
Option Explicit On
Imports System.Drawing.Printing

Partial Friend Class Form6cor
    Inherits System.Windows.Forms.Form

    Public Sub load_Function()
        enresize = True
        varformulaire = Me.Name
        Me.BackColor = MDIForm1.BackColor
        vnewcorres = ""
        ' The panel is moved out of view while the screen is built, and it returns at Top = 0 at
        ' the end.
        TLP0.Top = 1000
        ' This is the same open-screen counter as in the other screens. FormClosed_function
        ' decrements it.
        MDIForm1.Tag = CDbl(MDIForm1.Tag) + 1
        Dim Col0Header, Col1Header, Col2Header As Object
        Dim itemcount As Integer

        Dim nbReprises As Object

        ' Any error in the steps below goes to erreur, which can retry a statement.
        On Error GoTo erreur

        nbReprises = 0
error1:
        If (Me.WindowState <> FormWindowState.Maximized) And g_form_max = False Then
            ' Stored sizes and positions are divided by 15. Here the default for all four values
            ' is 9870, which gives 658 pixels. A stored 0 keeps the designer value.
            itemcount = GetPrivateProfileInt("correspondance", "width", 9870, Filenameini)
            If itemcount <> 0 Then Me.Width = CInt(itemcount / 15)
            itemcount = GetPrivateProfileInt("correspondance", "height", 9870, Filenameini)
            If itemcount <> 0 Then Me.Height = CInt(itemcount / 15)
            itemcount = GetPrivateProfileInt("correspondance", "top", 9870, Filenameini)
            If itemcount <> 0 Then Me.Top = CInt(itemcount / 15)
            itemcount = GetPrivateProfileInt("correspondance", "left", 9870, Filenameini)
            If itemcount <> 0 Then Me.Left = CInt(itemcount / 15)
        End If

        BCOLOR = loadsize(Me, "correspondance")

        TLP0.Dock = DockStyle.Fill

        text1.Text = Format(Now, "dd/MM/yyyy")

        text2.Text = " " & Form2.nom.Text
        text3.Text = " " & Form2.Prenom.Text
        If g_droitINS = False Then
            text2.Text = replace_all(text2.Text, "*")
            text3.Text = replace_all(text3.Text, "*")
        End If

        ' The screen is maximised only after its stored size has been applied.
        If g_form_max Then Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        enresize = False

        ' Both sort choices are kept as text in the Tags. loadlistview1 matches Ribbon12.Tag
        ' against "1", "2" and "3", and any other value sorts by name.
        Ribbon12.Tag = Trim(Str(GetPrivateProfileInt("correspondance", "Triparident", 0, Filenameini)))
        Ribbon12_T.Tag = Trim(Str(GetPrivateProfileInt("correspondance", "Triparident_T", 0, Filenameini)))
        ' Scanning is offered when a scan program is configured or WIA is in use.
        If varscanexe = "" And utiliseWIA = False Then
            Me.Btscan.Enabled = False
        Else
            Me.Btscan.Enabled = True
        End If

        itemcount = GetPrivateProfileInt("correspondance", "sizelist", 3600, Filenameini)

        ' The first column fills the list less 22 pixels. The two zero-width columns hold the file
        ' path or abbreviation (SubItems(1)) and the identifier or folder type (SubItems(2)),
        ' which the handlers read back.
        Col0Header = ListView2.Columns.Add("")
        Col0Header.width = ListView2.Width - 22
        Col1Header = ListView2.Columns.Add("")
        Col1Header.width = 0
        Col2Header = ListView2.Columns.Add("")
        Col2Header.width = 0

        Col0Header = ListView1.Columns.Add("")
        Col0Header.width = ListView1.Width - 22
        Col1Header = ListView1.Columns.Add("")
        Col1Header.width = 0
        Col2Header = ListView1.Columns.Add("")
        Col2Header.width = 0

        itemcount = GetPrivateProfileInt("correspondance", "lw1View", 1, Filenameini)
        ListView1.View = itemcount
        ' The folder list must be filled first, because loadlistview1 filters on the selected
        ' folder.
        loadlistview2()
        loadlistview1()
        TSMI2_Courrier.Visible = True

        ajouterMenusDocument()

        ' From here on, errors are no longer routed to erreur.
        On Error GoTo 0
        Cursor.Current = Cursors.Default
        Utilisateurs.active_control_droit(Me.Name)
        initmenuobjet()
        If Me.WindowState = FormWindowState.Maximized Then SIZING.Gere_Resize_police(Me, False)

        TLP0.Top = 0

        ResizeWallpaper(Me, Me.Name)
        Color_Barre(Me.BackColor, False)

        Exit Sub
' Error 5 reruns the failing statement with Resume. On the 11th consecutive attempt the counter is
' reset and Resume Next skips the statement. Any other error shows its number, source and
' description, closes the screen, and leaves through L1.
erreur:
        Select Case Err.Number
            Case 5
                nbReprises = nbReprises + 1
                If nbReprises > 10 Then
                    nbReprises = 0
                    Resume Next
                End If
                Resume
            Case Else
        End Select
        g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source
        g_MSG1 = Err.Description & vbLf & vbCr & FlashScreen.ChargerRessource(102)
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        Me.Close()
        Resume L1

L1:
    End Sub
    ' The document context menu's entries, the same for both loads: DMP send and status, mail or MSSanté
    ' send as set up, and the document's metadata.
    Private Sub ajouterMenusDocument()
        ' The DMP items are added only when g_DMP is set. The status item starts hidden, and
        ' load_function_patient decides whether it is shown.
        If g_DMP Then
            Me.EnvoyerDocumentDmp.Image = My.Resources.Resources.DMP1
            Me.EnvoyerDocumentDmp.Name = "EnvoyerDocumentDmp"
            Me.EnvoyerDocumentDmp.Size = New System.Drawing.Size(133, 22)
            Me.EnvoyerDocumentDmp.Text = "Envoyer vers le Dmp"
            Me.ContextMenuStrip2.Items.Add(Me.EnvoyerDocumentDmp)

            Me.ModifierStatutDocumentDmp.Image = My.Resources.Resources.DMP2
            Me.ModifierStatutDocumentDmp.Name = "ModifierStatutDocumentDmp"
            Me.ModifierStatutDocumentDmp.Size = New System.Drawing.Size(133, 22)
            Me.ModifierStatutDocumentDmp.Text = "Modifier le statut du Document dans le DMP"
            Me.ContextMenuStrip2.Items.Add(Me.ModifierStatutDocumentDmp)
            ModifierStatutDocumentDmp.Visible = False
        End If
        ' Only one send item is added, for plain mail or MSSanté depending on g_MsSante.
        ' Form6cor_Load wires both to EnvoyerDocumentMail_Click.
        If g_MAIL And g_MsSante = False Then
            Me.EnvoyerDocumentMAIL.Image = My.Resources.Resources.MAIL
            Me.EnvoyerDocumentMAIL.Name = "EnvoyerDocumentMAIL"
            Me.EnvoyerDocumentMAIL.Size = New System.Drawing.Size(133, 22)
            Me.EnvoyerDocumentMAIL.Text = "Envoyer par Mail"
            Me.ContextMenuStrip2.Items.Add(Me.EnvoyerDocumentMAIL)
        End If
        If g_MAIL And g_MsSante Then
            Me.EnvoyerDocumentMSSANTE.Image = My.Resources.Resources.MAIL
            Me.EnvoyerDocumentMSSANTE.Name = "EnvoyerDocumentMSSANTE"
            Me.EnvoyerDocumentMSSANTE.Size = New System.Drawing.Size(133, 22)
            Me.EnvoyerDocumentMSSANTE.Text = "Envoyer par MS Santé"
            Me.ContextMenuStrip2.Items.Add(Me.EnvoyerDocumentMSSANTE)
        End If

        ' The metadata item is always present but hidden. ContextMenuStrip2_Opening shows it for a
        ' document the DMP knows.
        Me.VoirMetadonnees.Image = My.Resources.Resources.loupe2
        Me.VoirMetadonnees.Name = "VoirMetadonnees"
        Me.VoirMetadonnees.Size = New System.Drawing.Size(133, 22)
        Me.VoirMetadonnees.Text = "Voir les Métadonnées du Document"
        Me.ContextMenuStrip2.Items.Add(Me.VoirMetadonnees)
        Me.VoirMetadonnees.Visible = False
    End Sub
    ''' <summary>
    ''' Form6cor_Load uses this loader. Unlike load_Function, it does not fill the lists, because
    ''' load_function_patient does that right after.
    ''' </summary>
    Public Sub load_function_form()
        enresize = True
        varformulaire = Me.Name
        Me.BackColor = MDIForm1.BackColor
        vnewcorres = ""
        TLP0.Top = 1000
        MDIForm1.Tag = CDbl(MDIForm1.Tag) + 1

        Dim Col0Header, Col1Header, Col2Header As Object
        Dim itemcount As Integer
        Dim nbReprises As Object

        nbReprises = 0

error1:
        If (Me.WindowState <> FormWindowState.Maximized) And g_form_max = False Then
            itemcount = GetPrivateProfileInt("correspondance", "width", 9870, Filenameini)
            If itemcount <> 0 Then Me.Width = CInt(itemcount / 15)
            itemcount = GetPrivateProfileInt("correspondance", "height", 9870, Filenameini)
            If itemcount <> 0 Then Me.Height = CInt(itemcount / 15)
            ' Here top and left default to 60 and 90, which place the window at 4 and 6 pixels.
            itemcount = GetPrivateProfileInt("correspondance", "top", 60, Filenameini)
            If itemcount <> 0 Then Me.Top = CInt(itemcount / 15)
            itemcount = GetPrivateProfileInt("correspondance", "left", 90, Filenameini)
            If itemcount <> 0 Then Me.Left = CInt(itemcount / 15)
        End If

        BCOLOR = loadsize(Me, "correspondance")

        ' In full-screen mode the form has no border or window buttons. It fills g_client_W ×
        ' g_client_H at 0,0 while staying in the Normal state.
        If g_form_max Then
            Me.FormBorderStyle = FormBorderStyle.None
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ControlBox = False
            Me.Top = 0 : Me.Left = 0
            Me.Width = g_client_W : Me.Height = g_client_H
            Me.WindowState = FormWindowState.Normal
        End If

        Ribbon12.Tag = Trim(Str(GetPrivateProfileInt("correspondance", "Triparident", 0, Filenameini)))
        Ribbon12_T.Tag = Trim(Str(GetPrivateProfileInt("correspondance", "Triparident_T", 0, Filenameini)))

        If varscanexe = "" And utiliseWIA = False Then
            Me.Btscan.Enabled = False
        Else
            Me.Btscan.Enabled = True
        End If

        itemcount = GetPrivateProfileInt("correspondance", "sizelist", 3600, Filenameini)


        Col0Header = ListView2.Columns.Add("")
        Col0Header.width = ListView2.Width - 22
        Col1Header = ListView2.Columns.Add("")
        Col1Header.width = 0
        Col2Header = ListView2.Columns.Add("")
        Col2Header.width = 0

        Col0Header = ListView1.Columns.Add("")
        Col0Header.width = ListView1.Width - 22
        Col1Header = ListView1.Columns.Add("")
        Col1Header.width = 0
        Col2Header = ListView1.Columns.Add("")
        Col2Header.width = 0

        itemcount = GetPrivateProfileInt("correspondance", "lw1View", 1, Filenameini)
        ' A stored 0 (large icons) keeps the designer's view. Button1's image follows the stored
        ' number, as in Button1_Click.
        If itemcount > 0 Then ListView1.View = itemcount
        Button1.ImageIndex = itemcount

        TSMI2_Courrier.Visible = True

        ajouterMenusDocument()

        enresize = False

        On Error GoTo 0
        Cursor.Current = Cursors.Default
        Utilisateurs.active_control_droit(Me.Name)
        initmenuobjet()
        If Me.WindowState = FormWindowState.Maximized Then SIZING.Gere_Resize_police(Me, False)
        ' Docking to Fill puts the panel back in place after it was moved to Top = 1000 at the
        ' start.
        TLP0.Dock = DockStyle.Fill

        ResizeWallpaper(Me, Me.Name)
        Color_Barre(Me.BackColor, False)
        Exit Sub
erreur:
        Select Case Err.Number
            Case 5
                nbReprises = nbReprises + 1
                If nbReprises > 10 Then
                    nbReprises = 0
                    Resume Next
                End If
                Resume
            Case Else
        End Select
        g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source
        g_MSG1 = Err.Description & vbLf & vbCr & FlashScreen.ChargerRessource(102)
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        Me.Close()
        Resume L1
L1:
    End Sub
    Public Sub load_function_patient()
        ' enresize stops the handlers for ListView2 selection and Text4 changes from reloading the
        ' documents partway through this reload. SuspendLayout defers redrawing until
        ' ResumeLayout.
        enresize = True
        Me.SuspendLayout()
        ' Cleared so that Form6cor_Activated does not reload the same patient again.
        me_hided = False
        text1.Text = Format(Now, "dd/MM/yyyy")
        text2.Text = " " & Form2.nom.Text
        text3.Text = " " & Form2.Prenom.Text
        If g_droitINS = False Then
            text2.Text = replace_all(text2.Text, "*")
            text3.Text = replace_all(text3.Text, "*")
        End If

        ' Text4 is the name filter. Clearing it shows all of the new patient's documents.
        Text4.Text = ""
        Text5.Text = ""

        ' The folders are loaded before the documents, because loadlistview1 reads the selected
        ' folder.
        loadlistview2()
        loadlistview1()

        ' With envoiDMPSansAutorisation at 1 (the default), the DMP items are always shown.
        ' Otherwise they are shown only when the patient's DMP status is true and the
        ' authorisation is not "restreindre".
        If GetPrivateProfileInt("DMP", "envoiDMPSansAutorisation", 1, Filenameini) = 1 Then

            EnvoyerDocumentDmp.Visible = True
            ModifierStatutDocumentDmp.Visible = True

        Else

            If CBool(DMP.dmpInterface.statutDMP.statutDMP) And Not (DMP.dmpInterface.statutDMP.statutAutorisation = DMPLibrary.ServicesDMP.tStatutAutorisation.restreindre) Then

                EnvoyerDocumentDmp.Visible = True
                ModifierStatutDocumentDmp.Visible = True

            Else

                EnvoyerDocumentDmp.Visible = False
                ModifierStatutDocumentDmp.Visible = False

            End If

        End If

        Me.ResumeLayout()
        enresize = False
    End Sub
    Public Sub FormClosed_function()

        ' DoEvents lets the wait cursor and any pending redraw show before the settings are saved.
        Cursor.Current = Cursors.WaitCursor

        System.Windows.Forms.Application.DoEvents()
        Dim valn, A, FF, t, l, w, H, Hauteurref As Integer

        Try
            ' The counter increment in the loaders is undone. A non-numeric Tag is ignored so that
            ' closing goes on.
            MDIForm1.Tag = CDbl(MDIForm1.Tag) - 1
        Catch ex As Exception
        End Try

        ' The screen's menu entry and the "corres" toolbar button become usable again.
        MDIForm1._menuecran_5.Enabled = True
        TSB_Button_enabled(MDIForm1.ToolStrip1, "corres", True)

        If Me.Left <> Me.Width Then
            ' The size is not saved for a minimised window while g_ger_resize is set.
            If Not ((Me.WindowState = FormWindowState.Minimized) And g_ger_resize) Then

                If MDIForm1._menuoption_6.Checked Then
                    appnameini = "correspondance"
                    A = Me.WindowState
                    FF = ColorTranslator.ToOle(Me.BackColor)

                    w = 15 * Me.Width
                    H = 15 * Me.Height
                    t = 15 * Me.Top
                    l = 15 * Me.Left

                    savesize(w, H, t, l, A, FF, appnameini)

                    ' The splitter's position is saved in the same ×15 units as the window size.
                    valn = WritePrivateProfileString("correspondance", "sizelist", Trim(15 * SSPanel1.Left), Filenameini)
                    valn = WritePrivateProfileString("correspondance", "lw1View", Trim(ListView1.View), Filenameini)
                End If
            End If
        End If

        varformulaire = "aucun"
        If g_form_max Then Check_Form2_visible(Me.Name)
    End Sub

    Sub loadlistview1()
        On Error GoTo err_sub
        Dim RecordsetCorrespondance As DAO.Recordset, noms, order, sqll As String
        Dim A, txts, txt2, txt3 As String
        Dim i As Integer, nouveau As String
        Dim FLine As Object, Zz As String
        Dim Opacite As Integer
        Dim Path, NomFichier, identifiant As String
        Dim tempView As Integer

        noms = ""
        order = ""
        sqll = ""
        ListView1.Items.Clear()
        ' Tag 1 sorts by identcorrespondance descending and 3 ascending. Tag 2 sorts by name Z to
        ' A, and anything else sorts by name A to Z.
        Select Case Ribbon12.Tag
            Case "1"
                order = " order by correspondance.identcorrespondance DESC"
            Case "3"
                order = " order by correspondance.identcorrespondance ASC"
            Case "2"
                order = " order by nom DESC"
            Case Else
                order = " order by nom "
        End Select
        BTsupprimer.Enabled = False
        tempView = 0
        ' When vnewcorres is set, the query does not apply the name filter or the exclusion of
        ' type 9999.
        If vnewcorres <> "" Then
            sqll = "select * from correspondance where correspondance.identifiant = " & identgene
            If ListView2.Items.Count > 0 Then sqll = sqll & " and correspondance.type = " & ListView2.Items(tempView).SubItems(2).Text
        Else
            ' Double quotes in the search become single quotes, because the pattern is enclosed in
            ' double quotes. The trailing * makes it a prefix match, so typing "Dup" gives nom
            ' like "Dup*".
            noms = replacecaractère(Trim(Text4.Text), """", "'")
            sqll = "select * from correspondance where correspondance.identifiant = " & identgene & " and (correspondance.type is null or correspondance.type <> 9999) and correspondance.nom like """ & noms & "*"""

            ' The selected folder's type filters the documents, or the first folder's type when
            ' none is selected. The "" of "..Non classées" matches type 0 or null, "*"
            ' ("...Toutes") adds no filter, and any other value matches that type.
            If ListView2.Items.Count > 0 Then
                If ListView2.SelectedItems.Count > 0 Then
                    tempView = ListView2.SelectedItems(0).Index
                Else
                    tempView = 0
                End If
                Select Case ListView2.Items(tempView).SubItems(2).Text()
                    Case ""
                        sqll = sqll & " and ( correspondance.type = 0 or correspondance.type Is Null)"
                    Case "*"
                    Case Else
                        sqll = sqll & " and correspondance.type = " & ListView2.Items(tempView).SubItems(2).Text
                End Select
            End If

        End If

        RecordsetCorrespondance = mydb.OpenRecordset(sqll & order, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' BOF and EOF are both true only when the recordset is empty. In that case the delete
        ' button stays off.
        If Not (RecordsetCorrespondance.BOF And RecordsetCorrespondance.EOF) Then
            RecordsetCorrespondance.MoveFirst()
            ListView1.BeginUpdate()
            Do While RecordsetCorrespondance.EOF = False
                Zz = ""
                Path = ""
                identifiant = ""
                Opacite = 0
                Zz = Trim(RecordsetCorrespondance.Fields("nom").Value)
                If Not IsDBNull(RecordsetCorrespondance.Fields("NomFichier").Value) Then Path = Trim(RecordsetCorrespondance.Fields("NomFichier").Value)
                identifiant = RecordsetCorrespondance.Fields("identcorrespondance").Value
                FLine = ListView1.Items.Add(Zz)

                ' The row's icon is chosen from its file name.
                chargeIconeListviewItem(videsinull(RecordsetCorrespondance.Fields("NomFichier")), FLine, Me)

                ' Subitem 1 holds the path and subitem 2 the identifier, as read by the handlers.
                ' Subitem 3 holds the type.
                FLine.SubItems.add(Path)
                FLine.SubItems.add(identifiant)
                If A = "Kerr" Then FLine.forecolor = Color.Red
                ' In "...Toutes", documents that have no folder (null type or type below 1) are
                ' shown on a pale green background.
                If ListView2.SelectedItems.Count > 0 Then
                    If ListView2.SelectedItems(0).Text = "...Toutes" Then
                        If IsDBNull(RecordsetCorrespondance.Fields("Type").Value) Then
                            FLine.backcolor = System.Drawing.Color.PaleGreen
                        Else
                            If RecordsetCorrespondance.Fields("Type").Value < 1 Then
                                FLine.backcolor = System.Drawing.Color.PaleGreen
                            End If
                        End If
                    End If
                End If
                FLine.SubItems.add(videsinull(RecordsetCorrespondance.Fields("Type")))

                RecordsetCorrespondance.MoveNext()
            Loop
            ListView1.EndUpdate()
            ListView1.Items(0).Focused = True
            BTsupprimer.Enabled = True
        Else
            BTsupprimer.Enabled = False
        End If
        RecordsetCorrespondance.Close()
        Exit Sub
err_sub:
        ' If the recordset was never opened, the method returns. Otherwise Resume Next goes on
        ' after the failing statement, so a bad row does not stop the loop.
        If RecordsetCorrespondance Is Nothing Then Exit Sub
        Resume Next

    End Sub
End Class
