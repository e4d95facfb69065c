Partial Class formparamCompta

    ' A setting was changed, chosen or left after editing: it is marked for saving.
    Private Sub parametre_modifie(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_actes_euro.CheckStateChanged, Check_eurodef.CheckStateChanged, Check_gere_DE.CheckStateChanged, Checkccam.CheckStateChanged, _
            Checkeuro.CheckStateChanged, Checkfisim32.CheckStateChanged, Checkfranc.CheckStateChanged, Checkprintetat.CheckStateChanged, _
            Combotype.SelectedIndexChanged, List1.SelectedIndexChanged, List2.SelectedIndexChanged, _Option1_0.CheckedChanged, _Option1_1.CheckedChanged, _
            _Option1_2.CheckedChanged, _Option4_0.CheckedChanged, _Option4_1.CheckedChanged, SSTab3.SelectedIndexChanged, Text1.TextChanged, Text17.TextChanged, _
            Text18.TextChanged, Text19.TextChanged, Text2.TextChanged, Text20.TextChanged, Text21.TextChanged, Text22.TextChanged, Text23.TextChanged, _
            Text32.TextChanged, Text33.TextChanged, Textsm.TextChanged, Textsml.TextChanged, fileccam.TextChanged, filecompta.TextChanged, numccam.TextChanged, _
            titrecompta.TextChanged, txtTeuro.Leave, txtTeuro.TextChanged, optionfse.CheckedChanged
        ' The Tag holds a Boolean that btOK_Click and FormClosing read with CBool. Any of these
        ' events sets it, including changes made by code, such as Load filling the fields or
        ' List1_afficher filling the bank boxes. That is why Load clears it at its end.
        btOK.Tag = True
    End Sub

    ' The conversion rate is a decimal number: digits and one comma (a point is typed as a comma).
    Private Sub txtTeuro_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeuro.KeyPress
        ' The checks run in order. A point first becomes a comma, then a second comma is refused,
        ' then any other key that is neither a digit nor a control key is refused, which keeps
        ' Backspace working. With "6,5" already typed, a further point or comma is blocked.
        If e.KeyChar = "."c Then e.KeyChar = ","c
        If e.KeyChar = ","c And txtTeuro.Text.Contains(",") Then e.Handled = True
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> ","c Then e.Handled = True
    End Sub

    ' ---- Banks of the practice (BANQUEMEDECIN): List1 lists their ledger accounts; Text16 the ledger account, Text17 the
    ' holder, Text18 the bank, Text19 its address, Text20 .. Text23 the bank code, branch code, account number and key.
    Private m_banque As String = Nothing

    Private Function champs_banque() As TextBox()
        ' The boxes are in the same order as colonnes_banque, so index i pairs a box with its
        ' column: 0 is Text16 with CompteComptable and 7 is Text23 with CleRib. A new array is
        ' built on each call.
        Return New TextBox() {Text16, Text17, Text18, Text19, Text20, Text21, Text22, Text23}
    End Function

    ''' <summary>
    ''' Parameters p0 to p7 in BTenregistrebm_Click follow these positions, so reordering this array
    ''' changes which box fills which column.
    ''' </summary>
    Private Shared ReadOnly colonnes_banque() As String = {"CompteComptable", "Titulaire", "NomBanque", "Domiciliation", "CodeBanque", "CodeGuichet", "NumeroCompte", "CleRib"}

    Private Sub loadbanques()
        List1.Items.Clear()
        ' Only the ledger accounts are listed, sorted. The other bank queries find a row by this
        ' account.
        Dim rs As DAO.Recordset = mydbc.OpenRecordset("select CompteComptable from BANQUEMEDECIN order by CompteComptable", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            List1.Items.Add(Teleservices.fonctionsCommunes.videsinull(rs.Fields("CompteComptable")))
            rs.MoveNext()
        Loop
        rs.Close()
        ' List1 was just cleared, so nothing is selected, and this leaves modify and delete
        ' disabled.
        edition_banque(False)
    End Sub

    ' The fields can be typed in while a bank is created or changed; the buttons follow.
    Private Sub edition_banque(ByVal l_oui As Boolean)
        ' True is edit mode: the fields, save and cancel are on, while new, modify, delete and the
        ' list are off, so the selection cannot change during an edit. False reverses this, and
        ' modify and delete also need a selected bank.
        For Each t As TextBox In champs_banque()
            t.Enabled = l_oui
        Next
        BTenregistrebm.Enabled = l_oui
        BTannulebm.Enabled = l_oui
        BTnouvbm.Enabled = Not l_oui
        BTmodifbm.Enabled = Not l_oui And List1.SelectedIndex >= 0
        BTsupprimbm.Enabled = Not l_oui And List1.SelectedIndex >= 0
        List1.Enabled = Not l_oui
    End Sub

    ' The bank chosen in List1 is shown.
    Private Sub List1_afficher(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        ' The boxes are cleared first, so no selection, or an account with no row, leaves them
        ' empty.
        For Each t As TextBox In champs_banque()
            t.Text = ""
        Next
        If List1.SelectedIndex >= 0 Then
            ' The account goes in as a query parameter instead of being joined into the SQL text,
            ' so quotes in it are compared as plain text.
            Dim qd As DAO.QueryDef = mydbc.CreateQueryDef("", "PARAMETERS pCompte Text; select * from BANQUEMEDECIN where CompteComptable = pCompte")
            qd.Parameters("pCompte").Value = List1.Text
            Dim rs As DAO.Recordset = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not rs.EOF Then
                ' Only the first matching row is read, and each column fills the box at the same
                ' index.
                For i As Integer = 0 To colonnes_banque.Length - 1
                    champs_banque()(i).Text = Teleservices.fonctionsCommunes.videsinull(rs.Fields(colonnes_banque(i)))
                Next
            End If
            rs.Close()
        End If
        edition_banque(False)
    End Sub

    Private Sub BTnouvbm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTnouvbm.Click
        ' Setting the index to -1 runs List1_afficher, which clears the boxes before edit mode
        ' starts. A Nothing m_banque tells the save to insert.
        List1.SelectedIndex = -1
        m_banque = Nothing
        edition_banque(True)
        Text16.Focus()
    End Sub

    Private Sub BTmodifbm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTmodifbm.Click, List1.DoubleClick
        If List1.SelectedIndex < 0 Then Exit Sub
        ' The current account is kept as the old key, so a save updates that row even if Text16 is
        ' changed.
        m_banque = List1.Text
        edition_banque(True)
        Text17.Focus()
    End Sub

    ' The bank created or changed is written (its ledger account is needed).
    Private Sub BTenregistrebm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTenregistrebm.Click
        If Trim(Text16.Text) = "" Then
            MsgBox("Le numéro de compte comptable est obligatoire.", MsgBoxStyle.Exclamation, Me.Text)
            Text16.Focus()
            Exit Sub
        End If
        Dim qd As DAO.QueryDef
        ' Nothing means a new bank, which is inserted. Otherwise the row whose account was
        ' m_banque is updated, and a changed Text16 renames its account.
        If m_banque Is Nothing Then
            qd = mydbc.CreateQueryDef("", "PARAMETERS p0 Text, p1 Text, p2 Text, p3 Text, p4 Text, p5 Text, p6 Text, p7 Text; INSERT INTO BANQUEMEDECIN (" & String.Join(", ", colonnes_banque) & ") VALUES (p0, p1, p2, p3, p4, p5, p6, p7)")
        Else
            qd = mydbc.CreateQueryDef("", "PARAMETERS p0 Text, p1 Text, p2 Text, p3 Text, p4 Text, p5 Text, p6 Text, p7 Text, pAncien Text; UPDATE BANQUEMEDECIN SET CompteComptable = p0, Titulaire = p1, NomBanque = p2, Domiciliation = p3, CodeBanque = p4, CodeGuichet = p5, NumeroCompte = p6, CleRib = p7 WHERE CompteComptable = pAncien")
            qd.Parameters("pAncien").Value = m_banque
        End If
        For i As Integer = 0 To colonnes_banque.Length - 1
            ' Every value is trimmed before it is written.
            qd.Parameters("p" & i).Value = Trim(champs_banque()(i).Text)
        Next
        qd.Execute()
        ' The account is kept before loadbanques clears the list. Selecting it again runs
        ' List1_afficher, which shows the saved row and leaves edit mode. If the account is not
        ' found, IndexOf gives -1 and nothing is selected.
        Dim compte As String = Trim(Text16.Text)
        loadbanques()
        List1.SelectedIndex = List1.Items.IndexOf(compte)
    End Sub

    Private Sub BTannulebm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTannulebm.Click
        ' This shows the selected bank again from the database, or empty boxes, and leaves edit
        ' mode, so typed values are dropped.
        List1_afficher(List1, EventArgs.Empty)
    End Sub

    Private Sub BTsupprimbm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTsupprimbm.Click
        If List1.SelectedIndex < 0 Then Exit Sub
        If MsgBox("Supprimer la banque " & List1.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' Every row with this account is deleted, and the reload leaves no bank selected.
        Dim qd As DAO.QueryDef = mydbc.CreateQueryDef("", "PARAMETERS pCompte Text; DELETE FROM BANQUEMEDECIN WHERE CompteComptable = pCompte")
        qd.Parameters("pCompte").Value = List1.Text
        qd.Execute()
        loadbanques()
    End Sub

    ' ---- Devices (card readers) of the practice: List2 their names, Text32 the name, Text33 the approval number,
    ' kept in the user's ini ([appareils] name=approval number).
    Private m_appareil As String = Nothing

    Private Sub loadappareils()
        List2.Items.Clear()
        Dim buffer As String = Space(4096)
        ' With a Nothing key, GetPrivateProfileString fills the buffer with the section's key
        ' names separated by null characters. Splitting on character 0 and skipping the empty
        ' pieces gives one name per device, and the 4096-character buffer caps how many fit.
        Dim n As Integer = GetPrivateProfileString("appareils", Nothing, "", buffer, 4096, Filenameini)
        For Each cle As String In Strings.Left(buffer, n).Split(ChrW(0))
            If cle <> "" Then List2.Items.Add(cle)
        Next
        edition_appareil(False)
    End Sub

    Private Sub edition_appareil(ByVal l_oui As Boolean)
        ' This follows the same edit and view switch as edition_banque.
        Text32.Enabled = l_oui
        Text33.Enabled = l_oui
        bte.Enabled = l_oui
        bta.Enabled = l_oui
        btn.Enabled = Not l_oui
        btm.Enabled = Not l_oui And List2.SelectedIndex >= 0
        bts.Enabled = Not l_oui And List2.SelectedIndex >= 0
        List2.Enabled = Not l_oui
    End Sub

    Private Sub List2_afficher(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List2.SelectedIndexChanged
        Text32.Text = IIf(List2.SelectedIndex >= 0, List2.Text, "")
        ' The approval number is the ini value stored under the device name, and it is empty when
        ' nothing is selected.
        Text33.Text = IIf(List2.SelectedIndex >= 0, lireini("appareils", List2.Text, ""), "")
        edition_appareil(False)
    End Sub

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn.Click
        ' Setting the index to -1 runs List2_afficher, which clears both boxes. A Nothing
        ' m_appareil marks a new device.
        List2.SelectedIndex = -1
        m_appareil = Nothing
        edition_appareil(True)
        Text32.Focus()
    End Sub

    Private Sub btm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btm.Click, List2.DoubleClick
        If List2.SelectedIndex < 0 Then Exit Sub
        ' The old name is kept so a rename can remove its key.
        m_appareil = List2.Text
        edition_appareil(True)
        Text33.Focus()
    End Sub

    Private Sub bte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bte.Click
        Dim nom As String = Trim(Text32.Text)
        If nom = "" Then
            Text32.Focus()
            Exit Sub
        End If
        ' A Nothing value deletes the old key, so a rename moves the entry to the new name. When a
        ' new device takes an existing name, ecrire overwrites that device's number.
        If m_appareil IsNot Nothing And m_appareil <> nom Then WritePrivateProfileString("appareils", m_appareil, Nothing, Filenameini)
        ecrire("appareils", nom, Trim(Text33.Text))
        loadappareils()
        ' The device is reselected by name after the reload, which runs List2_afficher and leaves
        ' edit mode.
        List2.SelectedIndex = List2.Items.IndexOf(nom)
    End Sub

    Private Sub bta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bta.Click
        List2_afficher(List2, EventArgs.Empty)
    End Sub

    Private Sub bts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bts.Click
        If List2.SelectedIndex < 0 Then Exit Sub
        If MsgBox("Supprimer l'appareil " & List2.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' Writing Nothing as the value removes the key from the [appareils] section.
        WritePrivateProfileString("appareils", List2.Text, Nothing, Filenameini)
        loadappareils()
    End Sub

    ' ---- Other buttons
    ' The settings of the other accounting program (path, window title, window state) are shown or hidden.
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        panelpathcompta.Visible = Not panelpathcompta.Visible
    End Sub

    ' The practitioner of the CCAM assistant is set again: his number is cleared.
    Private Sub BT_reinit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_reinit.Click
        ' Clearing the text raises parametre_modifie, so the form is marked as changed.
        numccam.Text = ""
    End Sub

    ' The file of the care sheets tab: chosen, then opened for changes.
    Private Sub btpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btpar.Click
        MDIForm1.CMDialog1Open.Filter = "*.*|*.*"
        MDIForm1.CMDialog1Open.FileName = Text1.Text
        ' A cancelled dialog leaves Text1 unchanged.
        If MDIForm1.CMDialog1Open.ShowDialog() = DialogResult.OK Then Text1.Text = MDIForm1.CMDialog1Open.FileName
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' The file opens with its associated program only when a path is set and the file exists.
        ' Otherwise nothing happens.
        If Text1.Text <> "" AndAlso System.IO.File.Exists(Text1.Text) Then System.Diagnostics.Process.Start(Text1.Text)
    End Sub
End Class
