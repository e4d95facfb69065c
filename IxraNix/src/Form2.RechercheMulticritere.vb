Option Strict Off
Option Explicit On

''' <summary>
''' Handlers of the multi-criteria search builder of the patient screen: a criterion (field,
''' operator, value, link) is written as a line of Grid2, which rechepidemiologie reads.
''' </summary>
Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Yes/no and sex criteria take their value from the two option buttons and the "="
    ''' operator only; the other criteria take a typed value.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo1.SelectedIndexChanged
        Select Case Combo1.Text
            Case "Sexe"
                Option1.Text = "Masculin"
                Option2.Text = "Féminin"
            Case "Lentilles", "Prothèse dentaire", "Convention", "Ald", "Allaitement", Check3D1.Text, "Autorisation trans. dossier", "Toujours ALD"
                Option1.Text = "Oui"
                Option2.Text = "Non"
            Case Else
                Option1.Visible = False
                Option2.Visible = False
                Combo2.Enabled = True
                critere.Enabled = True
                Exit Sub
        End Select
        Option1.Checked = False
        Option2.Checked = False
        Option1.Visible = True
        Option2.Visible = True
        Combo2.Text = "="
        Combo2.Enabled = False
        critere.Text = ""
        critere.Enabled = False
    End Sub

    Private Sub Option_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Option1.Click, Option2.Click
        Dim l_valeur As String = Trim(CType(eventSender, RadioButton).Text)
        If Combo1.Text = "Sexe" Then l_valeur = LCase(l_valeur)
        critere.Text = l_valeur
    End Sub

    ''' <summary>Writes the criterion as a line of Grid2 (or rewrites the line being edited).</summary>
    Private Sub btend_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles btend.Click
        Dim l_item As ListViewItem
        Dim l_operateur As String = Trim(Combo2.Text)
        If Trim(Combo1.Text) = "" Or l_operateur = "" Then Exit Sub
        If Checknot.Checked Then l_operateur = "Pas " & l_operateur
        If vargrid2modif = 1 AndAlso Val(CStr(Grid2.Tag)) < Grid2.Items.Count Then
            l_item = Grid2.Items(CInt(Val(CStr(Grid2.Tag))))
            l_item.SubItems(0).Text = Combo1.Text
            l_item.SubItems(1).Text = l_operateur
            l_item.SubItems(2).Text = critere.Text
            l_item.SubItems(3).Text = Combo5.Text
        Else
            l_item = Grid2.Items.Add(Combo1.Text)
            l_item.SubItems.Add(l_operateur)
            l_item.SubItems.Add(critere.Text)
            l_item.SubItems.Add(Combo5.Text)
        End If
        vargrid2modif = 0
        critere.Text = ""
        Checknot.Checked = False
        btsave.Enabled = True
        Combo1.Focus()
    End Sub

    Private Sub btend_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles btend.KeyDown
        If eventArgs.KeyCode = Keys.Enter Then btend.PerformClick()
    End Sub

    Private Sub critere_KeyPress(ByVal eventSender As Object, ByVal eventArgs As KeyPressEventArgs) Handles critere.KeyPress
        If eventArgs.KeyChar = Chr(13) Then
            eventArgs.Handled = True
            btend.PerformClick()
        ElseIf eventArgs.KeyChar = Chr(34) Then
            eventArgs.KeyChar = Chr(39)
        End If
    End Sub

    ''' <summary>A colleague criterion is chosen in the colleagues screen (search mode).</summary>
    Private Sub btrechconf_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles btrechconf.Click
        SSCommand1.Tag = "recherche"
        Formconf.ShowDialog()
        SSCommand1.Tag = ""
    End Sub

End Class
