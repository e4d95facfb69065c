Option Strict Off
Option Explicit On

''' <summary>
''' Event handlers of the colleagues screen that no code handled: the search fields, the list,
''' the new / save / cancel / close buttons, the associated-practitioner buttons and the fields
''' whose change offers the save.
''' </summary>
Partial Friend Class Formconf
    Inherits System.Windows.Forms.Form

    ' Search: the list follows the five search fields half a second after the last key.
    Private Sub _R_nom_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _R_nom_0.TextChanged, _R_nom_1.TextChanged, _R_nom_2.TextChanged, _R_nom_3.TextChanged, _R_nom_4.TextChanged
        ' Switching the timer off and on again restarts its countdown, so each key typed in a
        ' search field pushes the reload back and only a pause in typing lets Timer1_Tick run.
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The timer is stopped before reloading so that one pause in typing gives a single reload
        ' rather than one per tick.
        Timer1.Enabled = False
        loadlistconf(True)
    End Sub

    Private Sub btRecherche_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btRecherche.Click
        ' Stopping the pending timer keeps a recent keystroke from reloading the list a second
        ' time after this search.
        Timer1.Enabled = False
        loadlistconf(True)
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.SelectedIndexChanged
        ' The event is also raised when the selection becomes empty, and SelectedIndices(0) would
        ' then fail.
        If ListView1.SelectedIndices.Count = 0 Then Exit Sub
        ' Clearing the "new" mark means a later save edits the chosen row instead of adding one.
        BTnouvelexam.Tag = ""
        affichedetail(ListView1.SelectedIndices(0))
    End Sub

    ''' <summary>A click on a column header sorts the list on it.</summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Tag "autre" makes the screen work on the table named in vtb_confautre. Any other tag
        ' uses "confrere". varsorted keeps the chosen order for later reloads and for the export.
        Dim l_table As String = IIf(CStr(Me.Tag) = "autre", vtb_confautre, "confrere")
        Select Case e.Column
            Case 0 : varsorted = l_table & ".nom, " & l_table & ".prenom"
            Case 1 : varsorted = l_table & ".prenom, " & l_table & ".nom"
            Case 2 : varsorted = "specialites.specialite, " & l_table & ".nom"
            Case 3 : varsorted = l_table & ".ville, " & l_table & ".nom"
            Case 4 : varsorted = l_table & ".tel"
            ' A column past the fifth leaves the order as it is and skips the reload.
            Case Else : Exit Sub
        End Select
        loadlistconf(True)
    End Sub

    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ListView1.KeyUp
        ' The Delete key obeys the same rule as the delete button, so it does nothing while that
        ' button is disabled.
        If e.KeyCode = Keys.Delete And BTsupprimexam.Enabled Then delconf()
    End Sub

    ' The detail fields: a change offers the save; the field with the focus is pale yellow.
    Private Sub champ_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Anom.TextChanged, Aprenom.TextChanged, Aadresse.TextChanged, Acp.TextChanged, ComboAville.TextChanged, Atel.TextChanged, AtelP.TextChanged, Afax.TextChanged, Aemail.TextChanged, Combo2.TextChanged, Combo3.TextChanged, tbRPPS.TextChanged, Check1.CheckedChanged, Combo2.SelectedIndexChanged, Combo3.SelectedIndexChanged, ComboAville.SelectedIndexChanged
        rafraichirEnregistrerTextChanged()
    End Sub

    Private Sub champ_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Anom.Enter, Aprenom.Enter, Aadresse.Enter, Acp.Enter, ComboAville.Enter, Atel.Enter, AtelP.Enter, Afax.Enter, Aemail.Enter, Combo2.Enter, Combo3.Enter
        CType(sender, Control).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    End Sub

    Private Sub champ_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Anom.Leave, Aprenom.Leave, Aadresse.Leave, Acp.Leave, ComboAville.Leave, Atel.Leave, AtelP.Leave, Afax.Leave, Aemail.Leave, Combo1.Leave, Combo2.Leave, Combo3.Leave
        CType(sender, Control).BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub champ_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Acp.KeyPress, Combo1.KeyPress, Combo2.KeyPress, Combo3.KeyPress, ComboAville.KeyPress
        ' Typing a double quote gives a single quote in these fields, so no double quote reaches
        ' the stored values.
        If e.KeyChar = Chr(34) Then e.KeyChar = Chr(39)
    End Sub

    ''' <summary>The town list follows the postcode typed.</summary>
    Private Sub ComboAville_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles ComboAville.DropDown
        ' The town choices are looked up from the text in Acp each time the list opens.
        CP_VILLE.rechercher_ville(Acp, ComboAville, varpathcdb)
    End Sub

    Private Sub BTnouvelexam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTnouvelexam.Click
        degriseall()
        ' Anote and autres are cleared along with the address fields, so a new entry starts with
        ' no note and no other details.
        For Each l_ctrl As Control In New Control() {Anom, Aprenom, Aadresse, Acp, ComboAville, Atel, AtelP, Afax, Aemail, Combo1, Combo2, Combo3, tbRPPS, autres, Anote}
            l_ctrl.Text = ""
        Next
        Label_ID.Text = ""
        Check1.Checked = False
        ' The "new" mark makes BTenregistrexam_Click add a row even when an item is still selected
        ' in the list.
        BTnouvelexam.Tag = "new"
        BTenregistrexam.Enabled = True
        BTannulexam.Enabled = True
        Anom.Focus()
    End Sub

    ''' <summary>Writes the colleague shown (a new one, or the one chosen in the list).</summary>
    Private Sub BTenregistrexam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTenregistrexam.Click
        Dim l_table As String = IIf(CStr(Me.Tag) = "autre", vtb_confautre, "confrere")
        Dim rs As DAO.Recordset
        Dim l_ident As Integer
        If Trim(Anom.Text) = "" Then
            MsgBox("Le nom est obligatoire.", MsgBoxStyle.Exclamation, Me.Text)
            Anom.Focus()
            Exit Sub
        End If
        ' A save with nothing selected also adds a row, so l_ident stays 0 and marks the record as
        ' new further down.
        If CStr(BTnouvelexam.Tag) = "new" Or ListView1.SelectedItems.Count = 0 Then
            rs = mydb.OpenRecordset(l_table, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            rs.AddNew()
        Else
            ' SubItems(5) holds identconfrere. Val gives 0 for text that is not a number.
            l_ident = Val(ListView1.SelectedItems(0).SubItems(5).Text)
            Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pId Long; select * from " & l_table & " where identconfrere = pId")
            qd.Parameters("pId").Value = CLng(l_ident)
            rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' If the row is no longer in the table, nothing is written and the save buttons stay
            ' enabled.
            If rs.EOF Then
                rs.Close()
                Exit Sub
            End If
            rs.Edit()
        End If
        rs.Fields("nom").Value = Trim(Anom.Text)
        rs.Fields("prenom").Value = Trim(Aprenom.Text)
        rs.Fields("adresse").Value = Trim(Aadresse.Text)
        rs.Fields("cpa").Value = Trim(Acp.Text)
        rs.Fields("ville").Value = Trim(ComboAville.Text)
        rs.Fields("tel").Value = Trim(Atel.Text)
        rs.Fields("telp").Value = Trim(AtelP.Text)
        rs.Fields("fax").Value = Trim(Afax.Text)
        rs.Fields("Email").Value = Trim(Aemail.Text)
        rs.Fields("civilite").Value = Trim(Combo2.Text)
        rs.Fields("Titre").Value = Trim(Combo3.Text)
        rs.Fields("identifiant").Value = Trim(tbRPPS.Text)
        rs.Fields("autres").Value = Trim(autres.Text)
        ' identspe is written only when Combo1's index lies within myarrayspe. Otherwise an edited
        ' row keeps its old specialty.
        If Combo1.SelectedIndex >= 0 AndAlso myarrayspe IsNot Nothing AndAlso Combo1.SelectedIndex <= UBound(myarrayspe) Then
            rs.Fields("identspe").Value = Val(myarrayspe(Combo1.SelectedIndex))
        End If
        rs.Update()
        rs.Close()
        ' For a row just added, the highest identconfrere in the table is taken as its id.
        ' videsinull covers an empty result.
        If l_ident = 0 Then
            rs = mydb.OpenRecordset("select max(identconfrere) as dernier from " & l_table, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not rs.EOF Then l_ident = Val(videsinull(rs.Fields("dernier")))
            rs.Close()
        End If
        ' For the treating practitioners of the patient, the note and the agreement go with the link.
        If CStr(Me.Tag) = "traitant" And Val(identgene) > 0 Then
            rs = medtraitantDe(l_ident)
            If Not rs.EOF Then
                rs.Edit()
                rs.Fields("Texte").Value = Anote.Text
                rs.Fields("convention").Value = IIf(Check1.Checked, "TRT", "")
                rs.Update()
            End If
            rs.Close()
        End If
        BTnouvelexam.Tag = ""
        BTenregistrexam.Enabled = False
        BTannulexam.Enabled = False
        loadlistconf(False)
        ' listpos selects the saved colleague again by id once the list has been reloaded.
        listpos(CStr(l_ident))
        ' If Form2 is open, its list of treating doctors is reloaded so the change shows there
        ' too.
        If is_form_load("Form2") Then LoadCombomedtrait()
    End Sub

    Private Sub BTannulexam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTannulexam.Click
        BTnouvelexam.Tag = ""
        BTenregistrexam.Enabled = False
        BTannulexam.Enabled = False
        ' Cancel shows the selected colleague again, or calls affichedetail with no index when
        ' nothing is selected.
        If ListView1.SelectedIndices.Count > 0 Then affichedetail(ListView1.SelectedIndices(0)) Else affichedetail()
    End Sub

    Private Sub BTfermexam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfermexam.Click
        If BTenregistrexam.Enabled Then
            ' Answering No closes the screen and drops the changes.
            If MsgBox("Enregistrer les modifications ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then BTenregistrexam_Click(BTenregistrexam, EventArgs.Empty)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Attaches the colleague shown to the patient's practitioners (table medtraitant); Button1
    ''' marks him as the declared treating doctor (convention TRT).
    ''' </summary>
    Private Sub ajoute_praticien(ByVal l_traitant As Boolean)
        Dim rs As DAO.Recordset
        ' A patient id of 0, or no selected colleague, leaves the links untouched.
        If ListView1.SelectedItems.Count = 0 Or Val(identgene) = 0 Then Exit Sub
        Dim l_ident As Integer = Val(ListView1.SelectedItems(0).SubItems(5).Text)
        rs = medtraitantDe(l_ident)
        ' A missing link is created, and an existing one is edited, so a colleague gets at most
        ' one row per patient from this method.
        If rs.EOF Then
            rs.AddNew()
            rs.Fields("identgene").Value = Val(identgene)
            rs.Fields("identconfrere").Value = l_ident
        Else
            rs.Edit()
        End If
        ' Without l_traitant the convention is left as it is, so Bt_ajoutpratasso never removes a
        ' TRT mark already set.
        If l_traitant Then rs.Fields("convention").Value = "TRT"
        rs.Update()
        rs.Close()
        If is_form_load("Form2") Then Form2.Loadlistmedtrait()
    End Sub

    ''' <summary>
    ''' Bt_ajoutpratasso and Button2 both attach the colleague without the treating-doctor mark.
    ''' </summary>
    Private Sub Bt_ajoutpratasso_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_ajoutpratasso.Click, Button2.Click
        ajoute_praticien(False)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ajoute_praticien(True)
    End Sub

    ''' <summary>In search mode the colleague shown becomes the search criterion, and the screen closes.</summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' The criterion is the id from column 5, set only while Form2 is in search mode. The
        ' screen closes in either case.
        If CStr(Form2.SSCommand1.Tag) = "recherche" Then Form2.critere.Text = Trim(ListView1.SelectedItems(0).SubItems(5).Text)
        Me.Close()
    End Sub

    ''' <summary>The list of colleagues shown, to the export program (FMie).</summary>
    Private Sub Bt_exporterliste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_exporterliste.Click
        ' The export always reads the confrere table, in the order from the last column clicked.
        ExportDossiers.ExporterDossiers(Filenameini, "select * from confrere order by " & varsorted)
    End Sub

    ''' <summary>The link (medtraitant) between the colleague l_ident and the current patient, to edit.</summary>
    Private Function medtraitantDe(ByVal l_ident As Integer) As DAO.Recordset
        ' The two parameters are typed Long, so the ids go into the query as values and are never
        ' pasted into the SQL text.
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pConf Long, pIdent Long; select * from medtraitant where identconfrere = pConf and identgene = pIdent")
        qd.Parameters("pConf").Value = CLng(l_ident)
        qd.Parameters("pIdent").Value = CLng(Val(identgene))
        ' Callers test EOF to choose between AddNew and Edit, and they close the recordset
        ' themselves.
        Return qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
    End Function

End Class
