' Event handlers of Form4ord that no file held: choosing a drug, a posology or a type
' prescription with the mouse, the interactions check, the posology assistant, and the drop-down
' layout of the three lists (the combo takes the whole row while it is open, as
' Comboordonnance_DropDown does, and gets its width back when it closes).
Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    ''' <summary>The combo of a row takes the row while its list is open.</summary>
    Private Sub OuvrirListe(ByVal tlp As TableLayoutPanel)
        tlp.ColumnStyles(1).Width = 1
        tlp.ColumnStyles(2).Width = tlp.Width - tlp.ColumnStyles(0).Width
        vdowncombo = -1
        vkeycombo = -1
    End Sub

    Private Sub FermerListe(ByVal tlp As TableLayoutPanel)
        tlp.ColumnStyles(1).Width = 100
        tlp.ColumnStyles(2).Width = 17
    End Sub

    ''' <summary>A drug picked with the mouse is added as Enter adds it.</summary>
    Private Sub Comboordonnance_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Comboordonnance.SelectedIndexChanged
        If (vdowncombo And vkeycombo) And Comboordonnance.SelectedIndex >= 0 Then
            vdowncombo = 0
            Comboordonnance_KeyDown(Comboordonnance, New KeyEventArgs(Keys.Enter))
        End If
        vkeycombo = True
    End Sub

    Private Sub Comboordonnance_DropDownClosed(sender As Object, e As EventArgs) Handles Comboordonnance.DropDownClosed
        FermerListe(TLP_Combo_presc)
    End Sub

    Private Sub comboposologie_DropDown(sender As Object, e As EventArgs) Handles comboposologie.DropDown
        comboposologie.SelectedIndex = -1
        OuvrirListe(TLP_Combo_Poso)
    End Sub

    Private Sub comboposologie_DropDownClosed(sender As Object, e As EventArgs) Handles comboposologie.DropDownClosed
        FermerListe(TLP_Combo_Poso)
    End Sub

    ''' <summary>
    ''' Enter adds the text typed (the lists' own KeyDown): the list opened for typing then gives no second
    ''' pick when it closes (Mono commits the highlighted item only then).
    ''' </summary>
    Private Sub Liste_Entree(sender As Object, e As KeyEventArgs) Handles Comboordonnance.KeyDown, comboposologie.KeyDown, Comboexamen.KeyDown
        If e.KeyCode = Keys.Enter Then vdowncombo = 0
    End Sub

    ''' <summary>A posology picked with the mouse is added as Enter adds it.</summary>
    Private Sub comboposologie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboposologie.SelectedIndexChanged
        If (vdowncombo And vkeycombo) And comboposologie.SelectedIndex >= 0 Then
            vdowncombo = 0
            comboposologie_KeyDown(comboposologie, New KeyEventArgs(Keys.Enter))
        End If
        vkeycombo = True
    End Sub

    Private Sub Comboexamen_DropDown(sender As Object, e As EventArgs) Handles Comboexamen.DropDown
        Comboexamen.SelectedIndex = -1
        OuvrirListe(TLP_Combo_Ordo)
    End Sub

    Private Sub Comboexamen_DropDownClosed(sender As Object, e As EventArgs) Handles Comboexamen.DropDownClosed, Comboexamen.Leave
        FermerListe(TLP_Combo_Ordo)
    End Sub

    ''' <summary>
    ''' Adds the type prescription chosen in Comboexamen (the table named in vtb_comboexamen:
    ''' Titre, Texte, Rtf) to the prescription.
    ''' </summary>
    Private Sub AjouterOrdonnanceType()
        Dim qdf As DAO.QueryDef
        Dim rs As DAO.Recordset
        If Trim(Comboexamen.Text) = "" Then Exit Sub
        qdf = mydb.CreateQueryDef("", "PARAMETERS pTitre Text ( 255 ); select * from " & vtb_comboexamen & " where titre = pTitre")
        qdf.Parameters("pTitre").Value = Trim(Comboexamen.Text)
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not rs.EOF Then
            add_richtextbox(ordonnance, fonctionsCommunes.videsinull(rs.Fields("Rtf")), fonctionsCommunes.videsinull(rs.Fields("Texte")), True, 0, 1)
        End If
        rs.Close()
        Comboexamen.Text = ""
    End Sub

    Private Sub Comboexamen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Comboexamen.SelectedIndexChanged
        If (vdowncombo And vkeycombo) And Comboexamen.SelectedIndex >= 0 Then
            vdowncombo = 0
            AjouterOrdonnanceType()
        End If
        vkeycombo = True
    End Sub

    Public Sub Comboexamen_KeyDown(sender As Object, e As KeyEventArgs) Handles Comboexamen.KeyDown
        vkeycombo = 0
        If e.KeyCode = Keys.Enter Then AjouterOrdonnanceType()
    End Sub

    Private Sub Comboexamen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Comboexamen.KeyPress
        ' Enter is taken by KeyDown; the beep of the combo is avoided.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub Comboexamen_KeyUp(sender As Object, e As KeyEventArgs) Handles Comboexamen.KeyUp
        vkeycombo = -1
    End Sub

    Private Sub BTexam_Click(sender As Object, e As EventArgs) Handles BTexam.Click
        Comboexamen.Focus()
        Comboexamen.DroppedDown = True
    End Sub

    Private Sub Combodateordo_DropDown(sender As Object, e As EventArgs) Handles Combodateordo.DropDown
        If Combodateordo.Items.Count = 0 Then comboordoprecedente()
    End Sub

    ''' <summary>Checks the prescription for interactions and contraindications (Vidal).</summary>
    Private Sub btinter_Click(sender As Object, e As EventArgs) Handles btinter.Click
        ctlcipordo()
        ctlmdvidal()
    End Sub

    ''' <summary>
    ''' True when every drug of the prescription is known of the Vidal database; otherwise says
    ''' which one is not.
    ''' </summary>
    Private Function ctlciplib() As Boolean
        For index As Integer = 0 To vidxinter - 1
            Dim cip As String = myarrayinter(0, index)
            If cip <> "" AndAlso nv_renvoi_libcip_VidalAPI(cip) = "" Then
                MsgBox("Le médicament de code " & cip & " est inconnu de la base Vidal.", MsgBoxStyle.Exclamation, Me.Text)
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>The posology assistant for the drug being written; its result goes to comboposologie.</summary>
    Private Sub btposoassis_ClickEvent(sender As Object, e As EventArgs) Handles btposoassis.Click
        Dim cip As String = ""
        If vidxinter > 0 Then cip = myarrayinter(0, vidxinter - 1)
        Dim resultat As String = ChoisirPosologie(mydb, 0, cip, g_posoFileName, vtb_posologies)
        If Trim(resultat) <> "" Then
            comboposologie.Text = resultat
            comboposologie.Focus()
        End If
    End Sub


    ''' <summary>The long-term treatments (table tld) of the patient, in their editor.</summary>
    Private Sub BTtalc_Click(sender As Object, e As EventArgs) Handles BTtalc.Click
        Cursor.Current = Cursors.WaitCursor
        tableorigine = "tld"
        vtb_tableorigine = "tld"
        Formexam.ShowDialog()
        Cursor.Current = Cursors.Default
        loadciptld()
    End Sub

    ''' <summary>Shows again the last prescription of the patient (the first of Combodateordo).</summary>
    Private Sub Command3D0_Click(sender As Object, e As EventArgs) Handles Command3D0.Click
        If Combodateordo.Items.Count > 0 Then Combodateordo.SelectedIndex = 0
    End Sub

    ''' <summary>The history list (Comboante) of a row opens over the whole row.</summary>
    Private Sub Comboante_N_DropDown(sender As Object, e As EventArgs) Handles _Comboante_0.DropDown, _Comboante_1.DropDown, _Comboante_2.DropDown, _Comboante_3.DropDown, _Comboante_4.DropDown, _Comboante_5.DropDown, _Comboante_6.DropDown
        Dim panneaux() As TableLayoutPanel = {Panel1, Panel2, Panel3, Panel4, Panel5, Panel6, Panel7}
        Dim i As Integer = Comboante.GetIndex(sender)
        If i >= 0 And i <= 6 Then
            panneaux(i).ColumnStyles.Item(0).Width = 1
            panneaux(i).ColumnStyles.Item(1).Width = panneaux(i).Width
        End If
        vdowncombo = -1
        vkeycombo = -1
    End Sub

    ''' <summary>Adds the item chosen in a history list to the history text of its row.</summary>
    Private Sub AjouterAntecedent(ByVal i As Integer)
        If i < 0 Or Trim(Comboante(i).Text) = "" Then Exit Sub
        With textante(i)
            If Trim(.Text) <> "" Then .AppendText(vbCrLf)
            .AppendText(Trim(Comboante(i).Text))
        End With
        l_savetextante = True
    End Sub

    Private Sub Comboante_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Comboante.SelectedIndexChanged
        If (vdowncombo And vkeycombo) Then
            vdowncombo = 0
            AjouterAntecedent(Comboante.GetIndex(sender))
        End If
        vkeycombo = True
    End Sub

    Private Sub Comboante_N_KeyDown(sender As Object, e As KeyEventArgs) Handles _Comboante_0.KeyDown, _Comboante_1.KeyDown, _Comboante_2.KeyDown, _Comboante_3.KeyDown, _Comboante_4.KeyDown, _Comboante_5.KeyDown, _Comboante_6.KeyDown
        vkeycombo = 0
        If e.KeyCode = Keys.Enter Then AjouterAntecedent(Comboante.GetIndex(sender))
    End Sub

    Private Sub Comboante_N_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _Comboante_0.KeyPress, _Comboante_1.KeyPress, _Comboante_2.KeyPress, _Comboante_3.KeyPress, _Comboante_4.KeyPress, _Comboante_5.KeyPress, _Comboante_6.KeyPress
        ' A double quote is typed as a single one, as in the other lists; Enter is taken by KeyDown.
        If e.KeyChar = Chr(34) Then e.KeyChar = Chr(39)
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub BTexam_Enter(sender As Object, e As EventArgs) Handles BTexam.Enter
        BTexam.FlatAppearance.BorderSize = 2
    End Sub

    Private Sub BTexam_Leave(sender As Object, e As EventArgs) Handles BTexam.Leave
        BTexam.FlatAppearance.BorderSize = 1
    End Sub

    ''' <summary>The print buttons show by their colour whether they can be used.</summary>
    Private Sub BoutonImpression_EnabledChanged(sender As Object, e As EventArgs) Handles BTimprimer.EnabledChanged, BTimprimer_Epres_a_C.EnabledChanged, BTimprimer_Epres_s_C.EnabledChanged
        Dim b As Button = CType(sender, Button)
        b.ForeColor = IIf(b.Enabled, Color.Black, Color.Gray)
    End Sub

    ''' <summary>The right button on a print button prints directly, without the printer dialog.</summary>
    Private Sub BoutonImpression_MouseUp(sender As Object, e As MouseEventArgs) Handles BTimprimer.MouseUp, BTimprimer_Epres_a_C.MouseUp, BTimprimer_Epres_s_C.MouseUp
        If e.Button = MouseButtons.Right And CType(sender, Button).Enabled Then Btdirectprint.PerformClick()
    End Sub

    ''' <summary>Adds the text selected in the prescription to the history category chosen (its Tag).</summary>
    Private Sub TSMI_Ajouter_ante_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TSMI_Ajouter_ante.DropDownItemClicked
        Dim zone As RichTextBox = TryCast(ContextMenuStrip1.SourceControl, RichTextBox)
        If zone Is Nothing Then zone = ordonnance
        Dim texte As String = Trim(zone.SelectedText)
        If texte = "" Or e.ClickedItem.Tag Is Nothing Then Exit Sub
        Dim i As Integer = CInt(e.ClickedItem.Tag)
        If Trim(textante(i).Text) <> "" Then textante(i).AppendText(vbCrLf)
        textante(i).AppendText(texte)
        l_savetextante = True
    End Sub

    ''' <summary>Shows the DMP column of the left panel, as the other panel buttons do, with the documents last
    ''' found in the patient's DMP.</summary>
    Private Sub Bt_DMP_Click(sender As Object, e As EventArgs) Handles Bt_DMP.Click
        Choix_Column_TLP2_2(6)
        afficherDocumentsDMP(ListView_DMP)
    End Sub

    Private Sub ListView_DMP_DoubleClick(sender As Object, e As EventArgs) Handles ListView_DMP.DoubleClick
        ouvrirDocumentDMP(ListView_DMP)
    End Sub

    ''' <summary>The prescription models (the .rtf files of [path] modele), offered when a model list opens.</summary>
    Private Sub Combo_listeordo_DropDown(sender As Object, e As EventArgs) Handles Combo_listeordo1.DropDown, Combo_listeordo2.DropDown, Combo_listeordo3.DropDown
        Dim l_combo As ComboBox = CType(sender, ComboBox)
        l_combo.Items.Clear()
        If varpathmod = "" OrElse Not System.IO.Directory.Exists(varpathmod) Then Exit Sub
        For Each l_file As String In System.IO.Directory.GetFiles(varpathmod, "*.rtf")
            l_combo.Items.Add(System.IO.Path.GetFileNameWithoutExtension(l_file))
        Next
    End Sub

    ''' <summary>
    ''' The prescription printed on the model chosen: a copy of the model for this workstation gets the
    ''' prescription in its %texte and %texte2 (and the letterhead in %T0 to %T14) and the patient's marks,
    ''' then is opened.
    ''' </summary>
    Private Sub Combo_listeordo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_listeordo1.SelectedIndexChanged, Combo_listeordo2.SelectedIndexChanged, Combo_listeordo3.SelectedIndexChanged
        Dim l_combo As ComboBox = CType(sender, ComboBox)
        If l_combo.SelectedIndex < 0 Then Exit Sub
        Dim l_modele As String = Trim(varpathmod & l_combo.Text & ".rtf")
        Dim l_fusion As String = Trim(varpathmod & "f" & varposte & "ordo.rtf")
        Dim l_resultat As String = Trim(varpathmod & "c" & varposte & "ordo.rtf")
        l_combo.SelectedIndex = -1
        If addfont_rtf(l_modele, l_fusion, Me.Name, IIf(GetPrivateProfileInt("Entête", "formatIMP", 0, Filenameini) <> 0, 1, 0), 0, 1, Val(identgene)) Then
            ' The patient's marks of the model (and the numbering's %space) are then filled in.
            rereplace_rtf(l_fusion, l_resultat, 0, 0, 0, Val(identgene), Me.Name)
            executefichier("", l_resultat, Me.Handle.ToInt32)
        End If
    End Sub

End Class
