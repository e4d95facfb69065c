Imports VB = Microsoft.VisualBasic

' The parts of frmOrdoStructAjout that its code calls and its events need: loading the window,
' the current treatments (gridTEC) and the history (gridHIS) of the patient, adding a manual line
' and the duration fields.
Partial Friend Class frmOrdoStructAjout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the sort column and direction of gridHIS between header clicks, so a second click on
    ''' the same column can reverse the order.
    ''' </summary>
    Private lvwColumnSorter As ListViewColumnSorter

    ''' <summary>Codes of cbDuree_En, in the order of its items.</summary>
    Private Const CODES_DUREE As String = "NHJSMA"

    Private Sub frmOrdoStructAjout_Load(sender As Object, e As EventArgs) Handles Me.Load
        centerform(Me)
        colorform()
        ' Columns are added only when a list has none. Both lists then share one layout whose
        ' indexes LigneListe, AfficherInformationsLigne and ImprimerListe rely on: 0 start, 1
        ' label, 2 posology, 3 duration, 4 end, 5 state.
        For Each g As ListView In New ListView() {gridTEC, gridHIS}
            If g.Columns.Count = 0 Then
                g.Columns.Add("Début", 80)
                g.Columns.Add("Libellé", 300)
                g.Columns.Add("Posologie", 200)
                g.Columns.Add("Durée", 70)
                g.Columns.Add("Fin", 80)
                g.Columns.Add("Etat", 90)
            End If
        Next
        ' The three pick lists are filled before any field is set from the caller or from an
        ' edited line.
        load_prescription_manuelle()
        ' Cleared on each load, so the caller only sees True when something was added, renewed or
        ' stopped during this showing.
        Enregistrement = False
        ' An unset start date becomes today, so the end date computed by PM_CalculerChampsDuree
        ' always has a start.
        If DateDebut = Date.MinValue Then DateDebut = Today
        ' Setting the text raises tbDuree_TextChanged, which already recomputes the end date from
        ' the default duration.
        tbDuree.Text = IIf(DefautDuree > 0, CStr(DefautDuree), "")
        ' Appending "J" makes an empty unit fall back to days. Example: "s" gives "S", at index 3
        ' in CODES_DUREE, and "" gives "J", at index 2. A letter not in CODES_DUREE gives -1,
        ' which Math.Max turns into 0.
        cbDuree_En.SelectedIndex = Math.Max(0, CODES_DUREE.IndexOf(UCase(VB.Left(DefautDureeEn & "J", 1))))
        If cbSelEtat.Items.Count > 0 Then cbSelEtat.SelectedIndex = 0
        _obTEC_0.Checked = True
        ' The e-Prescription search keeps the rows of the current patient (its birth date, as the patient screen shows it).
        Tb_nom.Text = Form2.nom.Text
        tb_prenom.Text = Form2.Prenom.Text
        tb_dnaiss.Text = Form2.dnaiss.Text
        ' An edited line (Index > 0) is shown in the manual entry.
        If Index > 0 AndAlso Index <= UBound(S_General.OrdoStruct_Renamed.Lignes) Then
            With S_General.OrdoStruct_Renamed.Lignes(Index)
                tbLibelle.Text = .Libelle
                tbPosologie.Text = .Posologie
                tbCommentaire.Text = .Commentaire
                tbPresentation.Text = .Presentation
                tbNombreUP.Text = .NombreUP
                tbPrix.Text = IIf(.prix <> 0, CStr(.prix), "")
                tbFois.Text = .NbRenouv
                tbDuree.Text = IIf(.duree > 0, CStr(.duree), "")
                ' A unit letter not found in CODES_DUREE selects index 0, as on load.
                If .Duree_En <> "" Then cbDuree_En.SelectedIndex = Math.Max(0, CODES_DUREE.IndexOf(UCase(.Duree_En)))
                cbTLC.Checked = .TLC
                cbLocation.Checked = .Location
                cbNonRemb.Checked = .NonRemb
                cbHN.Checked = .HN
                ' The OLE zero date and Date.MinValue both count as "no start date", and the form
                ' keeps its own DateDebut in that case.
                If .DateDebut <> Date.FromOADate(0) And .DateDebut <> Date.MinValue Then DateDebut = .DateDebut
            End With
            ' The caption tells the user that the click overwrites the edited line instead of
            ' adding one.
            btnAjouterManuel.Text = "Modifier"
        End If
        TEC_Afficher()
        ' True also rebuilds the word list of cbSelMot from the patient's lines.
        HIS_Afficher(True)
        SSTab1.SelectedIndex = 0
    End Sub

    Private Sub frmOrdoStructAjout_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Turns off the refresh timer that cbSel_Changed restarts, so it stays off once the window
        ' is closed.
        TimerHIS.Enabled = False
    End Sub

    ''' <summary>The state of a stored line: stopped, finished or in progress.</summary>
    Private Function EtatLigne(ByVal rs As DAO.Recordset) As String
        ' Checks run in order and the first match wins. A stopped line is "Arrêté" even if it is
        ' long term or has no end. A long-term line, a null end, or an end of today or later gives
        ' "En cours". Example: not stopped, not TLC, end yesterday gives "Terminé". TEC_Afficher
        ' and HIS_Afficher compare these exact strings.
        If CBool(fonctionsCommunes.zerosinull(rs.Fields("Supprime"))) Then Return "Arrêté"
        If CBool(fonctionsCommunes.zerosinull(rs.Fields("TLC"))) Then Return "En cours"
        If IsDBNull(rs.Fields("DateFin").Value) Then Return "En cours"
        If CDate(rs.Fields("DateFin").Value) >= Today Then Return "En cours"
        Return "Terminé"
    End Function

    Private Function LigneListe(ByVal rs As DAO.Recordset) As ListViewItem
        Dim item As New ListViewItem(fonctionsCommunes.videsinulldate(rs.Fields("DateDebut")).ToString("dd/MM/yyyy"))
        item.SubItems.Add(fonctionsCommunes.videsinull(rs.Fields("Libelle")))
        item.SubItems.Add(fonctionsCommunes.videsinull(rs.Fields("Posologie")))
        item.SubItems.Add(S_DeterminerLibelleDuree(fonctionsCommunes.zerosinull(rs.Fields("Duree")), fonctionsCommunes.videsinull(rs.Fields("Duree_En"))))
        item.SubItems.Add(If(Not IsDate(rs.Fields("DateFin").Value), "", Format(rs.Fields("DateFin").Value, "dd/MM/yyyy")))
        item.SubItems.Add(EtatLigne(rs))
        ' The line's database Id is kept in Tag. AfficherInformationsLigne, the stop handlers and
        ' the renewal handlers read the line back from it.
        item.Tag = CInt(rs.Fields("Id").Value)
        Return item
    End Function

    Private Function LignesPatient() As DAO.Recordset
        ' The patient id goes in as a parameter. Newest start dates come first, and lines that
        ' start on the same day keep their Numero order.
        Dim qdf As DAO.QueryDef = IxraNixDb.CreateQueryDef("", "PARAMETERS pPatient Long; select * from S_LigneOrdo where IdPatient = pPatient order by DateDebut desc, Numero")
        qdf.Parameters("pPatient").Value = IdPatient
        Return qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
    End Function

    ''' <summary>The current treatments of the patient (all the lines with the second option).</summary>
    Private Sub TEC_Afficher()
        Dim rs As DAO.Recordset
        ' Without a database the list is left as it is.
        If IxraNixDb Is Nothing Then Exit Sub
        gridTEC.Items.Clear()
        rs = LignesPatient()
        While Not rs.EOF
            ' The lines of the prescription being written are not offered again.
            If CInt(fonctionsCommunes.zerosinull(rs.Fields("IdOrdo"))) <> IdOrdoStruct Or IdOrdoStruct = 0 Then
                ' With the second option every line is listed. Otherwise only lines whose state is
                ' "En cours" are listed.
                If _obTEC_1.Checked Or EtatLigne(rs) = "En cours" Then gridTEC.Items.Add(LigneListe(rs))
            End If
            rs.MoveNext()
        End While
        rs.Close()
    End Sub

    ''' <summary>
    ''' The history of the patient's lines, filtered by the selection zone (word, dates, long
    ''' term, ALD, state). Remplir also refills the list of words.
    ''' </summary>
    Private Sub HIS_Afficher(ByVal Remplir As Boolean)
        Dim rs As DAO.Recordset
        Dim libelle As String
        Dim dateRef As Date
        If IxraNixDb Is Nothing Then Exit Sub
        gridHIS.Items.Clear()
        ' The word list is only rebuilt when asked, so a filter refresh keeps the word the user
        ' picked.
        If Remplir Then cbSelMot.Items.Clear()
        rs = LignesPatient()
        While Not rs.EOF
            libelle = fonctionsCommunes.videsinull(rs.Fields("Libelle"))
            If Remplir And libelle <> "" Then
                ' The trailing space makes Split return at least one element. Example: "
                ' Doliprane 500" gives "Doliprane". Each word is added once.
                Dim mot As String = VB.Split(Trim(libelle) & " ", " ")(0)
                If mot <> "" And Not cbSelMot.Items.Contains(mot) Then cbSelMot.Items.Add(mot)
            End If
            Dim garder As Boolean = True
            ' Each filter can only clear garder, so a row is shown only if it passes all of them.
            ' InStr with CompareMethod.Text ignores case.
            If Trim(tbSelMot.Text) <> "" And InStr(1, libelle, Trim(tbSelMot.Text), CompareMethod.Text) = 0 Then garder = False
            If cbSelMot.Text <> "" And InStr(1, libelle, cbSelMot.Text, CompareMethod.Text) = 0 Then garder = False
            If cbSelTLC.Checked And Not CBool(fonctionsCommunes.zerosinull(rs.Fields("TLC"))) Then garder = False
            If cbSelALD.Checked And Not CBool(fonctionsCommunes.zerosinull(rs.Fields("ALD"))) Then garder = False
            ' Index 0 means no state filter. Otherwise a row passes when cbSelEtat.Text starts
            ' with its state. Index 2 also accepts stopped rows, and index 3 also accepts finished
            ' rows.
            If cbSelEtat.SelectedIndex > 0 AndAlso EtatLigne(rs) <> VB.Left(cbSelEtat.Text, Len(EtatLigne(rs))) Then
                If Not (cbSelEtat.SelectedIndex = 2 And EtatLigne(rs) = "Arrêté") And Not (cbSelEtat.SelectedIndex = 3 And EtatLigne(rs) = "Terminé") Then garder = False
            End If
            ' Index 1 filters on the end date, and any other choice filters on the start date.
            dateRef = IIf(cbSelDate.SelectedIndex = 1, fonctionsCommunes.videsinulldate(rs.Fields("DateFin")), fonctionsCommunes.videsinulldate(rs.Fields("DateDebut")))
            ' Both bounds are inclusive. Text that is not a date disables its bound.
            If IsDate(tbSelDateDebut.Text) AndAlso dateRef < CDate(tbSelDateDebut.Text) Then garder = False
            If IsDate(tbSelDateFin.Text) AndAlso dateRef > CDate(tbSelDateFin.Text) Then garder = False
            If garder Then gridHIS.Items.Add(LigneListe(rs))
            rs.MoveNext()
        End While
        rs.Close()
    End Sub

    ''' <summary>Shows what is stored for the focused line of a list.</summary>
    Private Sub AfficherInformationsLigne(ByVal g As ListView)
        Dim qdf As DAO.QueryDef
        Dim rs As DAO.Recordset
        If g.FocusedItem Is Nothing Then Exit Sub
        ' The line is read again by its Tag id to get the comment and the stop details, which the
        ' list does not hold.
        qdf = IxraNixDb.CreateQueryDef("", "PARAMETERS pId Long; select * from S_LigneOrdo where id = pId")
        qdf.Parameters("pId").Value = CInt(g.FocusedItem.Tag)
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not rs.EOF Then
            ' Start and end are taken from list columns 0 and 4 as shown, not from the record.
            Dim texte As String = fonctionsCommunes.videsinull(rs.Fields("Libelle")) & vbCrLf & _
                fonctionsCommunes.videsinull(rs.Fields("Posologie")) & vbCrLf & _
                fonctionsCommunes.videsinull(rs.Fields("Commentaire")) & vbCrLf & vbCrLf & _
                "Début : " & g.FocusedItem.SubItems(0).Text & "   Fin : " & g.FocusedItem.SubItems(4).Text & vbCrLf & _
                "Etat : " & EtatLigne(rs)
            ' The stop details (who stopped the line and when) are added only for a stopped line.
            If CBool(fonctionsCommunes.zerosinull(rs.Fields("Supprime"))) Then
                texte &= vbCrLf & "Arrêté par " & fonctionsCommunes.videsinull(rs.Fields("SupprimePar")) & " le " & fonctionsCommunes.videsinulldate(rs.Fields("DateSuppression")).ToString("dd/MM/yyyy")
            End If
            MsgBox(texte, MsgBoxStyle.Information, "Informations")
        End If
        rs.Close()
    End Sub

    Private Sub gridHIS_DoubleClick(sender As Object, e As EventArgs) Handles gridHIS.DoubleClick
        AfficherInformationsLigne(gridHIS)
    End Sub

    Private Sub gridTEC_DoubleClick(sender As Object, e As EventArgs) Handles gridTEC.DoubleClick
        AfficherInformationsLigne(gridTEC)
    End Sub

    ''' <summary>Adds the manual line (or updates the edited one) in the prescription.</summary>
    Private Sub btnAjouterManuel_Click(sender As Object, e As EventArgs) Handles btnAjouterManuel.Click
        Dim ligne As S_General.T_LigneOrdoStruct = Nothing
        ' Text typed or picked in the combos fills an empty label or posology field.
        If Trim(tbLibelle.Text) = "" And Trim(Comboordonnance.Text) <> "" Then tbLibelle.Text = Trim(Comboordonnance.Text)
        If Trim(tbPosologie.Text) = "" And Trim(comboposologie.Text) <> "" Then tbPosologie.Text = Trim(comboposologie.Text)
        If Trim(tbLibelle.Text) = "" Then
            MsgBox("Saisissez le libellé de la ligne.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Cleans the numbers and recomputes the end date, so dtpDateFin matches the duration when
        ' it is copied below.
        PM_ControlerChampsDuree()
        PM_CalculerChampsDuree(False)
        ' When editing, the stored line is the base, so fields this handler does not set keep
        ' their values.
        If Index > 0 AndAlso Index <= UBound(S_General.OrdoStruct_Renamed.Lignes) Then ligne = S_General.OrdoStruct_Renamed.Lignes(Index)
        With ligne
            .IdPatient = IdPatient
            .IdOrdo = IdOrdoStruct
            .Libelle = Trim(tbLibelle.Text)
            .Posologie = Trim(tbPosologie.Text)
            .Commentaire = Trim(tbCommentaire.Text)
            .Presentation = Trim(tbPresentation.Text)
            .NombreUP = Trim(tbNombreUP.Text)
            ' Val only reads a dot as the decimal sign. Example: "12,50" becomes "12.50", which
            ' gives 12.5.
            .prix = CSng(Val(Replace(tbPrix.Text, ",", ".")))
            .NbRenouv = Trim(tbFois.Text)
            .duree = CShort(Val(tbDuree.Text))
            ' The unit letter is taken from its position in CODES_DUREE. Example: index 2 gives
            ' Mid("NHJSMA", 3, 1) = "J".
            .Duree_En = IIf(cbDuree_En.SelectedIndex >= 0, Mid(CODES_DUREE, cbDuree_En.SelectedIndex + 1, 1), "")
            .TLC = cbTLC.Checked
            .Location = cbLocation.Checked
            .NonRemb = cbNonRemb.Checked
            .HN = cbHN.Checked
            .PosoManu = True
            .DateDebut = DateDebut
            .DateFin = dtpDateFin.Value.Date
            ' Only a new line gets id 0, OLE zero dates and a one-element Pathologies array. An
            ' edited line keeps its own values.
            If Index = 0 Then
                .idLigneOrdo = 0
                .DateRenouvellement = Date.FromOADate(0)
                .DateSuppression = Date.FromOADate(0)
                ReDim .Pathologies(0)
            End If
        End With
        If Index > 0 AndAlso Index <= UBound(S_General.OrdoStruct_Renamed.Lignes) Then
            S_General.OrdoStruct_Renamed.Lignes(Index) = ligne
        Else
            ' A new line goes after InsererApres. The counter then moves on, so the next added
            ' line follows this one.
            S_InsererLigneTableau(S_General.OrdoStruct_Renamed.Lignes, ligne, InsererApres)
            InsererApres = InsererApres + 1
        End If
        Enregistrement = True
        ' Entry fields are emptied only after an addition, so several lines can be typed in a row.
        ' Duration and unit are kept.
        If Index = 0 Then
            tbLibelle.Text = "" : tbPosologie.Text = "" : tbCommentaire.Text = "" : tbPresentation.Text = ""
            tbNombreUP.Text = "" : tbPrix.Text = "" : tbFois.Text = ""
            Comboordonnance.Text = "" : comboposologie.Text = ""
        End If
    End Sub

    ''' <summary>Keeps only digits in the duration and the renewal count.</summary>
    Private Sub PM_ControlerChampsDuree()
        ' Val keeps the leading number. Example: "10j" becomes "10" and "abc" becomes "0". The new
        ' text raises TextChanged again, and that second pass finds a number and changes nothing.
        If tbDuree.Text <> "" And Not IsNumeric(tbDuree.Text) Then tbDuree.Text = CStr(Val(tbDuree.Text))
        If tbFois.Text <> "" And Not IsNumeric(tbFois.Text) Then tbFois.Text = CStr(Val(tbFois.Text))
    End Sub

    ''' <summary>
    ''' The end date from the start date, the duration and its unit, counted once more for each
    ''' renewal. DepuisDateFin computes the duration in days from the end date instead.
    ''' </summary>
    Private Sub PM_CalculerChampsDuree(ByVal DepuisDateFin As Boolean)
        Dim duree As Integer = CInt(Val(tbDuree.Text))
        ' One period plus one per renewal, with negative counts treated as 0. Example: 10 days and
        ' 2 renewals give fois 3, so the end is 30 days after the start.
        Dim fois As Integer = 1 + Math.Max(0, CInt(Val(tbFois.Text)))
        Dim debut As Date = DateDebut.Date
        If DepuisDateFin Then
            ' Backwards computation: the unit is forced to days, and the day count is split evenly
            ' over the periods. Example: 31 days and fois 3 give 10. Setting the unit and the text
            ' fires their handlers, which compute dtpDateFin forward again.
            If dtpDateFin.Value.Date >= debut Then
                cbDuree_En.SelectedIndex = 2
                tbDuree.Text = CStr(DateDiff(DateInterval.Day, debut, dtpDateFin.Value.Date) \ fois)
            End If
            Exit Sub
        End If
        ' A long-term line, a missing duration or no unit makes the end equal to the start.
        If cbTLC.Checked Or duree <= 0 Or cbDuree_En.SelectedIndex < 0 Then
            dtpDateFin.Value = debut
            Exit Sub
        End If
        Select Case Mid(CODES_DUREE, cbDuree_En.SelectedIndex + 1, 1)
            ' The start is taken at midnight, so minutes and hours count from 00:00.
            Case "N" : dtpDateFin.Value = debut.AddMinutes(duree * fois)
            Case "H" : dtpDateFin.Value = debut.AddHours(duree * fois)
            Case "J" : dtpDateFin.Value = debut.AddDays(duree * fois)
            Case "S" : dtpDateFin.Value = debut.AddDays(7 * duree * fois)
            Case "M" : dtpDateFin.Value = debut.AddMonths(duree * fois)
            Case "A" : dtpDateFin.Value = debut.AddYears(duree * fois)
        End Select
    End Sub

    Private Sub tbDuree_TextChanged(sender As Object, e As EventArgs) Handles tbDuree.TextChanged
        PM_ControlerChampsDuree()
        PM_CalculerChampsDuree(False)
    End Sub

    Private Sub cbDuree_En_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDuree_En.SelectedIndexChanged
        PM_CalculerChampsDuree(False)
    End Sub

    Private Sub dtpDateFin_ValueChanged(sender As Object, e As EventArgs) Handles dtpDateFin.ValueChanged
        ' Only a change made by the user in the picker runs the backwards computation. The values
        ' that PM_CalculerChampsDuree sets itself do not.
        If dtpDateFin.Focused Then PM_CalculerChampsDuree(True)
    End Sub

    Private Sub obTEC_CheckedChanged(sender As Object, e As EventArgs) Handles obTEC.CheckedChanged
        ' CheckedChanged fires for the button that is turned off and for the one that is turned
        ' on. Refreshing only for the checked one rebuilds the list once.
        If CType(sender, RadioButton).Checked Then TEC_Afficher()
    End Sub

    Private Sub cbSel_Changed(sender As Object, e As EventArgs) Handles cbSelDate.SelectedIndexChanged, cbSelEtat.SelectedIndexChanged, cbSelMot.SelectedIndexChanged, cbSelPatho.SelectedIndexChanged, cbSelTLC.CheckStateChanged, cbSelALD.CheckStateChanged, tbSelDateDebut.TextChanged
        ' Turning the timer off and on restarts its countdown, so a burst of filter changes leads
        ' to a single tick.
        TimerHIS.Enabled = False
        TimerHIS.Enabled = True
    End Sub

    Private Sub gridTEC_Click(sender As Object, e As EventArgs) Handles gridTEC.Click, gridHIS.Click
        btnInfosTEC.Enabled = gridTEC.FocusedItem IsNot Nothing
        btnInfosHIS.Enabled = gridHIS.FocusedItem IsNot Nothing
    End Sub

    Private Sub grid_BeforeLabelEdit(sender As Object, e As LabelEditEventArgs) Handles gridTEC.BeforeLabelEdit, gridHIS.BeforeLabelEdit
        ' List labels are read-only.
        e.CancelEdit = True
    End Sub

    Private Sub gridHIS_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles gridHIS.ColumnClick
        ' Clicking the same column reverses the order, and a new column starts ascending.
        If e.Column = lvwColumnSorter.SortColumn Then
            lvwColumnSorter.Order = IIf(lvwColumnSorter.Order = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        Else
            lvwColumnSorter.SortColumn = e.Column
            lvwColumnSorter.Order = SortOrder.Ascending
        End If
        gridHIS.Sort()
    End Sub

    Private Sub gridTEC_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles gridTEC.ColumnClick
        ' Without a custom sorter, the ListView sorts by the item text, which is the start date
        ' column. Each click flips the direction.
        gridTEC.Sorting = IIf(gridTEC.Sorting = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        gridTEC.Sort()
    End Sub

    ''' <summary>Stops the focused current treatment, as btnstopHIS does for the history.</summary>
    Private Sub btnstopTEC_Click(sender As Object, e As EventArgs) Handles btnstopTEC.Click, mnuTEC_stop.Click
        If gridTEC.FocusedItem Is Nothing Then Exit Sub
        ' btnstopHIS works on gridHIS.FocusedItem, so the history is emptied and given a copy of
        ' the focused treatment as its only, focused row.
        gridHIS.Items.Clear()
        Dim item As ListViewItem = gridHIS.Items.Add(gridTEC.FocusedItem.Clone())
        ' Tag is set explicitly because btnstopHIS reads the line id from it.
        item.Tag = gridTEC.FocusedItem.Tag
        item.Focused = True
        btnstopHIS_Click(btnstopHIS, EventArgs.Empty)
        ' Both lists are rebuilt to show the new state and to replace the temporary history. False
        ' keeps the word list.
        TEC_Afficher()
        HIS_Afficher(False)
    End Sub

    Private Sub mnutec_infos_Click(sender As Object, e As EventArgs) Handles mnutec_infos.Click
        AfficherInformationsLigne(gridTEC)
    End Sub

    ''' <summary>Prints the list shown (current treatments or history) to the chosen printer.</summary>
    Private Sub ImprimerListe(ByVal g As ListView, ByVal titre As String)
        Dim doc As New System.Drawing.Printing.PrintDocument()
        Dim lignes As New List(Of String)
        lignes.Add(titre)
        lignes.Add("")
        For Each it As ListViewItem In g.Items
            ' Prints columns 0, 1, 2, 3 and 5. The end date is left out.
            lignes.Add(it.SubItems(0).Text & "  " & it.SubItems(1).Text & "  " & it.SubItems(2).Text & "  " & it.SubItems(3).Text & "  " & it.SubItems(5).Text)
        Next
        ' The counter lives outside the handler, so each PrintPage call continues from the first
        ' line the previous page did not print.
        Dim n As Integer = 0
        AddHandler doc.PrintPage, Sub(s As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
                                      Dim y As Single = ev.MarginBounds.Top
                                      Dim f As New System.Drawing.Font("Arial", 9)
                                      ' Lines are drawn until the list ends or the next line would
                                      ' start below the bottom margin.
                                      While n < lignes.Count And y < ev.MarginBounds.Bottom
                                          ev.Graphics.DrawString(lignes(n), f, System.Drawing.Brushes.Black, ev.MarginBounds.Left, y)
                                          y += f.GetHeight(ev.Graphics)
                                          n += 1
                                      End While
                                      ev.HasMorePages = n < lignes.Count
                                  End Sub
        Dim dlg As New PrintDialog()
        dlg.Document = doc
        ' Nothing is printed if the dialog is cancelled.
        If dlg.ShowDialog() = DialogResult.OK Then doc.Print()
    End Sub

    Private Sub BtnImprimerTEC_Click(sender As Object, e As EventArgs) Handles BtnImprimerTEC.Click, mnutec_imprimer.Click
        ImprimerListe(gridTEC, "Traitements en cours")
    End Sub

    Private Sub BtnImprimerHIS_Click(sender As Object, e As EventArgs) Handles BtnImprimerHIS.Click
        ImprimerListe(gridHIS, "Historique des traitements")
    End Sub

End Class
