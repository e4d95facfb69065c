Partial Class Formcptabilisation

    ' Grid1 columns: 0 N°, 1 act, 2 amount, 3 "-", 4 quantity, 5 "+", 6 sum, 7 id of the act.
    Private editItem As ListViewItem
    Private editCol As Integer

    ''' <summary>Numbers the rows, computes each sum (amount x quantity) and the total due.</summary>
    Private Sub recalculer()
        Dim total As Double = 0
        For i As Integer = 0 To Grid1.Items.Count - 1
            Dim it As ListViewItem = Grid1.Items(i)
            While it.SubItems.Count < 8
                it.SubItems.Add("")
            End While
            it.Text = CStr(i + 1)
            Dim somme As Double = Val(Replace(it.SubItems(2).Text, ",", ".")) * Val(it.SubItems(4).Text)
            it.SubItems(6).Text = Format(somme, "0.00")
            total = total + somme
        Next
        ' The amount due and the amount paid follow the total; the user changes them when the patient pays less.
        For Each t As TextBox In IIf(_Option_f_e_1.Checked, New TextBox() {TextMTE, TextMDE, TextMPE}, New TextBox() {textMT, TextMD, TextMP})
            t.Text = Format(total, "0.00")
        Next
        vchange = 1
        btenregistrer.Enabled = True
    End Sub

    ''' <summary>Opens the edit box over one cell of the row.</summary>
    Private Sub editer(ByVal l_item As ListViewItem, ByVal l_col As Integer)
        editItem = l_item
        editCol = l_col
        Dim r As System.Drawing.Rectangle = l_item.SubItems(l_col).Bounds
        ' The box stays on the form, over the cell (under Mono a box inside the list is drawn under its items).
        Dim p As System.Drawing.Point = PointToClient(Grid1.PointToScreen(r.Location))
        EditBox.SetBounds(p.X, p.Y, Grid1.Columns(l_col).Width, r.Height)
        EditBox.Text = l_item.SubItems(l_col).Text
        EditBox.Visible = True
        EditBox.BringToFront()
        EditBox.Focus()
        EditBox.SelectAll()
    End Sub

    ''' <summary>Writes the edit box back into its cell; an act typed by name takes that act's id.</summary>
    Private Sub valider_edition()
        If editItem Is Nothing Then Exit Sub
        editItem.SubItems(editCol).Text = EditBox.Text
        If editCol = 1 Then
            For Each a As String() In m_actes
                If String.Equals(a(1), Trim(EditBox.Text), StringComparison.OrdinalIgnoreCase) Then
                    editItem.SubItems(1).Text = a(1)
                    editItem.SubItems(7).Text = a(0)
                    Exit For
                End If
            Next
        End If
        editItem = Nothing
        EditBox.Visible = False
        recalculer()
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim choisi As Boolean = Grid1.SelectedItems.Count > 0
        TSMI_Modifier_acte.Enabled = choisi
        TSMI_Modifier_prix.Enabled = choisi
        TSMI_Supprimer.Enabled = choisi
        TSMI_Monter.Enabled = choisi AndAlso Grid1.SelectedItems(0).Index > 0
        TSMI_Descendre.Enabled = choisi AndAlso Grid1.SelectedItems(0).Index < Grid1.Items.Count - 1
        TSMI_Supprimer_LignesVides.Enabled = Grid1.Items.Count > 0
    End Sub

    ' A new line: quantity 1, the act typed in the edit box.
    Private Sub TSMI_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMI_Nouveau.Click
        Dim it As ListViewItem = Grid1.Items.Add("")
        For Each v As String In New String() {"", "0.00", "-", "1", "+", "0.00", ""}
            it.SubItems.Add(v)
        Next
        recalculer()
        it.Selected = True
        editer(it, 1)
    End Sub

    Private Sub TSMI_Modifier_acte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMI_Modifier_acte.Click
        If Grid1.SelectedItems.Count > 0 Then editer(Grid1.SelectedItems(0), 1)
    End Sub

    Private Sub TSMI_Modifier_prix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMI_Modifier_prix.Click
        If Grid1.SelectedItems.Count > 0 Then editer(Grid1.SelectedItems(0), 2)
    End Sub

    Private Sub TSMI_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMI_Supprimer.Click
        If Grid1.SelectedItems.Count = 0 Then Exit Sub
        Grid1.SelectedItems(0).Remove()
        recalculer()
    End Sub

    ' Lines without an act are dropped.
    Private Sub TSMI_Supprimer_LignesVides_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMI_Supprimer_LignesVides.Click
        For i As Integer = Grid1.Items.Count - 1 To 0 Step -1
            If Grid1.Items(i).SubItems.Count < 2 OrElse Trim(Grid1.Items(i).SubItems(1).Text) = "" Then Grid1.Items.RemoveAt(i)
        Next
        recalculer()
    End Sub

    Private Sub deplacer(ByVal l_sens As Integer)
        If Grid1.SelectedItems.Count = 0 Then Exit Sub
        Dim it As ListViewItem = Grid1.SelectedItems(0)
        Dim i As Integer = it.Index + l_sens
        If i < 0 Or i >= Grid1.Items.Count Then Exit Sub
        Grid1.Items.Remove(it)
        Grid1.Items.Insert(i, it)
        it.Selected = True
        recalculer()
    End Sub

    Private Sub TSMI_Monter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMI_Monter.Click
        deplacer(-1)
    End Sub

    Private Sub TSMI_Descendre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMI_Descendre.Click
        deplacer(1)
    End Sub

    ' Enter keeps the text typed, Escape drops it; an amount takes digits and one decimal separator.
    Private Sub EditBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles EditBox.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            valider_edition()
        ElseIf e.KeyChar = ChrW(27) Then
            e.Handled = True
            editItem = Nothing
            EditBox.Visible = False
        ElseIf editCol = 2 AndAlso Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = ","c Or e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

    ' While an act is typed, the first act of the list that starts with it is proposed.
    Private Sub EditBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditBox.KeyUp
        If editCol <> 1 Or e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or EditBox.Text = "" Then Exit Sub
        Dim debut As String = EditBox.Text.Substring(0, EditBox.SelectionStart)
        If debut = "" Then Exit Sub
        For Each a As String() In m_actes
            If a(1).StartsWith(debut, StringComparison.OrdinalIgnoreCase) Then
                EditBox.Text = a(1)
                EditBox.SelectionStart = debut.Length
                EditBox.SelectionLength = a(1).Length - debut.Length
                Exit For
            End If
        Next
    End Sub

    Private Sub EditBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditBox.LostFocus
        If EditBox.Visible Then valider_edition()
    End Sub

    Private Sub EditBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EditBox.MouseClick
        EditBox.SelectAll()
    End Sub

    ' The CCAM button shows or hides the CCAM assistant.
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If listccam.Visible And TableLayoutPanel1_1.RowStyles(1).SizeType = SizeType.AutoSize Then
            TableLayoutPanel1_1.RowStyles(1).SizeType = SizeType.Absolute
            TableLayoutPanel1_1.RowStyles(1).Height = 0
            listccam.Visible = False
        Else
            load_assistant_ccam()
        End If
    End Sub

    Private Sub Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseLeave
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Grid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TLP0.Resize, TableLayoutPanel3_4.Resize
        If EditBox.Visible Then EditBox.Visible = False
    End Sub
    ' Records the fee, then clears the entry for the next one and shows the patient's new balance.
    Private Sub btenregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btenregistrer.Click
        enregistrer_paiement()
        sub_annuler(False)
        Text10.Value = Now
        text2.Value = Now
        calculpassifcompta(Option_f_e(1).Visible)
    End Sub

    Private Sub btannuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btannuler.Click
        sub_annuler(True)
    End Sub

    Private Sub btfermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btfermer.Click
        Me.Close()
    End Sub

    ' The statements.
    Private Sub Command3D2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3D2.Click
        formetat.Show()
        formetat.Activate()
    End Sub
End Class
