Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' Members and handlers of the received-documents screen that stood nowhere: the list of
''' document folders (vtb_correstype), the opening, activation and closing of the screen, the
''' import of files (button, drag and drop), viewing, deleting, sorting and searching.
''' </summary>
Partial Friend Class Form6cor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Folders of documents: "...Toutes" (every folder, type "*"), "..Non classées" (no folder),
    ''' then one line per row of vtb_correstype (nom, abreviation, Identifiant).
    ''' </summary>
    Sub loadlistview2()
        Dim rs As DAO.Recordset
        Dim itm As ListViewItem
        ' The selected position is remembered so that the same line is selected again after the
        ' rebuild.
        Dim l_ancien As Integer = 0
        If ListView2.SelectedItems.Count > 0 Then l_ancien = ListView2.SelectedItems(0).Index
        ListView2.Items.Clear()
        ' The two fixed lines come first. "...Toutes" has type "*" and "..Non classées" has an
        ' empty type, and loadlistview1 and type_choisi both depend on these values.
        itm = ListView2.Items.Add("...Toutes")
        itm.SubItems.Add("")
        itm.SubItems.Add("*")
        itm = ListView2.Items.Add("..Non classées")
        itm.SubItems.Add("")
        itm.SubItems.Add("")
        ' A snapshot is enough here, because the rows are only read.
        rs = mydb.OpenRecordset("select * from " & vtb_correstype & " order by nom", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            itm = ListView2.Items.Add(Trim(videsinull(rs.Fields("nom"))))
            itm.SubItems.Add(videsinull(rs.Fields("abreviation")))
            itm.SubItems.Add(Trim(CStr(rs.Fields("Identifiant").Value)))
            rs.MoveNext()
        Loop
        rs.Close()
        ' If the list shrank below the old position, the first line ("...Toutes") is selected
        ' instead. For example, position 5 with only 4 lines becomes 0.
        If l_ancien >= ListView2.Items.Count Then l_ancien = 0
        ' Selecting a line raises ListView2_SelectedIndexChanged, which reloads the documents
        ' unless enresize is set.
        ListView2.Items(l_ancien).Selected = True
        ListView2.Items(l_ancien).Focused = True
    End Sub

    Private Sub Form6cor_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The plain-mail and MSSanté items share one handler. ajouterMenusDocument adds only one
        ' of the two.
        AddHandler EnvoyerDocumentMAIL.Click, AddressOf EnvoyerDocumentMail_Click
        AddHandler EnvoyerDocumentMSSANTE.Click, AddressOf EnvoyerDocumentMail_Click
        ' The form is set up first, then load_function_patient fills the folders and documents for
        ' the current patient.
        load_function_form()
        load_function_patient()
        chargee = True
    End Sub

    Public Sub Form6cor_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        varformulaire = Me.Name
        If enresize Then Exit Sub
        ' A hidden screen, or one showing a surname different from Form2's, is reloaded. Both
        ' sides are trimmed, so the leading space does not matter.
        If me_hided Or Trim(text2.Text) <> Trim(" " & Form2.nom.Text) Then load_function_patient()
    End Sub

    Private Sub Form6cor_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' When varEXIT is set, the close is allowed to go through.
        If varEXIT Then Exit Sub
        ' Like the other patient screens, closing hides the form so the next patient reuses it.
        e.Cancel = True
        enresize = True
        RAZ_function()
        ' Marks the screen for a reload by Form6cor_Activated.
        me_hided = True
        Me.Hide()
        activerDossierApresFermeture()
        ' No longer loaded for gereform1, which shows it again.
        chargee = False
        enresize = False
        ' The settings are saved here as well, since FormClosed does not run when the close is
        ' cancelled.
        FormClosed_function()
    End Sub

    Private Sub Form6cor_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' This runs only for a real close, that is, when varEXIT let FormClosing through.
        chargee = False
        FormClosed_function()
    End Sub

    Private Sub BTfermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

    Private Sub Bt_suite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_suite.Click
        ' actionSuite is True only for the duration of the load_btsuite_ecran(8) call.
        actionSuite = True
        load_btsuite_ecran(8)
        actionSuite = False
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView2.SelectedIndexChanged
        If enresize Then Exit Sub
        ' A selection change also raises this event with no item selected, and that event is
        ' ignored.
        If ListView2.SelectedItems.Count = 0 Then Exit Sub
        loadlistview1()
    End Sub

    Private Sub Text4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text4.TextChanged
        If enresize Then Exit Sub
        ' The list is filtered on each keystroke. The event is ignored while load_function_patient
        ' clears the field.
        loadlistview1()
    End Sub

    Private Sub Command3D3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3D3.Click
        ' Clearing the field raises Text4_TextChanged, which reloads the full list.
        Text4.Text = ""
    End Sub

    Private Sub Btactualiser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btactualiser.Click
        loadlistview2()
        loadlistview1()
    End Sub

    ''' <summary>Sorts by date (1 newest first, 3 oldest first) or by name (0 A-Z, 2 Z-A).</summary>
    Private Sub Ribbon12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ribbon12.Click
        ' This toggles between 1 and 3. From a name sort (0 or 2), the first click gives 1. The
        ' choice is saved under Triparident.
        Ribbon12.Tag = IIf(CStr(Ribbon12.Tag) = "1", "3", "1")
        WritePrivateProfileString("correspondance", "Triparident", CStr(Ribbon12.Tag), Filenameini)
        loadlistview1()
    End Sub

    Private Sub RibbonAB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonAB.Click
        ' This toggles between 0 and 2. From an identifier sort (1 or 3), the first click gives 0.
        Ribbon12.Tag = IIf(CStr(Ribbon12.Tag) = "0", "2", "0")
        WritePrivateProfileString("correspondance", "Triparident", CStr(Ribbon12.Tag), Filenameini)
        loadlistview1()
    End Sub

    ''' <summary>The folder list sorted by name, A-Z or Z-A.</summary>
    Private Sub RibbonAB_T_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RibbonAB_T.Click, Ribbon12_T.Click
        ' Only the on-screen order changes, and the fixed lines are sorted with the others. The
        ' order is not saved.
        ListView2.Sorting = IIf(ListView2.Sorting = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        ListView2.Sort()
    End Sub

    ''' <summary>The folders are edited in Dialog, then reloaded.</summary>
    Private Sub Btconsultype_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btconsultype.Click
        ' The dialog is modal, so the folders are reloaded once it closes.
        Dialog.ShowDialog()
        loadlistview2()
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        If e.ClickedItem Is ConfigurerLesDossiersToolStripMenuItem Then Btconsultype_Click(Btconsultype, EventArgs.Empty)
    End Sub

    ''' <summary>Type of the folder chosen, "0" for none and for "all".</summary>
    Private Function type_choisi() As Integer
        If ListView2.SelectedItems.Count = 0 Then Return 0
        ' Val turns "*" and "" into 0, so both fixed lines give 0. Any other line gives its folder
        ' identifier.
        Return Val(ListView2.SelectedItems(0).SubItems(2).Text)
    End Function

    ''' <summary>Files the document l_file in the patient's record, in the chosen folder.</summary>
    Private Sub importer_fichier(ByVal l_file As String)
        Dim l_dest As String
        ' A path that no longer exists is skipped without a message.
        If Not File.Exists(l_file) Then Exit Sub
        ' The document goes into the "correspondance" table, named after the file without its
        ' extension and placed in the selected folder. The list is not reloaded here, so callers
        ' reload once after all files.
        l_dest = DragDrop_ajout_ds_table(l_file, "correspondance", Path.GetFileNameWithoutExtension(l_file), True, True, type_choisi())
        ' The file is copied only when a destination was returned and it is a different path,
        ' overwriting any file already there.
        If l_dest <> "" And l_dest <> l_file Then File.Copy(l_file, l_dest, True)
    End Sub

    Private Sub Btimporter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btimporter.Click, TSMI2_Importer.Click
        ' Several files can be imported at once. Using disposes the dialog even on the early exit.
        Using l_dlg As New OpenFileDialog
            l_dlg.Title = "Importer un document"
            l_dlg.Multiselect = True
            If l_dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            For Each l_file As String In l_dlg.FileNames
                importer_fichier(l_file)
            Next
        End Using
        loadlistview1()
    End Sub

    Private Sub ListView1_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragOver, ListView2.DragOver
        ' Files from outside can be dropped on either list. A row dragged from ListView1 is
        ' accepted only over the folder list, as a move.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        ElseIf sender Is ListView2 AndAlso e.Data.GetDataPresent(GetType(ListViewItem)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragDrop
        ' A row dropped back on the document list carries no file and is ignored.
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Exit Sub
        For Each l_file As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
            importer_fichier(l_file)
        Next
        loadlistview1()
    End Sub

    ''' <summary>Files dropped on a folder go into that folder.</summary>
    Private Sub ListView2_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView2.DragDrop
        ' The drop point arrives in screen coordinates and is converted to list coordinates to
        ' find the folder under it.
        Dim l_item As ListViewItem = ListView2.GetItemAt(ListView2.PointToClient(New Point(e.X, e.Y)).X, ListView2.PointToClient(New Point(e.X, e.Y)).Y)
        If e.Data.GetDataPresent(GetType(ListViewItem)) Then
            ' A document of the list dropped on a folder is classified in it.
            If l_item Is Nothing OrElse l_item.SubItems(2).Text = "*" Then Exit Sub
            classer_document(CType(e.Data.GetData(GetType(ListViewItem)), ListViewItem), Val(l_item.SubItems(2).Text))
            Exit Sub
        End If
        ' Selecting the target folder makes type_choisi return its type, so the files are imported
        ' into it.
        If l_item IsNot Nothing Then l_item.Selected = True
        ListView1_DragDrop(sender, e)
    End Sub

    ''' <summary>Dragging a document starts its classification into a folder.</summary>
    Private Sub ListView1_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles ListView1.ItemDrag
        ' The ListViewItem itself is the drag data. ListView2 recognises it through
        ' GetType(ListViewItem).
        ListView1.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    ''' <summary>Puts the document l_doc in the folder l_type (0: no folder).</summary>
    Private Sub classer_document(ByVal l_doc As ListViewItem, ByVal l_type As Integer)
        ' The type and identifier are passed as parameters. The identifier comes from the row's
        ' hidden second column.
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pType Long, pIdent Long; update correspondance set type = pType where identcorrespondance = pIdent")
        qdf.Parameters("pType").Value = l_type
        qdf.Parameters("pIdent").Value = Val(l_doc.SubItems(2).Text)
        qdf.Execute()
        loadlistview1()
    End Sub

    ''' <summary>"Envoyer par Mail" / "Envoyer par MS Santé": the document chosen sent with its file to the address
    ''' given in the MSSanté recipient's window.</summary>
    Private Sub EnvoyerDocumentMail_Click(ByVal sender As Object, ByVal e As EventArgs)
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim l_doc As ListViewItem = ListView1.SelectedItems(0)
        ' A Nothing result means no recipient was chosen, and nothing is sent.
        Dim dest = destinataireMsSante.recupererDestinataireMsSante("", False, "")
        If dest Is Nothing Then Exit Sub
        ' The file path, document name and row identifier come from the row. The document type
        ' passed is correspondance.
        envoyerDocument(l_doc.SubItems(1).Text, l_doc.Text, dest.destinataire, Teleservices.typeDocumentDMP.correspondance, CInt(Val(l_doc.SubItems(2).Text)))
    End Sub

    ''' <summary>The "classify in" menu lists the folders.</summary>
    Private Sub ContextMenuStrip2_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        ' The submenu is rebuilt on each opening, so it follows the current folders. "...Toutes"
        ' is left out, and each entry's Tag holds the folder type (0 for "..Non classées").
        TSMI2_Classer.DropDownItems.Clear()
        For Each l_dossier As ListViewItem In ListView2.Items
            If l_dossier.SubItems(2).Text <> "*" Then
                Dim l_menu As ToolStripItem = TSMI2_Classer.DropDownItems.Add(l_dossier.Text)
                l_menu.Tag = Val(l_dossier.SubItems(2).Text)
            End If
        Next
        ' The menu does not open unless a document is selected.
        e.Cancel = (ListView1.SelectedItems.Count = 0)
        ' The DMP metadata are offered for a document sent to the DMP.
        If g_DMP And Not e.Cancel Then VoirMetadonnees.Visible = DMP.dmpInterface.getEtatDocumentDmp(CStr(CInt(Teleservices.typeDocumentDMP.correspondance)), CStr(Val(ListView1.SelectedItems(0).SubItems(2).Text))) <> Teleservices.structures_publiques_dmp.etat_dmp.NonPresent
    End Sub

    ''' <summary>
    ''' The DMP items of the document menu: the chosen document sent to the patient's DMP (the DMP send screen, where
    ''' its type is chosen), the status of the one sent changed, or the metadata of its DMP entry shown.
    ''' </summary>
    Private Sub ContextMenuStrip2_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip2.ItemClicked
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' The other menu items have their own handlers, and this handler ignores them.
        If Not (e.ClickedItem Is EnvoyerDocumentDmp Or e.ClickedItem Is ModifierStatutDocumentDmp Or e.ClickedItem Is VoirMetadonnees) Then Exit Sub
        ' The menu is closed before any DMP window or message appears.
        ContextMenuStrip2.Close()
        Dim l_doc As ListViewItem = ListView1.SelectedItems(0)
        Dim l_id As String = CStr(Val(l_doc.SubItems(2).Text))
        Dim l_table As String = CStr(CInt(Teleservices.typeDocumentDMP.correspondance))
        ' The patient is selected in the DMP first. If that fails, nothing else is done.
        If Not DMP.dmpInterface.selectionnerPatientDMP(identgene, False) Then Exit Sub
        If e.ClickedItem Is EnvoyerDocumentDmp Then
            DMP.dmpInterface.envoyerDocumentDMP(l_doc.Text, l_doc.SubItems(1).Text, l_table, l_id, "")
        ElseIf e.ClickedItem Is ModifierStatutDocumentDmp Then
            DMP.dmpInterface.modifierStatutDocumentDMP(l_doc.Text, l_table, l_id)
        Else
            Dim l_meta As String = DMP.dmpInterface.getMetadonneesDocumentDmp(l_table, l_id)
            ' An empty metadata result is shown as "not on the patient's DMP".
            MsgBox(IIf(l_meta = "", "Ce document n'est pas sur le DMP du patient.", l_meta), MsgBoxStyle.Information, "Métadonnées du document dans le DMP")
        End If
    End Sub

    Private Sub TSMI2_Classer_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles TSMI2_Classer.DropDownItemClicked
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' The Tag was stored as a number in ContextMenuStrip2_Opening and is converted back here.
        classer_document(ListView1.SelectedItems(0), CInt(e.ClickedItem.Tag))
    End Sub

    ''' <summary>Renames the document chosen.</summary>
    Private Sub TSMI2_Renommer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSMI2_Renommer.Click
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' InputBox returns "" on Cancel, and an empty or blank name leaves the document unchanged.
        Dim l_nom As String = Trim(InputBox("Nouveau nom du document :", Me.Text, ListView1.SelectedItems(0).Text))
        If l_nom = "" Then Exit Sub
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pNom Text ( 100 ), pIdent Long; update correspondance set nom = pNom where identcorrespondance = pIdent")
        ' The name is cut to 100 characters to fit the Text (100) parameter.
        qdf.Parameters("pNom").Value = Microsoft.VisualBasic.Left(l_nom, 100)
        qdf.Parameters("pIdent").Value = Val(ListView1.SelectedItems(0).SubItems(2).Text)
        qdf.Execute()
        loadlistview1()
    End Sub

    ''' <summary>Writes a new document: an empty text filed in the chosen folder and opened.</summary>
    Private Sub btsaisie_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btsaisie.Click
        ' The timestamp, to the second, in the temporary name keeps two new documents apart.
        Dim l_source As String = Path.Combine(Path.GetTempPath(), "document " & Format(Now, "yyyyMMdd HHmmss") & ".rtf")
        ' This is a minimal RTF file with an Arial font at \fs20, which is 10 points since RTF
        ' sizes are in half-points.
        File.WriteAllText(l_source, "{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs20 \par}")
        Dim l_dest As String = DragDrop_ajout_ds_table(l_source, "correspondance", "Document du " & Format(Now, "dd/MM/yyyy"), True, True, type_choisi())
        If l_dest = "" Then Exit Sub
        If l_dest <> l_source Then File.Copy(l_source, l_dest, True)
        ' The list is reloaded before the new document is opened, so its row is already there.
        loadlistview1()
        executefichier("", l_dest, Me.Handle.ToInt32)
    End Sub

    Private Sub Text4_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text4.KeyPress
        ' A typed double quote is turned into a single quote, like the replacement in
        ' loadlistview1.
        If e.KeyChar = Chr(34) Then e.KeyChar = Chr(39)
    End Sub

    ' SSPanel1 is the splitter between the folders and the documents.
    Private l_split_x As Integer = -1

    Private Sub SSPanel1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles SSPanel1.MouseDown
        ' Records where the splitter was grabbed. A value of -1 means no drag is in progress.
        If e.Button = MouseButtons.Left Then l_split_x = e.X
    End Sub

    Private Sub SSPanel1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles SSPanel1.MouseMove
        If l_split_x < 0 Then Exit Sub
        ' The folder column follows the mouse's movement from the grab point. For example, a width
        ' of 200 grabbed at x = 3 and moved to x = 13 gives 210.
        Dim l_largeur As Integer = TableLayoutPanel1_2_1.Width + e.X - l_split_x
        ' The folder column is kept at least 60 pixels wide, and at least 100 pixels are left for
        ' the rest.
        If l_largeur < 60 Or l_largeur > TableLayoutPanel1_2.Width - 100 Then Exit Sub
        ' The folder column takes a fixed width, and column 2 takes all the remaining space.
        TableLayoutPanel1_2.ColumnStyles(0).SizeType = SizeType.Absolute
        TableLayoutPanel1_2.ColumnStyles(0).Width = l_largeur
        TableLayoutPanel1_2.ColumnStyles(2).SizeType = SizeType.Percent
        TableLayoutPanel1_2.ColumnStyles(2).Width = 100
    End Sub

    Private Sub SSPanel1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles SSPanel1.MouseUp
        l_split_x = -1
    End Sub

    ''' <summary>Opens the chosen document with its program.</summary>
    Private Sub BTVisualiser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTVisualiser.Click, ListView1.DoubleClick, TSMI2_Visualiser.Click
        ' The same handler serves the button, a double-click and the menu item. A missing file is
        ' reported instead of being opened.
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim l_file As String = ListView1.SelectedItems(0).SubItems(1).Text
        If Not File.Exists(l_file) Then
            MsgBox("Le fichier est introuvable :" & vbCrLf & l_file, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        executefichier("", l_file, Me.Handle.ToInt32)
    End Sub

    Private Sub BTsupprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTsupprimer.Click, TSMI2_Supprimer.Click
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim l_item As ListViewItem = ListView1.SelectedItems(0)
        ' The default button is No, so pressing Enter does not delete. Only the table row is
        ' deleted.
        If MsgBox("Supprimer le document """ & l_item.Text & """ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; delete from correspondance where identcorrespondance = pIdent")
        qdf.Parameters("pIdent").Value = Val(l_item.SubItems(2).Text)
        qdf.Execute()
        loadlistview1()
    End Sub

    ''' <summary>Scans with the program named in [exe] scanexe.</summary>
    Private Sub Btscan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btscan.Click
        ' Only an external scan program is launched here. With WIA alone, the button does nothing.
        If varscanexe <> "" Then executefichier(varscanexe, "", Me.Handle.ToInt32)
    End Sub

    ''' <summary>Cycles the display of the document list (large icons, details, small icons, list).</summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' The view cycles through 0 to 3 (large icons, details, small icons, list). From Tile (4),
        ' (4 + 1) Mod 4 gives 1, which is details.
        Dim l_vue As Integer = (CInt(ListView1.View) + 1) Mod 4
        ListView1.View = l_vue
        Button1.ImageIndex = l_vue
    End Sub

End Class
