' Event handlers of OrdoStruct that no file held: choosing a line in the grid, its context menu,
' the detail panel (flags, pharmacy, e-prescription), the type prescriptions and the date.
Partial Friend Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

    ''' <summary>The prescription line (1-based, as LigneEC) shown on a grid row, or 0.</summary>
    Private Function LigneDeLaRangee(ByVal rangee As Integer) As Integer
        ' Lines are searched from index 1; each line owns grid rows LigneDebut to LigneFin and the
        ' first line whose span holds the row wins.
        For i As Integer = 1 To UBound(S_General.OrdoStruct_Renamed.Lignes)
            With S_General.OrdoStruct_Renamed.Lignes(i)
                ' A negative LigneDebut keeps the line out of the search, and Math.Max makes a
                ' LigneFin below LigneDebut cover that one row: LigneDebut 3 with LigneFin 5
                ' matches rows 3, 4 and 5, while LigneDebut 3 with LigneFin 0 matches row 3 only.
                If .LigneDebut >= 0 And rangee >= .LigneDebut And rangee <= Math.Max(.LigneDebut, .LigneFin) Then Return i
            End With
        Next
        ' 0 is returned when no line spans the row; the handlers below read LigneEC > 0 as a
        ' selected line.
        Return 0
    End Function

    Private Sub g_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles g.CellClick
        ' A click on the column header row comes with RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        SelectionnerLigne(LigneDeLaRangee(e.RowIndex))
    End Sub

    Private Sub g_DoubleClick(sender As Object, e As EventArgs) Handles g.DoubleClick
        ' A double click edits the selected line and does nothing when no line is selected.
        If LigneEC > 0 Then btnModifier.PerformClick()
    End Sub

    Private Sub g_KeyUp(sender As Object, e As KeyEventArgs) Handles g.KeyUp
        Select Case e.KeyCode
            Case Keys.Delete : If LigneEC > 0 Then btnSupprimer.PerformClick()
            Case Keys.Enter : If LigneEC > 0 Then btnModifier.PerformClick()
            Case Keys.Up, Keys.Down
                ' KeyUp comes after the grid has moved its current cell, so the selection follows
                ' the arrow key to the new row.
                If g.CurrentCell IsNot Nothing Then SelectionnerLigne(LigneDeLaRangee(g.CurrentCell.RowIndex))
        End Select
    End Sub

    Private Sub g_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles g.DataError
        ' A cell value the column cannot show (an image cell holding text) is left as it is.
        e.ThrowException = False
    End Sub

    ''' <summary>The items of the grid menu that act on a line need one.</summary>
    Private Sub Ctxms1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Ctxms1.Opening
        ' Each line item needs a selected line and, where it has one, the same Enabled state as
        ' its toolbar button; adding, inserting, BCB and Vidal follow their button only.
        Dim avecLigne As Boolean = LigneEC > 0
        mnu_info.Enabled = avecLigne
        mnu_edit_coment.Enabled = avecLigne And btnComment.Enabled
        mnu_modifier_duree.Enabled = avecLigne And btnModifier.Enabled
        MonterToolStripMenuItem.Enabled = avecLigne And btnMonter.Enabled
        DescendreToolStripMenuItem.Enabled = avecLigne And btnDescendre.Enabled
        ModifierLaLigneToolStripMenuItem.Enabled = avecLigne And btnModifier.Enabled
        SupprimerLaLigneToolStripMenuItem.Enabled = avecLigne And btnSupprimer.Enabled
        mnu_assos_patho.Enabled = avecLigne And btnPathoLigne.Enabled
        ' The transformation into a manual line depends only on a line being selected.
        mnu_trans_manu.Enabled = avecLigne
        mnu_ajouter.Enabled = btnManuel.Enabled
        mnu_inserer.Enabled = btnManuel.Enabled
        BCBToolStripMenuItem.Enabled = btnBCB.Enabled
        VidalToolStripMenuItem.Enabled = btnVidal.Enabled
    End Sub

    Private Sub Ctxms1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles Ctxms1.ItemClicked
        ' Items listed here are routed to their toolbar button by PerformClick; info, comment,
        ' duration, insertion and transformation are handled by their own Click handlers.
        If e.ClickedItem Is MonterToolStripMenuItem Then btnMonter.PerformClick()
        If e.ClickedItem Is DescendreToolStripMenuItem Then btnDescendre.PerformClick()
        If e.ClickedItem Is ModifierLaLigneToolStripMenuItem Then btnModifier.PerformClick()
        If e.ClickedItem Is SupprimerLaLigneToolStripMenuItem Then btnSupprimer.PerformClick()
        If e.ClickedItem Is BCBToolStripMenuItem Then btnBCB.PerformClick()
        If e.ClickedItem Is VidalToolStripMenuItem Then btnVidal.PerformClick()
        If e.ClickedItem Is mnu_ajouter Then btnManuel.PerformClick()
        If e.ClickedItem Is mnu_assos_patho Then btnPathoLigne.PerformClick()
    End Sub

    Private Sub mnu_info_Click(sender As Object, e As EventArgs) Handles mnu_info.Click
        ' btnInfo's handler is called directly with btnInfo as sender, as if that button had been
        ' clicked.
        btnInfo_Click(btnInfo, EventArgs.Empty)
    End Sub

    Private Sub mnu_edit_coment_Click(sender As Object, e As EventArgs) Handles mnu_edit_coment.Click
        btnComment_Click(btnComment, EventArgs.Empty)
    End Sub

    ''' <summary>The duration is changed in the line's entry window.</summary>
    Private Sub mnu_modifier_duree_Click(sender As Object, e As EventArgs) Handles mnu_modifier_duree.Click
        btnModifier.PerformClick()
    End Sub

    ''' <summary>A manual line inserted after the selected one (btnManuel inserts after LigneEC).</summary>
    Private Sub mnu_inserer_Click(sender As Object, e As EventArgs) Handles mnu_inserer.Click
        btnManuel.PerformClick()
    End Sub

    Private Sub mnu_trans_manu_Click(sender As Object, e As EventArgs) Handles mnu_trans_manu.Click
        ' The handler of mnuTransformManuel, an item of the hidden MainMenu1, does the work.
        mnuTransformManuel_Click(mnuTransformManuel, EventArgs.Empty)
    End Sub

    ''' <summary>Shows or hides the detail panel (flags, pharmacy, e-prescription).</summary>
    Private Sub Button_detail_Click(sender As Object, e As EventArgs) Handles Button_detail.Click
        TLP_CheckedListBox.Visible = Not TLP_CheckedListBox.Visible
        ' The list follows the panel, so both show or hide together; Button_reduire then hides the
        ' list alone inside the panel.
        CheckedListBox.Visible = TLP_CheckedListBox.Visible
    End Sub

    Private Sub Button_reduire_Click(sender As Object, e As EventArgs) Handles Button_reduire.Click
        CheckedListBox.Visible = Not CheckedListBox.Visible
    End Sub

    Private Sub TLP_CheckedListBox_Resize(sender As Object, e As EventArgs) Handles TLP_CheckedListBox.Resize
        ' The list stays 6 pixels shorter than its panel, at least 20: a panel of 90 gives 84, a
        ' panel of 10 gives 20.
        CheckedListBox.Height = Math.Max(20, TLP_CheckedListBox.Height - 6)
    End Sub

    Private Sub CheckedListBox_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CheckedListBox.ItemCheck
        ' ItemCheck comes before the check state changes, so the new state is read from NewValue
        ' and not from the list.
        Dim coche As Boolean = e.NewValue = CheckState.Checked
        ' Indices 0 to 2 set a flag of the prescription; any other index only marks it modified.
        Select Case e.Index
            Case 0 : S_General.OrdoStruct_Renamed.Urgence = coche
            Case 1 : S_General.OrdoStruct_Renamed.EstEnRapportAccident = coche
            Case 2 : S_General.OrdoStruct_Renamed.EstEnRapportPrev = coche
        End Select
        OrdonnanceEstModifiee()
    End Sub

    Private Sub CheckBox_ePrescription_Click(sender As Object, e As EventArgs) Handles CheckBox_ePrescription.Click
        ' Click comes from user clicks; setting Checked in code does not raise it, so only the
        ' user marks the prescription modified here.
        OrdonnanceEstModifiee()
    End Sub

    ''' <summary>Back to the normal prescription (the host hides the structured one).</summary>
    Private Sub _Imagetab_9_Click(sender As Object, e As EventArgs) Handles _Imagetab_9.Click
        RaiseEvent RevenirEnModeNormal(Me, Nothing)
    End Sub

    ''' <summary>
    ''' A type prescription chosen: a structured one (id > 0) adds its lines to the prescription, a
    ''' simple one (its text) is added as a manual line.
    ''' </summary>
    Private Sub cmbOrdoType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOrdoType.SelectedIndexChanged
        ' SelectedIndex is -1 when the choice is cleared.
        If cmbOrdoType.SelectedIndex < 0 Then Exit Sub
        Dim p As ValueDescriptionPair = TryCast(cmbOrdoType.SelectedItem, ValueDescriptionPair)
        If p Is Nothing Then Exit Sub
        BtOrdoType.Text = p.Description
        ' A positive Value is the id of a structured type prescription whose lines are loaded;
        ' otherwise its description becomes a manual line.
        If CInt(p.Value) > 0 Then
            ChargerLignesOrdonnances(CInt(p.Value), True)
        Else
            ' Nothing gives a structure with every field at its default, so only the fields set
            ' below carry values.
            Dim ligne As S_General.T_LigneOrdoStruct = Nothing
            ligne.IdPatient = IdPatient
            ligne.IdOrdo = S_General.OrdoStruct_Renamed.id
            ligne.Libelle = p.Description
            ligne.DateDebut = S_General.OrdoStruct_Renamed.DateOrdo
            ' The manual line starts and ends on the prescription date.
            ligne.DateFin = ligne.DateDebut
            ligne.DateRenouvellement = Date.FromOADate(0)
            ligne.DateSuppression = Date.FromOADate(0)
            ' ReDim (0) gives Pathologies a single element instead of leaving it Nothing.
            ReDim ligne.Pathologies(0)
            ' The insertion position passed is the current upper bound of Lines.
            S_General.S_InsererLigneTableau(S_General.OrdoStruct_Renamed.Lignes, ligne, UBound(S_General.OrdoStruct_Renamed.Lignes))
        End If
        ' The grid is redrawn before the buttons are placed and before the prescription is marked
        ' modified and checked.
        AfficherLignes()
        PositionnerBoutons()
        OrdonnanceEstModifiee()
        VerifierOrdonnance(False, False)
    End Sub

    Public Sub cmbOrdoType_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbOrdoType.KeyDown
        ' Enter applies the shown choice again, since picking the item already selected raises no
        ' SelectedIndexChanged; the same type is then applied twice.
        If e.KeyCode = Keys.Enter And cmbOrdoType.SelectedIndex >= 0 Then cmbOrdoType_SelectedIndexChanged(cmbOrdoType, EventArgs.Empty)
        If e.KeyCode = Keys.Escape Then cmbOrdoType.DroppedDown = False
    End Sub

    Private Sub cmbOrdoType_Resize(sender As Object, e As EventArgs) Handles cmbOrdoType.Resize, cmbPresc.Resize
        ' The list opens at least as wide as the combo.
        Dim c As ComboBox = CType(sender, ComboBox)
        ' A combo 150 wide opens a list 227 wide; one 300 wide opens a list 300 wide.
        c.DropDownWidth = Math.Max(c.Width, 227)
    End Sub

    Private Sub dtpDateOrdo_TextChanged(sender As Object, e As EventArgs) Handles dtpDateOrdo.TextChanged
        ' Only the date part counts, so a change of text with the same day leaves the prescription
        ' unmodified.
        If S_General.OrdoStruct_Renamed.DateOrdo = dtpDateOrdo.Value.Date Then Exit Sub
        S_General.OrdoStruct_Renamed.DateOrdo = dtpDateOrdo.Value.Date
        OrdonnanceEstModifiee()
    End Sub

    Private Sub tbOrdoType_TextChanged(sender As Object, e As EventArgs) Handles tbOrdoType.TextChanged
        PositionnerBoutonOrdoType()
    End Sub

    Private Sub OrdoStruct_Load(sender As Object, e As EventArgs) Handles Me.Load
        TLP_CheckedListBox.Visible = False
        ' With SansLignesSurGrid the grid lines take the background colour and are not seen.
        g.GridColor = IIf(SansLignesSurGrid, g.BackgroundColor, SystemColors.ControlDark)
    End Sub

    ''' <summary>
    ''' Any repaint stops TimerWarning once neither BCB nor Vidal alert stands.
    ''' </summary>
    Private Sub OrdoStruct_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' The BCB/Vidal buttons blink only while their alerts stand.
        If Not (AlertesBCb Or AlertesVidal) Then TimerWarning.Enabled = False
    End Sub

End Class
