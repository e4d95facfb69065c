Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' Context menus of the letters screen: the letter titles of vtb_combocourrier (new, change,
''' rename, delete) and the letters of the record (import, view, duplicate, rename, delete).
''' </summary>
Partial Friend Class Form7cou
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Manages the titles of vtb_combocourrier. The current title is read before the menu closes,
    ''' and the title list is reloaded after each of the three actions.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Dim l_ancien As String = Trim(Combotextcourrier.Text)
        Dim l_nouveau As String
        ContextMenuStrip1.Close()
        ' An empty input cancels. The new title is added as a row even if the same text already
        ' exists.
        If e.ClickedItem Is TSMI_Nouveau Then
            l_nouveau = Trim(InputBox("Nouveau titre de courrier :", Me.Text, ""))
            If l_nouveau = "" Then Exit Sub
            Dim rs As DAO.Recordset = mydb.OpenRecordset(vtb_combocourrier, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            rs.AddNew()
            rs.Fields("Texte").Value = l_nouveau
            rs.Update()
            rs.Close()
        ElseIf e.ClickedItem Is TSMI_Modifier Or e.ClickedItem Is TSMI_Renommer Then
            If l_ancien = "" Then Exit Sub
            l_nouveau = Trim(InputBox("Titre de courrier :", Me.Text, l_ancien))
            If l_nouveau = "" Or l_nouveau = l_ancien Then Exit Sub
            Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pNouveau Text ( 255 ), pAncien Text ( 255 ); update " & vtb_combocourrier & " set Texte = pNouveau where Texte = pAncien")
            qdf.Parameters("pNouveau").Value = l_nouveau
            qdf.Parameters("pAncien").Value = l_ancien
            qdf.Execute()
        ElseIf e.ClickedItem Is TSMI_Supprimer Then
            If l_ancien = "" Then Exit Sub
            If MsgBox("Supprimer le titre """ & l_ancien & """ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
            ' Deletes every row holding that title, duplicates included.
            Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pAncien Text ( 255 ); delete from " & vtb_combocourrier & " where Texte = pAncien")
            qdf.Parameters("pAncien").Value = l_ancien
            qdf.Execute()
        Else
            ' Any other item leaves without reloading the list.
            Exit Sub
        End If
        majcombotextcourrier()
    End Sub

    ''' <summary>
    ''' Actions on one letter need a selected item; Importer stays enabled.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        Dim l_choisi As Boolean = Combocourrier.SelectedItems.Count > 0
        TSMI2_Visualiser.Enabled = l_choisi
        TSMI2_Dupliquer.Enabled = l_choisi
        TSMI2_Renommer.Enabled = l_choisi
        TSMI2_Supprimer.Enabled = l_choisi
    End Sub

    Private Sub ContextMenuStrip2_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip2.ItemClicked
        ContextMenuStrip2.Close()
        If e.ClickedItem Is TSMI2_Importer Then
            newfilecourt(-1)
        ElseIf e.ClickedItem Is TSMI2_Visualiser Then
            BTvisuancien_Click(BTvisuancien, EventArgs.Empty)
        ElseIf e.ClickedItem Is TSMI2_Supprimer Then
            BTsupprimer_Click(BTsupprimer, EventArgs.Empty)
        ElseIf e.ClickedItem Is TSMI2_Renommer Then
            If Combocourrier.SelectedItems.Count = 0 Then Exit Sub
            Dim l_item As ListViewItem = Combocourrier.SelectedItems(0)
            Dim l_nom As String = Trim(InputBox("Nouveau nom :", Me.Text, l_item.Text))
            If l_nom = "" Then Exit Sub
            ' The name is cut to 50 characters to fit the pNom parameter. The key comes from
            ' sub-item 2, and Val gives 0 for text that is not a number.
            Dim qdf As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pNom Text ( 50 ), pIdent Long; update " & l_formname & " set nom = pNom where ident" & l_formname & " = pIdent")
            qdf.Parameters("pNom").Value = Microsoft.VisualBasic.Left(l_nom, 50)
            qdf.Parameters("pIdent").Value = Val(l_item.SubItems(2).Text)
            qdf.Execute()
            majcombocourrier()
        ElseIf e.ClickedItem Is TSMI2_Dupliquer Then
            ' The copy is a new letter of the record, made from the file of the letter chosen.
            If Combocourrier.SelectedItems.Count = 0 Then Exit Sub
            Dim l_source As String = Combocourrier.SelectedItems(0).SubItems(1).Text
            If Not File.Exists(l_source) Then Exit Sub
            ' DragDrop_ajout_ds_table returns the path of the new letter, or an empty string to
            ' stop. The file is copied, overwriting any existing one, only when that path differs
            ' from the source.
            Dim l_dest As String = DragDrop_ajout_ds_table(l_source, l_formname, Combocourrier.SelectedItems(0).Text, True, True)
            If l_dest = "" Then Exit Sub
            If l_dest <> l_source Then File.Copy(l_source, l_dest, True)
            majcombocourrier()
        End If
    End Sub

End Class
