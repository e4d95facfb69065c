Option Strict Off
Option Explicit On

''' <summary>
''' Saved multi-criteria searches of the patient screen (table recherchetype: one row per
''' criterion, the first row's identifiant being the search's identrecherche): save, run,
''' rename and delete, from the buttons and from the context menu of the list of searches.
''' </summary>
Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>Writes one criterion line of Grid2 into the row rs.</summary>
    Private Sub ecrire_critere(ByVal rs As DAO.Recordset, ByVal l_ligne As ListViewItem, ByVal l_titre As String)
        rs.Fields("Titre").Value = Microsoft.VisualBasic.Left(l_titre, 50)
        rs.Fields("champs").Value = l_ligne.SubItems(0).Text
        rs.Fields("operateur").Value = l_ligne.SubItems(1).Text
        rs.Fields("critere").Value = l_ligne.SubItems(2).Text
        rs.Fields("etoufin").Value = l_ligne.SubItems(3).Text
    End Sub

    ''' <summary>
    ''' Saves the criteria of Grid2: over the search chosen in the list when it was loaded from
    ''' there, else as a new search whose title is asked.
    ''' </summary>
    Private Sub btsave_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles btsave.Click, Enregistrer_RT.Click
        Dim rs As DAO.Recordset
        Dim l_id As Integer = 0
        Dim l_titre As String
        If Grid2.Items.Count = 0 Then Exit Sub
        If CStr(btsave.Tag) = "modifier" And Listrecherchetype.SelectedIndex >= 0 Then
            Dim l_vd As ValueDescriptionPair = CType(Listrecherchetype.SelectedItem, ValueDescriptionPair)
            l_id = Val(l_vd.Value)
            l_titre = l_vd.Description
        Else
            l_titre = Trim(InputBox("Titre de la recherche :", Me.Text, Trim(Text3.Text)))
            If l_titre = "" Then Exit Sub
        End If
        If l_id = 0 Then
            rs = mydb.OpenRecordset(vtb_recherchetype, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            rs.AddNew()
            ecrire_critere(rs, Grid2.Items(0), l_titre)
            rs.Update()
            rs.Close()
            rs = mydb.OpenRecordset("select max(identifiant) as dernier from " & vtb_recherchetype, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            l_id = Val(videsinull(rs.Fields("dernier")))
            rs.Close()
            Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pId Long; update " & vtb_recherchetype & " set identrecherche = pId where identifiant = pId")
            qd.Parameters("pId").Value = CLng(l_id)
            qd.Execute()
        Else
            Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pId Long; delete from " & vtb_recherchetype & " where identrecherche = pId and identifiant <> pId")
            qd.Parameters("pId").Value = CLng(l_id)
            qd.Execute()
            qd = mydb.CreateQueryDef("", "PARAMETERS pId Long; select * from " & vtb_recherchetype & " where identifiant = pId")
            qd.Parameters("pId").Value = CLng(l_id)
            rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not rs.EOF Then
                rs.Edit()
                ecrire_critere(rs, Grid2.Items(0), l_titre)
                rs.Update()
            End If
            rs.Close()
        End If
        rs = mydb.OpenRecordset(vtb_recherchetype, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        For i As Integer = 1 To Grid2.Items.Count - 1
            rs.AddNew()
            ecrire_critere(rs, Grid2.Items(i), l_titre)
            rs.Fields("identrecherche").Value = l_id
            rs.Update()
        Next
        rs.Close()
        btsave.Tag = "modifier"
        btsave.Enabled = False
        loadrecherchetype("")
    End Sub

    ''' <summary>Runs the search chosen in the list.</summary>
    Private Sub Envoi_RT_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Envoi_RT.Click
        If Listrecherchetype.SelectedIndex < 0 Then Exit Sub
        Btepirechercher.PerformClick()
    End Sub

    Private Sub Supprimer_RT_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Supprimer_RT.Click
        btsup_Click(btsup, EventArgs.Empty)
    End Sub

    ''' <summary>Renames the search chosen: a box opens over its line; Enter saves.</summary>
    Private Sub Renommer_RT_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Renommer_RT.Click
        If Listrecherchetype.SelectedIndex < 0 Then Exit Sub
        Dim l_pos As Point = Me.PointToClient(Listrecherchetype.PointToScreen(Listrecherchetype.GetItemRectangle(Listrecherchetype.SelectedIndex).Location))
        text_renommer.Left = l_pos.X
        text_renommer.Top = l_pos.Y
        text_renommer.Width = Listrecherchetype.ClientSize.Width
        text_renommer.Text = Listrecherchetype.Text
        text_renommer.Tag = Listrecherchetype.Text
        text_renommer.Enabled = True
        text_renommer.Visible = True
        text_renommer.BringToFront()
        text_renommer.Focus()
    End Sub

    Private Sub ContextMenuRechType_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuRechType.Opening
        Dim l_choisi As Boolean = Listrecherchetype.SelectedIndex >= 0
        Envoi_RT.Enabled = l_choisi
        Renommer_RT.Enabled = l_choisi
        Supprimer_RT.Enabled = l_choisi
        Enregistrer_RT.Enabled = Grid2.Items.Count > 0
    End Sub

End Class
