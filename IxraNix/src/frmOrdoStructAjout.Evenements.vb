' Event handlers of frmOrdoStructAjout that no file held: the lists of the manual entry (drug,
' posology, type prescription) fill the line's fields, the buttons beside them open the lists,
' and the checked rows of the two grids enable their buttons.
Partial Friend Class frmOrdoStructAjout
    Inherits System.Windows.Forms.Form

    ''' <summary>A drug chosen in the list becomes the label of the line.</summary>
    Private Sub Comboordonnance_Choisi(sender As Object, e As EventArgs) Handles Comboordonnance.SelectedIndexChanged, Comboordonnance.DropDownClosed
        If Comboordonnance.SelectedIndex < 0 Then Exit Sub
        tbLibelle.Text = Comboordonnance.Text
    End Sub

    Private Sub Comboordonnance_KeyDown(sender As Object, e As KeyEventArgs) Handles Comboordonnance.KeyDown
        If e.KeyCode = Keys.Enter And Trim(Comboordonnance.Text) <> "" Then
            tbLibelle.Text = Trim(Comboordonnance.Text)
            comboposologie.Focus()
        End If
    End Sub

    ''' <summary>A posology chosen in the list becomes the posology of the line.</summary>
    Private Sub comboposologie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboposologie.SelectedIndexChanged, comboposologie.DropDownClosed
        If comboposologie.SelectedIndex < 0 Then Exit Sub
        tbPosologie.Text = comboposologie.Text
    End Sub

    Private Sub comboposologie_KeyDown(sender As Object, e As KeyEventArgs) Handles comboposologie.KeyDown
        If e.KeyCode = Keys.Enter And Trim(comboposologie.Text) <> "" Then
            tbPosologie.Text = Trim(comboposologie.Text)
            tbDuree.Focus()
        End If
    End Sub

    ''' <summary>A type prescription chosen in the list becomes the label of the line.</summary>
    Private Sub Comboexamen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Comboexamen.SelectedIndexChanged, Comboexamen.DropDownClosed
        If Comboexamen.SelectedIndex < 0 Then Exit Sub
        tbLibelle.Text = Comboexamen.Text
    End Sub

    Private Sub Comboexamen_KeyDown(sender As Object, e As KeyEventArgs) Handles Comboexamen.KeyDown
        If e.KeyCode = Keys.Enter And Trim(Comboexamen.Text) <> "" Then tbLibelle.Text = Trim(Comboexamen.Text)
    End Sub

    ''' <summary>A list is searched from its start when it opens or is entered.</summary>
    Private Sub Liste_DropDown(sender As Object, e As EventArgs) Handles Comboordonnance.DropDown, comboposologie.DropDown, Comboexamen.DropDown, Comboordonnance.Enter, comboposologie.Enter, Comboexamen.Enter
        CType(sender, ComboBox).SelectAll()
    End Sub

    Private Sub Liste_Leave(sender As Object, e As EventArgs) Handles Comboordonnance.Leave, comboposologie.Leave, Comboexamen.Leave
        CType(sender, ComboBox).DroppedDown = False
    End Sub

    Private Sub BTordo_Click(sender As Object, e As EventArgs) Handles BTordo.Click, Panel3D4.Click
        Comboordonnance.Focus()
        Comboordonnance.DroppedDown = True
    End Sub

    Private Sub Panel3D2_Click(sender As Object, e As EventArgs) Handles Panel3D2.Click
        comboposologie.Focus()
        comboposologie.DroppedDown = True
    End Sub

    Private Sub BTexam_Click(sender As Object, e As EventArgs) Handles BTexam.Click, Panel3D1.Click
        Comboexamen.Focus()
        Comboexamen.DroppedDown = True
    End Sub

    ''' <summary>The posology assistant for the drug of the line.</summary>
    Private Sub btposoassis_Click(sender As Object, e As EventArgs) Handles btposoassis.Click
        Dim cip As String = ""
        Dim p As ValueDescriptionPair = TryCast(Comboordonnance.SelectedItem, ValueDescriptionPair)
        If p IsNot Nothing AndAlso p.Value IsNot Nothing AndAlso Not IsDBNull(p.Value) Then cip = CStr(p.Value)
        Dim resultat As String = ChoisirPosologie(IxraNixDb, 0, cip, g_posoFileName, vtb_posologies)
        If Trim(resultat) <> "" Then tbPosologie.Text = resultat
    End Sub

    ''' <summary>The labels of the selection zone clear their filter.</summary>
    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        cbSelDate.SelectedIndex = -1
        tbSelDateDebut.Text = ""
        tbSelDateFin.Text = ""
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        cbSelMot.Text = ""
        tbSelMot.Text = ""
    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click
        If cbSelEtat.Items.Count > 0 Then cbSelEtat.SelectedIndex = 0
    End Sub

    Private Sub SSTab1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SSTab1.SelectedIndexChanged
        If SSTab1.SelectedTab Is _SSTab1_TabPage1 Then TEC_Afficher()
        If SSTab1.SelectedTab Is _SSTab1_TabPage0 Then tbLibelle.Focus()
    End Sub

    Private Sub TableLayoutPanel1_Resize(sender As Object, e As EventArgs) Handles TableLayoutPanel1.Resize
        For Each c As ComboBox In New ComboBox() {Comboordonnance, comboposologie, Comboexamen}
            c.DropDownWidth = Math.Max(c.Width, 300)
        Next
    End Sub

    Private Sub cbTLC_CheckStateChanged(sender As Object, e As EventArgs) Handles cbTLC.CheckStateChanged
        PM_CalculerChampsDuree(False)
    End Sub

    ''' <summary>The line can be added once it has a label.</summary>
    Private Sub Champs_TextChanged(sender As Object, e As EventArgs) Handles tbLibelle.TextChanged, tbPosologie.TextChanged, tbNombreUP.TextChanged, tbPrix.TextChanged
        btnAjouterManuel.Enabled = Trim(tbLibelle.Text) <> ""
        btnAjouterManuelFermer.Enabled = btnAjouterManuel.Enabled
    End Sub

    Private Sub grid_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles gridHIS.ItemChecked, gridTEC.ItemChecked
        btnRenouvHIS.Enabled = gridHIS.CheckedItems.Count > 0
        btnRenouvTEC.Enabled = gridTEC.CheckedItems.Count > 0
    End Sub

    ''' <summary>The right button selects the row under the mouse before the menu opens.</summary>
    Private Sub gridTEC_MouseDown(sender As Object, e As MouseEventArgs) Handles gridTEC.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim it As ListViewItem = gridTEC.GetItemAt(e.X, e.Y)
        If it IsNot Nothing Then
            it.Selected = True
            it.Focused = True
        End If
    End Sub

    Private Sub frmOrdoStructAjout_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        TimerHIS.Enabled = False
    End Sub

End Class
