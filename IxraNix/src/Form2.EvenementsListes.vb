Option Strict Off
Option Explicit On

''' <summary>
''' Handlers of the patient record screen that no code joined yet: the birth-date search box (as
''' recherche2 works), the buttons "search the whole list", "all saved searches" and "print", the
''' lists reloaded when they open (colleagues, professions, titles), the casing of the birth first
''' names as the first name has it.
''' </summary>
Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ' recherche.Tag "3" tells Timer1 that the birth-date box was the last one used (it gives it the focus back).
    Private Sub recherche_dnaiss_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles recherche_dnaiss.Enter
        recherche_dnaiss.SelectionStart = Len(recherche_dnaiss.Text)
        recherche.Tag = "3"
    End Sub

    ''' <summary>Arrows and page keys go to the list; any other key starts the search through Timer1.</summary>
    Private Sub recherche_dnaiss_KeyUp(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles recherche_dnaiss.KeyUp
        Select Case eventArgs.KeyCode
            Case Keys.Down, Keys.Up, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                If ListViewVirtualMode.VirtualListSize > 0 Then ListViewVirtualMode.Focus()
                envoi_touche(eventArgs.KeyCode)
            Case Else
                If g_en_recherche = True Then Exit Sub
                vzap = 0
                vartimer = -1
                Timer1.Enabled = True
        End Select
    End Sub

    ''' <summary>The whole list ("*"), as gere_archive reloads it while this button's Tag is "*".</summary>
    Private Sub Command3D3_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command3D3.Click
        Command3D3.Tag = "*"
        recherche.Text = ""
        recherche2.Text = ""
        Timer1.Tag = ""
        LVVM_loadList("*", "")
    End Sub

    ''' <summary>Every saved search, whatever the filter typed above them.</summary>
    Private Sub Command2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command2.Click
        Text3.Text = ""
        loadrecherchetype("")
    End Sub

    ''' <summary>The print button of the record's bar prints as File, Print does (greyed with it).</summary>
    Private Sub Command3D2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command3D2.Click
        MDIForm1.printlist()
    End Sub

    ''' <summary>The colleagues, professions and titles as the base has them now.</summary>
    Private Sub Combomedtrait_DropDown(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combomedtrait.DropDown
        LoadCombomedtrait()
    End Sub

    Private Sub Combopro_DropDown(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combopro.DropDown
        loadcombopro()
    End Sub

    Private Sub Combo4_DropDown(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo4.DropDown
        loadcombotitre()
    End Sub

    ''' <summary>Birth first names and the first name used are written as the first name is (capitals in
    ''' Segur mode, else a capital first letter).</summary>
    Private Sub TextBox_prenoms_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBox_prenoms.Leave, TextBox_prenom_utilise.Leave
        Dim l_zone As TextBox = CType(eventSender, TextBox)
        If TLP0.ColumnStyles(3).Width <> 0 Or l_zone.ReadOnly Then Exit Sub
        If g_SEGUR Then
            l_zone.Text = UCase(l_zone.Text)
        Else
            l_zone.Text = majfirst(l_zone.Text)
        End If
    End Sub

    ''' <summary>The colour of the name and of the postal code (saved as fcnom, fccp), changed as the other
    ''' fields' are: a click while the right button is held cycles it through Colorfield.</summary>
    Private Sub Couleur_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles nom.MouseDown, CP.MouseDown
        Dim l_zone As Control = CType(eventSender, Control)
        If TLP0.ColumnStyles.Item(3).Width <> 0 Then Exit Sub
        If eventArgs.Button = MouseButtons.Right Then
            btd = 1
        ElseIf btd = 1 Then
            l_zone.ForeColor = ColorTranslator.FromOle(Colorfield(ColorTranslator.ToOle(l_zone.ForeColor)))
            change()
        End If
    End Sub

    Private Sub Couleur_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles nom.MouseUp, CP.MouseUp
        If eventArgs.Button = MouseButtons.Right Then btd = 0
    End Sub

    ''' <summary>In the search builder the operator "vide" (empty) takes no value.</summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo2.SelectedIndexChanged
        If Combo2.Text = "vide" Then
            critere.Text = ""
            critere.Enabled = False
        ElseIf Not Option1.Visible Then
            critere.Enabled = True
        End If
    End Sub

End Class
