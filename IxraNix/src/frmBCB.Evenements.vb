' Event handlers of frmBCB that no file held: the posology tree, the periods and comment boxes of
' the entry, the free line of the prescription and the layout of the search list.
Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form

    ''' <summary>A posology chosen in the tree is shown in the entry zone.</summary>
    Private Sub RarboPoso_Click(sender As Object, e As EventArgs) Handles RarboPoso.Click
        Dim noeud As TreeNode = RarboPoso.GetNodeAt(RarboPoso.PointToClient(Control.MousePosition))
        If noeud Is Nothing Then noeud = RarboPoso.SelectedNode
        If noeud Is Nothing Then Exit Sub
        RarboPoso.SelectedNode = noeud
        R_AfficherPosologie(CShort(noeud.Index))
    End Sub

    ''' <summary>The periods and the comment change the decoded posology.</summary>
    Private Sub Checkperiode_CheckedChanged(sender As Object, e As EventArgs) Handles Checkperiode1.CheckedChanged, Checkperiode2.CheckedChanged, Checkperiode3.CheckedChanged, RCCommentaire.CheckedChanged
        If Not R_LoadOk Then Exit Sub
        R_AfficherPosoDecodee(False)
    End Sub

    ''' <summary>A free (manual) line: its text is asked and added to the prescription.</summary>
    Private Sub ObtnLibre_Click(sender As Object, e As EventArgs) Handles ObtnLibre.Click
        Dim texte As String = Trim(InputBox("Texte de la ligne libre :", S_BCB.S_BCB_TITRE))
        If texte = "" Then Exit Sub
        Dim n As Integer = UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
        If BCB_Ordonnance.BCB_LigneOrdonnance(n).Libelle <> "" Or BCB_Ordonnance.BCB_LigneOrdonnance(n).PosoReference.Code_CIP <> "" Then
            n += 1
            ReDim Preserve BCB_Ordonnance.BCB_LigneOrdonnance(n)
        End If
        BCB_Ordonnance.BCB_LigneOrdonnance(n).Libelle = texte
        BCB_Ordonnance.BCB_LigneOrdonnance(n).dateDebut = Today
        O_ChargerListe(True)
    End Sub

    Private Sub RlblProduit_TextChanged(sender As Object, e As EventArgs) Handles RlblProduit.TextChanged
        R_ActiverSaisie(RlblProduit.Text <> "")
    End Sub

    Private Sub RtbRech_GotFocus(sender As Object, e As EventArgs) Handles RtbRech.GotFocus
        RtbRech.SelectAll()
    End Sub

    ''' <summary>The columns of the search list share its width: the label takes what is left.</summary>
    Private Sub Rliste_Resize(sender As Object, e As EventArgs) Handles Rliste.Resize
        If Rliste.Columns.Count < 2 Then Exit Sub
        Dim autres As Integer = 0
        For i As Integer = 0 To Rliste.Columns.Count - 1
            If i <> 1 And Rliste.Columns(i).Visible Then autres += Rliste.Columns(i).Width
        Next
        Rliste.Columns(1).Width = Math.Max(100, Rliste.ClientSize.Width - autres - 4)
    End Sub

    ''' <summary>A drop-down list opens at least as wide as its text.</summary>
    Private Sub Rcb_Resize(sender As Object, e As EventArgs) Handles RcbTriParPrix.Resize, _Rcb_1.Resize, _Rcb_2.Resize, _Rcb_5.Resize
        Dim c As ComboBox = TryCast(sender, ComboBox)
        If c IsNot Nothing Then c.DropDownWidth = Math.Max(c.Width, 150)
    End Sub

End Class
