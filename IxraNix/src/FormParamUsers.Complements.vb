Partial Class FormParamUsers

    ''' <summary>
    ''' The logged-in user was edited: his identity goes into the open session's ini and its variables,
    ''' with the keys a new user's ini gets.
    ''' </summary>
    Private Sub Save_Ini_User()
        Dim result As Integer
        result = WritePrivateProfileString("licence", "nom", Text_nom.Text, Filenameini)
        result = WritePrivateProfileString("licence", "prenom", Text_prenom.Text, Filenameini)
        result = WritePrivateProfileString("licence", "identdoc", Text_ident.Text, Filenameini)
        result = WritePrivateProfileString("licence", "RPPS", Microsoft.VisualBasic.Right(Text_RPPS.Text, 12), Filenameini)
        result = WritePrivateProfileString("licence", "AM", Text_AM.Text, Filenameini)
        result = WritePrivateProfileString("licence", "specialite", Text_spe.Text, Filenameini)
        varnomdoc = Text_nom.Text
        varprenomdoc = Text_prenom.Text
    End Sub
End Class

Partial Class FormParamUsers

    ''' <summary>Lists the users (name, number) and the choices of a new user's ini.</summary>
    Private Sub FormParamUsers_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        chargerListe("")
        modenouveau(False)
    End Sub

    ''' <summary>Fills ListView1 from the utilisateurs table and selects the user numbered l_ident (or the first one).</summary>
    Private Sub chargerListe(ByVal l_ident As String)
        Dim rs As DAO.Recordset
        ListView1.Items.Clear()
        Combo_ini.Items.Clear()
        ' save_user reads the model user's number from the Value of the chosen item.
        Combo_ini.Items.Add(New Declaration.ValueDescriptionPair("0", "Nouvel utilisateur"))
        Combo_ini.Items.Add(New Declaration.ValueDescriptionPair(G_IdentUser, "Session en cours"))
        Combo_ini.Items.Add(New Declaration.ValueDescriptionPair("-1", "Autre fichier ini ..."))
        rs = mydb.OpenRecordset("select * from utilisateurs order by nomuti", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            Dim item As ListViewItem = ListView1.Items.Add(fonctionsCommunes.videsinull(rs.Fields("nomuti")))
            item.SubItems.Add(CStr(rs.Fields("identifiant").Value))
            ' Another user's number: the new user copies that user's templates.
            Combo_ini.Items.Add(New Declaration.ValueDescriptionPair(CStr(rs.Fields("identifiant").Value), CStr(rs.Fields("identifiant").Value)))
            rs.MoveNext()
        Loop
        rs.Close()
        Combo_ini.SelectedIndex = 0
        If ListView1.Items.Count = 0 Then
            videcontrol()
            Exit Sub
        End If
        Dim choix As ListViewItem = ListView1.Items(0)
        For Each item As ListViewItem In ListView1.Items
            If item.SubItems(1).Text = l_ident Then choix = item
        Next
        choix.Selected = True
        choix.Focused = True
        afficherUtilisateur(choix)
    End Sub

    ''' <summary>Shows the user of this row, read-only until Modifier.</summary>
    Private Sub afficherUtilisateur(ByVal l_item As ListViewItem)
        Dim rs As DAO.Recordset
        rs = mydb.OpenRecordset("select * from utilisateurs where identifiant = " & Val(l_item.SubItems(1).Text), DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not rs.EOF Then
            Label_ident.Text = CStr(rs.Fields("identifiant").Value)
            Text_user.Text = fonctionsCommunes.videsinull(rs.Fields("nomuti"))
            Text_ident.Text = fonctionsCommunes.videsinull(rs.Fields("noidentnat"))
            Text_nom.Text = fonctionsCommunes.videsinull(rs.Fields("nom"))
            Text_prenom.Text = fonctionsCommunes.videsinull(rs.Fields("prenom"))
            Text_ini.Text = fonctionsCommunes.videsinull(rs.Fields("Ini"))
            Text_RPPS.Text = fonctionsCommunes.videsinull(rs.Fields("rpps"))
            Text_AM.Text = fonctionsCommunes.videsinull(rs.Fields("am"))
            Text_spe.Text = fonctionsCommunes.videsinull(rs.Fields("specialite"))
            Dim droits As String = fonctionsCommunes.videsinull(rs.Fields("droits"))
            If droits = "" Then droits = Utilisateurs.droits_defaut()
            load_treeview_droit(droits)
        End If
        rs.Close()
        modenouveau(False)
        lockedcontrol(True)
        _SSCommand1_1.Tag = ""
    End Sub

    Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        If e.IsSelected Then
            e.Item.Focused = True
            afficherUtilisateur(e.Item)
        End If
    End Sub

    ' Nouveau: a blank user with the default rights, filled from the ini picked in Combo_ini.
    Private Sub _SSCommand1_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SSCommand1_0.Click
        videcontrol()
        lockedcontrol(False)
        modenouveau(True)
        Text_user.Focus()
    End Sub

    ' Enregistrer: creates or updates the user, then lists the users again.
    Private Sub _SSCommand1_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SSCommand1_1.Click
        If Trim(Text_user.Text) = "" Then
            MsgBox("Le nom de l'utilisateur est obligatoire.", MsgBoxStyle.Exclamation, "Utilisateurs")
            Text_user.Focus()
            Exit Sub
        End If
        Dim nom As String = Text_user.Text
        save_user()
        Utilisateurs.relire_droits()
        chargerListe("")
        For Each item As ListViewItem In ListView1.Items
            If item.Text = nom Then
                item.Selected = True
                Exit For
            End If
        Next
    End Sub

    ' Supprimer: deletes the user shown, after confirmation.
    Private Sub _SSCommand1_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SSCommand1_2.Click
        If Label_ident.Text = "/" Or ListView1.Items.Count = 0 Then Exit Sub
        If Label_ident.Text = G_IdentUser Then
            MsgBox("L'utilisateur en cours ne peut pas être supprimé.", MsgBoxStyle.Exclamation, "Utilisateurs")
            Exit Sub
        End If
        If MsgBox("Supprimer l'utilisateur " & Text_user.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, "Utilisateurs") <> MsgBoxResult.Yes Then Exit Sub
        dell_user()
        chargerListe("")
    End Sub

    ' Annuler: drops the input and shows the selected user again.
    Private Sub _SSCommand1_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SSCommand1_3.Click
        chargerListe(IIf(Label_ident.Text = "/", "", Label_ident.Text))
    End Sub

    ' Modifier: frees the fields of the user shown.
    Private Sub _SSCommand1_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SSCommand1_4.Click
        If Label_ident.Text = "/" Then Exit Sub
        lockedcontrol(False)
        Text_user.Focus()
    End Sub

    ''' <summary>A click on a right switches it between allowed (Tag "1") and refused ("0").</summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        If e.Node.Level < 2 Or e.Button <> MouseButtons.Left Then Exit Sub
        If CStr(e.Node.Tag) = "0" Then
            e.Node.Tag = "1"
            e.Node.ImageIndex = 12
            e.Node.SelectedImageIndex = 12
        Else
            e.Node.Tag = "0"
            e.Node.ImageIndex = 13
            e.Node.SelectedImageIndex = 13
        End If
        _SSCommand1_1.Tag = "modifie"
    End Sub

    Private Sub Text_modifie(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_AM.TextChanged, Text_ini.TextChanged
        _SSCommand1_1.Tag = "modifie"
    End Sub

    ' The RPPS and the speciality code are digits.
    Private Sub Text_chiffres_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_RPPS.KeyPress, Text_spe.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    ' Long names show whole in the tooltip.
    Private Sub Text_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_nom.MouseEnter, Text_prenom.MouseEnter, Text_user.MouseEnter
        ToolTip1.SetToolTip(CType(sender, Control), CType(sender, Control).Text)
    End Sub

    Private Sub Label5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.Click
        Text_ini.Focus()
    End Sub

    ''' <summary>A user being created or changed and not saved: asks whether to save it.</summary>
    Private Sub FormParamUsers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Text_user.ReadOnly Or Trim(Text_user.Text) = "" Then Exit Sub
        Select Case MsgBox("Enregistrer l'utilisateur " & Text_user.Text & " ?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Utilisateurs")
            Case MsgBoxResult.Yes
                save_user()
                Utilisateurs.relire_droits()
            Case MsgBoxResult.Cancel
                e.Cancel = True
        End Select
    End Sub
End Class
