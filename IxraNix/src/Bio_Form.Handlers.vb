Partial Class Bio_Form

    ' Records the new prescription.
    Private Sub BTenregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTenregistrer.Click
        saveprecription()
    End Sub

    Private Sub BTfermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

    ' Goes on to the screen the settings name after biology (btsuite, screen 3).
    Private Sub Bt_suite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bt_suite.Click
        actionSuite = True
        load_btsuite_ecran(3)
        actionSuite = False
    End Sub

    ' The right button opens the settings of the "next screen" buttons instead.
    Private Sub Bt_suite_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bt_suite.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then Formparamprop.ShowDialog()
    End Sub

    ' Drops the new prescription being written.
    Private Sub Btannuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btannuler.Click
        FisiPresc.Items.Clear()
        TxtComGen.Text = ""
        RendreBo()
    End Sub

    ' As for the families: the exam type list loads its lines only after the list was dropped down.
    Private Sub CmbExType_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbExType.DropDown
        TLP3_P3.ColumnStyles(0).Width = 1
        TLP3_P3.ColumnStyles(1).Width = TLP3_P3.Width - 1
        vkeycombo = True
        vdowncombo = True
    End Sub

    Private Sub CmbExType_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbExType.DropDownClosed, CmbExType.Leave
        TLP3_P3.ColumnStyles(0).Width = 100
        TLP3_P3.ColumnStyles(1).Width = 17
    End Sub

    ' Entering the list by the keyboard lets a typed choice load its lines too.
    Private Sub CmbExType_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbExType.Enter
        vkeycombo = True
        vdowncombo = True
    End Sub

    Private Sub CmbFamille_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFamille.DropDownClosed, CmbFamille.LostFocus
        TLP3_P2.ColumnStyles(1).Width = 100
        TLP3_P2.ColumnStyles(2).Width = 17
    End Sub

    ' The lines of the family chosen (BioLigneExamenType.id_fam) are offered in FisiPresent.
    Private Sub CmbFamille_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFamille.SelectedIndexChanged
        If Not (vdowncombo And vkeycombo) Or CmbFamille.SelectedIndex < 0 Then Exit Sub
        vdowncombo = False
        Cursor.Current = Cursors.WaitCursor
        FisiPresent.Items.Clear()
        Dim qd As DAO.QueryDef = BioBd.CreateQueryDef("", "PARAMETERS pFam Long; select *, unite_lign_ex_type as unite_lign_ex, min_lign_ex_type as min_lign_ex, max_lign_ex_type as max_lign_ex, comment_lign_ex_type as comment_lign_ex from BioLigneExamenType where BioLigneExamenType.id_fam = pFam order by BioLigneExamenType.libelle_lign_ex_type")
        qd.Parameters("pFam").Value = CLng(CType(CmbFamille.SelectedItem, ValueDescriptionPair).Value)
        BioPs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not BioPs.EOF And Not BioPs.BOF Then RemplirGrilleAvecResultats(BioPs, FisiPresent)
        RendreBo()
        Cursor.Current = Cursors.Default
    End Sub
End Class
