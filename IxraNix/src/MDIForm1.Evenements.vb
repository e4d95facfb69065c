' Handles the events of the MDI parent window. These cover the toolbar drop-down buttons that mark
' a patient record or filter the patient list by mark, the File and objects menus, and the resize
' and move handling for wallpaper and font scaling. load_dropdownbutton fills each marking
' drop-down from its comma-separated list and attaches its click handler, so the buttons do
' nothing until it has run. The mark handlers write to the patient table inside a DAO transaction
' and then refresh Form2's list by clicking its label7. Resize and move events drop background
' images while the window changes, and ResizeEnd or a one-shot timer redraws them once the size
' settles.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Media
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.Drawing.Printing
Imports TLSi_AssertionLibrary2.ChatUtil
Imports System.Runtime.CompilerServices

Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports IxraNix.Pyxvital_barecode_PC.SSR
Imports NAudio.Wave
Imports NAudio.Lame
Imports NAudio

Imports System.Text.Json.Serialization
Imports Teleservices
Imports Teleservices.mNonReg
Imports IxraNix.Pyxvital_barecode_PC.SSR.PyxvitalSSR
Imports Teleservices.TeleservicesUtils.TLSi_Process


Partial Friend Class MDIForm1
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer_ResizeWallpaper As System.Windows.Forms.Timer
    Friend WithEvents Timer_size As System.Windows.Forms.Timer

    ''' <summary>
    ''' Last WindowState seen, as an Integer (Normal 0, Minimized 1, Maximized 2). SizeChanged
    ''' compares against it so the wallpaper redraw is queued only when the state really changes,
    ''' not on every pixel of a drag.
    ''' </summary>
    Dim l_W_State As Integer  'stock etat de la fiche, pour savoir si un vrai changement !


    ''' <summary>
    ''' Stores the clicked mark in the current patient's coche field and a timestamp in datecoche.
    ''' The blank item skips all date handling, so it clears the mark and writes an empty date. When
    ''' g_date_coche is on, the user is asked for an appointment date. The prompt is prefilled with
    ''' the current time, or with the focused row's value when column 2 is headed R.D.V.
    ''' </summary>
    Sub btn_DropDownItemClicked_cocher(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)

        Dim l_heuredevisu As String = ""
        Dim l_index As Integer

        If Trim(e.ClickedItem.Text) <> "" Then
            ' When g_date_coche is off, this time-first text, including its double space and
            ' trailing space, is written to datecoche unchanged. Only the prompted value is
            ' reformatted below.
            l_heuredevisu = Now.ToString("HH:mm:ss  dd/MM/yyyy ")
            If g_date_coche <> False Then
                l_heuredevisu = Now.ToString("HH:mm:ss dd/MM/yyyy")
                If Form2.ListViewVirtualMode.Columns(2).Text = "R.D.V" Then
                    l_index = Form2.ListViewVirtualMode.FocusedItem.Index
                    If IsDate(Form2.ListViewVirtualMode.Items(l_index).SubItems(2).Text) Then
                        l_heuredevisu = Convert.ToDateTime(Form2.ListViewVirtualMode.Items(l_index).SubItems(2).Text).ToString("HH:mm:ss dd/MM/yyyy")
                    End If
                End If
                Msg = "Entrez la date et l'heure du rendez-vous dans le format suivant :  hh:mm:ss  dd/mm/yyyy "
                inputMSG_C(Msg, l_heuredevisu, "", False, "Gestion de salle d'attente", "", Nothing)
                ' inputMSG_C returns its answer through v_type_MSG_C.MSG_C_name. An empty answer
                ' means cancel, and nothing is written.
                l_heuredevisu = v_type_MSG_C.MSG_C_name
                If l_heuredevisu = "" Then
                    Exit Sub
                Else
                    If IsDate(l_heuredevisu) = True Then
                        ' A valid entry is rewritten day-first with the time after it, e.g.
                        ' "09:15:00 03/04/2020" becomes "03/04/2020 09:15:00".
                        l_heuredevisu = Convert.ToDateTime(l_heuredevisu).ToString("dd/MM/yyyy HH:mm:ss")
                    Else
                        l_heuredevisu = ""
                        MsgBox("Entrer une date valide.", MsgBoxStyle.Critical, "Attention")
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Embedded double quotes are doubled so the text cannot close the SQL string literal.
        ' identgene is appended as a bare number.
        sqlstr = "update distinctrow patient set coche = """ & Trim(e.ClickedItem.Text).Replace("""", """""") & """, datecoche = """ & l_heuredevisu.Replace("""", """""")
        sqlstr = sqlstr & """ where identifiant=" & Trim(identgene)
        ' If the update fails it is rolled back and rethrown, so the label below never shows a
        ' mark that was not saved.
        DAODBEngine_definst.BeginTrans()
        Try
            mydb.Execute(sqlstr, dbOptions)
            DAODBEngine_definst.CommitTrans()
        Catch
            DAODBEngine_definst.Rollback()
            Throw
        End Try
        If Trim(e.ClickedItem.Text) <> "" Then
            Form2.Labelcoche.Visible = True
            Form2.Labelcoche.Text = Trim(e.ClickedItem.Text)
        Else
            Form2.Labelcoche.Visible = False
            Form2.Labelcoche.Text = ""
        End If
        ' With g_listeag set, the list is not refreshed.
        If g_listeag = True Then Exit Sub
        ' The list is reloaded only while the mark filter indicator is shown, because a new mark
        ' can move this patient into or out of the filtered list.
        If Form2.Picture1.Visible = True Then Form2.label7.PerformClick()
    End Sub


    ''' <summary>
    ''' Filters Form2's patient list by mark. "*" removes the filter and restores column 3's header.
    ''' Any other item shows the filter indicator and empties both search boxes, and when
    ''' g_date_coche is set it also relabels column 3 "R.D.V".
    ''' </summary>
    Sub btn_DropDownItemClicked_fichec(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)

        ' Clicks are ignored while varload is non-zero.
        If varload <> 0 Then Exit Sub

        Select Case e.ClickedItem.Text
            Case "*"
                ' The header that R.D.V replaced, kept in the Tag, comes back with its column.
                If varlistecol3 = "R.D.V" AndAlso CStr(Form2.ListViewVirtualMode.Columns(3).Tag) <> "" Then varlistecol3 = CStr(Form2.ListViewVirtualMode.Columns(3).Tag)
                Form2.ListViewVirtualMode.Columns(3).Text = varlistecol3
                Form2.Picture1.Visible = False
                Form2.Labelacoch.Text = ""
                If Form2.recherche2.Tag = "actif" Then
                    Form2.recherche2.Visible = True
                    Form2.Choix_col_TLP0_4_2(2, 2, 1, 0)
                End If
            Case Else
                ' The current header is saved in the Tag before being overwritten, so "*" can
                ' restore it. It is skipped when the header already reads R.D.V, so a second
                ' filter pick does not lose the saved header.
                If Form2.ListViewVirtualMode.Columns(3).Text <> "R.D.V" Then Form2.ListViewVirtualMode.Columns(3).Tag = Form2.ListViewVirtualMode.Columns(3).Text
                If g_date_coche <> False Then
                    Form2.ListViewVirtualMode.Columns(3).Text = "R.D.V"
                End If
                ' varlistecol3 picks what the list loads for column 3 (R.D.V: the marking dates).
                varlistecol3 = Form2.ListViewVirtualMode.Columns(3).Text
                Form2.Picture1.Visible = True
                Form2.Labelacoch.Text = Trim(e.ClickedItem.Text)
                If Form2.recherche.Text <> "" Then Form2.recherche.Text = ""
                If Form2.recherche2.Text <> "" Then Form2.recherche2.Text = ""
                If Form2.recherche2.Tag = "actif" Then Form2.Choix_col_TLP0_4_2(2, 2, 0, 1)
        End Select
        If g_listeag = True Then Exit Sub
        ' g_index_LVVM is held at -1 while the list reloads and then set to the current record's
        ' identifier.
        g_index_LVVM = -1
        Form2.label7.PerformClick()
        g_index_LVVM = identgene
    End Sub

    ''' <summary>
    ''' Rebuilds the items of the toolbar's drop-down buttons. Each button's Tag must hold at least
    ''' two comma-separated fields, because param(1) is read for every drop-down button. "cocher"
    ''' buttons are filled from varcoche and "fichec" buttons from varlcoche.
    ''' </summary>
    Sub load_dropdownbutton()

        Dim i As Integer
        Dim item As ToolStripItem
        Dim Code_Motif() As String
        Dim param() As String
        Dim buf1 As String
        Dim Motif() As String
        Dim ItemS As Object
        Dim Boutonc As New ToolStripDropDownButton

        buf1 = ""
        For Each item In ToolStrip1.Items
            Select Case item.GetType().ToString
                Case "System.Windows.Forms.ToolStripDropDownButton"
                    param = Split(CStr(item.Tag), ",")
                    Select Case param(1)
                        Case "cocher"
                            Motif = Split(varcoche, ",")
                            Boutonc = CType(item, ToolStripDropDownButton)
                            Boutonc.DropDownItems.Clear()
                            ' The leading blank item is what lets the user clear a mark (see
                            ' btn_DropDownItemClicked_cocher).
                            Boutonc.DropDownItems.Add("")
                            For Each ItemS In Motif
                                ' Empty segments are skipped, e.g. "A,,B," gives items A and B
                                ' only.
                                If ItemS <> "" Then
                                    Boutonc.DropDownItems.Add(ItemS)
                                End If
                            Next
                            ' Removing before adding keeps exactly one handler attached, even when
                            ' this method runs again after the lists change.
                            RemoveHandler Boutonc.DropDownItemClicked, AddressOf btn_DropDownItemClicked_cocher
                            AddHandler Boutonc.DropDownItemClicked, AddressOf btn_DropDownItemClicked_cocher
                            item = Boutonc
                        Case "fichec"
                            Motif = Split(varlcoche, ",")
                            Boutonc = CType(item, ToolStripDropDownButton)
                            Boutonc.DropDownItems.Clear()
                            ' "*" always comes first and means "no filter" in
                            ' btn_DropDownItemClicked_fichec.
                            Boutonc.DropDownItems.Add("*")
                            For Each ItemS In Motif
                                If ItemS <> "" Then
                                    Boutonc.DropDownItems.Add(ItemS)
                                End If
                            Next
                            RemoveHandler Boutonc.DropDownItemClicked, AddressOf btn_DropDownItemClicked_fichec
                            AddHandler Boutonc.DropDownItemClicked, AddressOf btn_DropDownItemClicked_fichec
                            item = Boutonc
                    End Select
            End Select
        Next
    End Sub

    Private Sub ToolStrip1_MouseClick(sender As Object, e As MouseEventArgs)
        g_click = False
    End Sub

    ''' <summary>
    ''' Each item's Tag holds a patient identifier. Choosing one empties both search boxes and drops
    ''' any mark filter, then makes that patient current and reloads Form2's list. Afterwards it
    ''' blanks the "message" key of the [option] section in the ini file and calls griseobjet.
    ''' </summary>
    Private Sub _menufichierlist_0_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles _menufichierlist_0.DropDownItemClicked
        If e.ClickedItem.Tag <> "" Then
            If Form2.recherche.Text <> "" Then Form2.recherche.Text = ""
            If Form2.recherche2.Text <> "" Then Form2.recherche2.Text = ""
            If Form2.Picture1.Visible = True Then
                g_index_LVVM = -1
                Form2.Picture1.Visible = False
                Form2.Labelacoch.Text = ""
            End If
            identgene = e.ClickedItem.Tag
            varchangelist = -1
            identunique = identgene
            Form2.LVVM_loadList("", "")

            WritePrivateProfileString("option", "message", "", Filenameini)

            griseobjet()
        End If
    End Sub

    ''' <summary>
    ''' Sets which File menu entries are usable before the menu opens. Without Form2 loaded, only
    ''' entry 1 can be enabled, and only when no MDI child is open. With Form2 loaded, every list
    ''' entry is first disabled.
    ''' </summary>
    Private Sub _menu_0_Click(sender As Object, e As EventArgs) Handles _menu_0.Click
        Dim i As Integer
        If is_form_load("Form2", False) Then
            _menufichier_1.Enabled = False
            _menufichier_3.Enabled = True
        Else
            _menufichier_1.Enabled = True
            _menufichier_2.Enabled = False
            _menufichier_3.Enabled = False
            _menufichier_11.Enabled = False
            _menufichier_13.Enabled = False
            _menufichier_7.Enabled = False
            _menufichierlist_0.Enabled = False
            If Me.ActiveMdiChild IsNot Nothing Then
                _menufichier_1.Enabled = False
            End If
            Exit Sub
        End If
        'bouton
        For i = 0 To _menufichierlist_0.DropDownItems.Count - 1
            _menufichierlist_0.DropDownItems.Item(i).Enabled = False
        Next
        If ActiveMdiChild.Name = "Form2" Then
            ' List entries stay disabled unless Form2 is active with column 3 of TLP0 visible and
            ' column 0 collapsed, g_listeag is off, and either varformulaire is "dossier" or Form2
            ' is not minimized.
            If Form2.TLP0.ColumnStyles(3).Width = 0 Then Exit Sub
            If Form2.TLP0.ColumnStyles(0).Width > 0 Then Exit Sub
            If g_listeag = False And is_form_load("Form2", False) Then
                _menufichierlist_0.Enabled = True
                If Form2.TLP0.ColumnStyles(3).Width <> 0 Then
                    If varformulaire = "dossier" Or Form2.WindowState <> FormWindowState.Minimized Then
                        For i = 0 To _menufichierlist_0.DropDownItems.Count - 1
                            _menufichierlist_0.DropDownItems.Item(i).Enabled = True
                        Next
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' While resizing, backgrounds are dropped so they are not stretched live. For a maximized
    ''' child, layout is also suspended and is resumed in ResizeEnd.
    ''' </summary>
    Private Sub MDIForm1_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        If WindowState = FormWindowState.Minimized Then Exit Sub

        Dim curMDIChild As Form = Me.ActiveMdiChild
        If Me.Visible Then
            If curMDIChild IsNot Nothing Then
                If curMDIChild.WindowState = FormWindowState.Maximized Then
                    curMDIChild.BackgroundImage = Nothing
                    Me.SuspendLayout()
                    Exit Sub
                End If
                Me.BackgroundImage = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs Mdi_resize_forms when g_form_max is set. If the active child is maximized, it then
    ''' rescales its fonts, redraws its wallpaper and resumes layout. Any exception here is
    ''' swallowed.
    ''' </summary>
    Private Sub MDIForm1_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If WindowState = FormWindowState.Minimized Then Exit Sub

        If g_form_max Then
            Mdi_resize_forms()
        End If

        Try
            Dim curMDIChild As Form = Me.ActiveMdiChild

            If Me.Visible Then
                If Not IsNothing(curMDIChild) Then
                    If curMDIChild.WindowState = FormWindowState.Maximized Then
                        Gere_Resize_police(curMDIChild, False)
                        ResizeWallpaper(curMDIChild, curMDIChild.Name)
                        Me.ResumeLayout()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MDIForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Clears backgrounds as in ResizeBegin. It then pins chatForm to the bottom-right corner, 20
    ''' px above the bottom edge. For a window at (100,50), 1200x800, with a 300x400 chat, that
    ''' gives X = 100+1200-300 = 1000 and Y = 50+800-400-20 = 430. When the child is maximized the
    ''' method exits first and the chat is not moved.
    ''' </summary>
    Private Sub MDIForm1_Move(sender As Object, e As EventArgs) Handles Me.Move
        Dim curMDIChild As Form = Me.ActiveMdiChild

        If Me.Visible Then

            If curMDIChild IsNot Nothing Then
                If curMDIChild.WindowState = FormWindowState.Maximized Then
                    curMDIChild.BackgroundImage = Nothing
                    Exit Sub
                End If
                Me.BackgroundImage = Nothing
            End If

            chatForm.Location = New Point(Me.Location.X + Me.Width - chatForm.Width, Me.Location.Y + Me.Height - chatForm.Height - 20)

        End If
    End Sub

    ''' <summary>
    ''' One-shot: the timer disables itself first, so each enable yields a single redraw. The redraw
    ''' goes to the active child, or to the MDI form itself when no child is open.
    ''' </summary>
    Private Sub Timer_ResizeWallpaper_Tick(sender As Object, e As EventArgs)
        Timer_ResizeWallpaper.Enabled = False
        If WindowState = FormWindowState.Minimized Then Exit Sub
        Dim curMDIChild As Form = Me.ActiveMdiChild
        If Me.Visible Then
            If curMDIChild IsNot Nothing Then
                ResizeWallpaper(curMDIChild, curMDIChild.Name)
            Else
                ResizeWallpaper(Me, "mdiform")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maximizing or restoring from the title bar raises SizeChanged without ResizeBegin and
    ''' ResizeEnd, so both are replayed here when g_form_max is set.
    ''' </summary>
    Private Sub MDIForm1_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        'verif si maxi
        If (g_form_max = True) And (l_W_State = 2 Or Me.WindowState = FormWindowState.Maximized) Then
            MDIForm1_ResizeBegin(Me, New EventArgs)
            MDIForm1_ResizeEnd(Me, New EventArgs)
        End If

        If l_W_State <> Me.WindowState Then
            l_W_State = Me.WindowState
            ' The redraw is deferred to the timer tick so it happens after the new size is laid
            ' out.
            Timer_ResizeWallpaper.Enabled = True 'asincro afficher
        End If
    End Sub

    '************************************************cmd
    Private Sub _menu_5_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles _menu_5.DropDownItemClicked
        If e.ClickedItem.Text = "" Then Exit Sub
        ' Forwards the chosen entry to envoyervers with the active child's name and window handle.
        envoyervers("", e.ClickedItem.Text, Trim(ActiveMdiChild.Name), Val(CStr(ActiveMdiChild.Handle.ToInt32)), "")
    End Sub

    ''' <summary>
    ''' Works with DropDownOpened, which clears the Tag, and DropDownItemClicked, which stores the
    ''' chosen text. The object is launched only if an item was picked before the menu closed. The
    ''' last argument depends on the window: today's date for the record screens, or the Text1 value
    ''' of Form3 or Form4ord.
    ''' </summary>
    Private Sub _menu_3_DropDownClosed(sender As Object, e As EventArgs) Handles _menu_3.DropDownClosed
        Dim nomFenetre As String
        Dim p As String
        Dim pp As String
        Dim l_chaine As String
        Dim pt As String
        Dim typ As String
        Dim sqlstr As String
        Dim mydbtemp As DAO.Database
        Dim rsrecordsettemp As DAO.Recordset
        Dim l_version As String
        Dim l_date As String

        If _menu_3.Tag = "" Then Exit Sub
        nomFenetre = ActiveMdiChild.Name

        Select Case nomFenetre
            Case "fichedescriptive", "Form2", "dossier"
                l_date = Format(Now, "dd/MM/yyyy")
                lanceobjet("", _menu_3.Tag, Trim(ActiveMdiChild.Name), Val(CStr(ActiveMdiChild.Handle.ToInt32)), l_date)
            Case "consultation", "Form3"
                lanceobjet("", _menu_3.Tag, Trim(ActiveMdiChild.Name), Val(CStr(ActiveMdiChild.Handle.ToInt32)), Form3.Text1.Text)
            Case "ordonnance", "Form4ord"
                lanceobjet("", _menu_3.Tag, Trim(ActiveMdiChild.Name), Val(CStr(ActiveMdiChild.Handle.ToInt32)), Form4ord.Text1.Text)
        End Select

    End Sub

    Private Sub _menu_3_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles _menu_3.DropDownItemClicked
        _menu_3.Tag = e.ClickedItem.Text
    End Sub

    ''' <summary>
    ''' Toggles the "tjs" flag of the typeobjet row that matches the clicked name, this workstation
    ''' and the screen type. It then rebuilds the objects menu and the active window's object
    ''' controls.
    ''' </summary>
    Private Sub _menuobjetspara_0_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles _menuobjetspara_0.DropDownItemClicked
        'on charge tous les objets dans le menu deroulant
        Dim Loadtype As String
        Dim nomFenetre As String
        Dim rsrecordset As DAO.Recordset

        ' For a window not listed below, Loadtype stays empty, so the query looks for rows whose
        ' nomecran is empty.
        Loadtype = ""
        If e.ClickedItem.Text = "" Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        nomFenetre = ActiveMdiChild.Name

        Select Case nomFenetre
            Case "Form2", "dossier"
                Loadtype = "fichedescriptive"
            Case "Form3", "consultation"
                Loadtype = "consultation"
            Case "Form4ord", "ordonnance"
                Loadtype = "ordonnance"
        End Select

        Msg = "select * " _
                         & "from typeobjet " _
                         & "where typeobjet.nomcomplet = """ & Trim(e.ClickedItem.Text).Replace("""", """""") & """ and " _
                         & "  typeobjet.poste = """ & Trim(varposte).Replace("""", """""") & """ and " _
                         & "  typeobjet.nomecran = """ & Trim(Loadtype) _
                         & """"


        rsrecordset = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not (rsrecordset.BOF And rsrecordset.EOF) Then
            'maj de la barre de menu
            DAODBEngine_definst.BeginTrans()
            Try
                rsrecordset.Edit()
                ' An item tagged 1 sets tjs to 0; any other sets it to 1.
                rsrecordset.Fields.Item("tjs").Value = If(e.ClickedItem.Tag = 1, 0, 1)
                rsrecordset.Update()
                DAODBEngine_definst.CommitTrans()
            Catch
                DAODBEngine_definst.Rollback()
                ' On failure the recordset is closed here, because the Close at the end is skipped
                ' by the rethrow.
                rsrecordset.Close()
                Throw
            End Try
            initmenuobjet()
            Select Case ActiveMdiChild.Name
                Case "Form2", "dossier"
                    Form2.l_controlobjet()
                Case "Form3", "consultation"
                    controlobjet(ActiveMdiChild.Name)
                Case "Form4ord", "ordonnance"
                    controlobjet(ActiveMdiChild.Name)
            End Select
            Cursor.Current = Cursors.Default
        End If
        rsrecordset.Close()
    End Sub

    ''' <summary>
    ''' On each child switch, rebuilds the objects menu, recolors the bar from the active form and,
    ''' with g_form_max, updates the title. Any exception is swallowed.
    ''' </summary>
    Private Sub MDIForm1_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        Try
            initmenuobjet()
            If Me.ActiveMdiChild IsNot Nothing Then
                If Me.ActiveMdiChild.IsAccessible Then
                    Color_Barre(Form.ActiveForm.BackColor, False)
                Else
                    Color_Barre(Me.ActiveMdiChild.BackColor, False)
                End If
            Else
                If Me.IsAccessible Then
                    Color_Barre(Form.ActiveForm.BackColor, False)
                End If
            End If

            If g_form_max Then
                ' Timer_size is started so the sizing work runs after activation has finished.
                Timer_size.Enabled = True
                Me.Text = g_MDI_titre
                If Not IsNothing(Me.ActiveMdiChild) Then
                    ' E.g. title "App" and child "Patient" give "App - [Patient]". The child is
                    ' moved to the top of the client area.
                    Me.Text = g_MDI_titre & " - [" & Me.ActiveMdiChild.Text & "]"
                    Me.ActiveMdiChild.Top = 0
                End If

            Else
                If Me.ActiveMdiChild IsNot Nothing Then
                    ' Without g_form_max, Form2 is always put back to Normal when it becomes
                    ' active.
                    If Me.ActiveMdiChild.Name = "Form2" Then Me.ActiveMdiChild.WindowState = FormWindowState.Normal
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens a public reporting web page in the default handler. Any error is ignored because of On
    ''' Error Resume Next.
    ''' </summary>
    Private Sub SignalementPharmacovigilanceAfssapsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        On Error Resume Next
        Dim proc As Integer
        proc = ShellExecute(Me.Handle.ToInt32, "open", "https://signalement.social-sante.gouv.fr/psig_ihm_utilisateurs/index.html#/accueil3860", 0, 0, 1)
    End Sub

    Private Sub VersionPapierToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VersionPapierToolStripMenuItem.Click
        ' Opens the public paper-form page in the default browser.
        Process.Start("https://www.formulaires.service-public.fr/gf/cerfa_10011.do")
    End Sub

    Private Sub MentionsLégalesHASToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ImprimerMentionsHASToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimerMentionsHASToolStripMenuItem.Click
        Try
            ' Création d'un objet RichTextBox 
            Dim rtbEditor As New RichTextBox()
            rtbEditor.LoadFile(My.Application.Info.DirectoryPath & "\clientDeCertificationFISI.rtf")
            Dim monRichText As String = rtbEditor.Rtf
            monRichText = monRichText.Replace("%version", My.Application.Info.Version.Major & "." & Format(My.Application.Info.Version.Minor, "00") & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & ".""  du  " & IO.File.GetLastWriteTime(System.Reflection.Assembly.GetExecutingAssembly.Location))
            monRichText = monRichText.Replace("%VersionBCB", S_BCB_Version)
            rtbEditor.Rtf = monRichText
            rtbEditor.SaveFile(My.Application.Info.DirectoryPath & "\clientDeCertificationFinal.rtf")
            Dim monProcessus As New Process
            monProcessus.StartInfo.FileName = My.Application.Info.DirectoryPath & "\clientDeCertificationFinal.rtf"
            monProcessus.StartInfo.Arguments = ""
            monProcessus.EnableRaisingEvents = False
            ' The result of Start is not acted on.
            If monProcessus.Start() = False Then
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub _menu_3_DropDownOpened(sender As Object, e As EventArgs) Handles _menu_3.DropDownOpened
        _menu_3.Tag = ""
    End Sub

    Private Sub Telemaintenance_Click(sender As Object, e As EventArgs)
        ' Starts remote assistance through lancerTeleassistance, with this form passed along.
        lancerTeleassistance("Teamviewer", Me)
    End Sub

End Class
