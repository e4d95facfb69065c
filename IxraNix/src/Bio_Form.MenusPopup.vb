' Partial class code for the biology form that handles the popup menus on the list of past
' results, the form's resizing, the column setup and the type-ahead in two combo boxes. The
' history item runs a query per exam in BioDs for lines with the focused label, converts each
' value and its bounds to one target unit, stores them in Histotab, then fills the list in
' Bio_Histo. The enresize flag is shared by the resize handlers: ResizeBegin sets it, ResizeEnd
' clears it, and the other size handlers skip their work while it is set. Menu items that act on a
' row find the BioTab entry through Bio_Comment.getFocusedBioIdent, and the context menu enables
' them from that entry's unit list and code.
Option Strict Off
Option Explicit On

Imports System.Text.Json
Imports System.Web
Imports Outils = Teleservices.fonctionsCommunes
Imports Teleservices
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Friend Class Bio_Form

#Region "LES MENUS POPUP"
    ''' <summary>
    ''' Builds the history of one exam line across every exam record in BioDs. Each exam's lines
    ''' with the same label come back ordered by result_lign_ex. The target unit is taken from the
    ''' first line that has a LOINC code: the preferred unit stored for that code, or else its
    ''' reference unit. Each later value and its min and max are converted to that unit.
    ''' </summary>
    Private Sub PP1_Historique_Click(sender As Object, e As EventArgs) Handles PP1_Historique.Click
        Dim r As Short
        Dim LibEx As String
        Dim k As Short
        Dim LibHist As String = ""
        Dim UnHist As String = ""
        Dim ValHist As String = ""
        Dim minHist As String = ""
        Dim maxhist As String = ""
        Dim dateHist As String = ""
        Dim commentaire As String = ""

        Bio_Histo.Show()
        Bio_Histo.BackColor = Me.BackColor
        ' The label in the first column of the focused row is the key; lines in other exams are
        ' matched on this exact text.
        r = FisiOldPresc.FocusedItem.Index
        LibEx = FisiOldPresc.Items(r).SubItems(0).Text
        ' Starting at -1 makes the first line land at index 0. If no line matches, N_Histo stays
        ' -1 and the fill loop below adds no rows.
        N_Histo = -1
        Bio_Histo.FisiHisto.Items.Clear()
        ReDim Histotab(0)
        Dim LI As Object
        If Not (BioDs.EOF And BioDs.BOF) Then
            Dim ucodeLoinc As String = ""
            Dim codeLoinc As String = ""
            BioDs.movefirst()
            Do Until BioDs.EOF
                ' Single quotes in the label are doubled so that the SQL string literal stays well
                ' formed.
                BioHisto = BioBd.OpenRecordset("select * from bioligneexamen where ((bioligneexamen.id_exam = " &
                        BioDs.Fields("id_ex").Value & ") and (bioligneexamen.libelle_lign_ex =  '" & LibEx.Replace("'", "''") &
                        "' ))order by bioligneexamen.result_lign_ex ;", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                Do Until BioHisto.EOF
                    Dim codeLoincHist As String = Outils.videsinull(BioHisto("code_loinc"))
                    ' The target unit is set only once, by the first coded line. Lines read before
                    ' it keep their own unit, and their conversion gets an empty target.
                    If ucodeLoinc.Length = 0 And codeLoincHist.Length > 0 Then
                        Dim uniteHist As String = CommunBiologie.getUnitePreferee(BioBd, codeLoincHist)
                        If (uniteHist.Length = 0) Then
                            ' If no preferred unit is stored for the code, the reference unit is
                            ' used instead.
                            ucodeLoinc = CommunBiologie.getUniteReference(codeLoincHist)
                        Else
                            ucodeLoinc = uniteHist
                        End If
                        codeLoinc = codeLoincHist
                    End If
                    N_Histo = N_Histo + 1
                    ReDim Preserve Histotab(N_Histo)

                    BioHisto.Edit()
                    LibHist = Trim$(Outils.videsinull(BioHisto("libelle_lign_ex")))
                    UnHist = Trim$(Outils.videsinull(BioHisto("unite_lign_ex")))
                    ValHist = Trim$(Outils.videsinull(BioHisto("valeur_lign_ex")))

                    ' The dot is swapped for a comma because, under Option Strict Off, the string
                    ' is turned into a Double with the current culture, which must read the comma
                    ' as the decimal separator.
                    ' A line without result (empty value) is listed as it is, with its bounds unconverted.
                    Dim coeff As Double = 1
                    If ValHist <> "" Then
                        ' coeff is the ratio of the stored value to the converted value, so the
                        ' bounds can be scaled by the same factor. If 1.2 becomes 12, coeff is
                        ' 0.1, and a min of 0.8 then becomes 8.
                        Dim newvalue As Double = convertitUnite(UnHist, ucodeLoinc, ValHist.Replace(".", ","), codeLoincHist, codeLoinc)
                        coeff = ValHist.Replace(".", ",") / newvalue
                        ' The converted Double goes back into a string, formatted with the current
                        ' culture.
                        ValHist = newvalue
                    End If

                    ' Once a target unit is known, every line shows that unit rather than the one
                    ' stored with it.
                    If ucodeLoinc.Length > 0 Then
                        UnHist = ucodeLoinc
                    End If

                    minHist = Trim$(Outils.videsinull(BioHisto("min_lign_ex")))
                    ' Bounds are divided by the value's own ratio and rounded to two decimals. An
                    ' empty bound stays empty, and so does a bound on a line without a value,
                    ' since coeff stays 1.
                    If minHist <> "" Then minHist = Math.Round(minHist.Replace(".", ",") / coeff, 2)
                    maxhist = Trim$(Outils.videsinull(BioHisto("max_lign_ex")))
                    If maxhist <> "" Then maxhist = Math.Round(maxhist.Replace(".", ",") / coeff, 2)
                    dateHist = Trim$(Outils.videsinull(BioHisto("result_lign_ex")))
                    commentaire = Trim$(Outils.videsinull(BioHisto("comment_lign_ex")))
                    Histotab(N_Histo).Libhisto = LibHist
                    Histotab(N_Histo).Unit = UnHist
                    Histotab(N_Histo).Value = ValHist
                    Histotab(N_Histo).min = minHist
                    Histotab(N_Histo).max = maxhist
                    Histotab(N_Histo).DateResultat = dateHist
                    Histotab(N_Histo).commentaire = commentaire
                    BioHisto.MoveNext()
                Loop
                BioDs.movenext()
            Loop
            ' The label depends on the code kept from the first coded line. It stays hidden when
            ' no line had a code (no comparability read: Val of "" is 0).
            Bio_Histo.LabeComparable.Visible = Val(CommunBiologie.getComparabiliteUnite(codeLoinc)) = 2

            ' The history list needs at least seven columns; headers and widths are reset each
            ' time the menu item is used.
            With Bio_Histo.FisiHisto
                .Columns(0).Text = "Libellé"
                .Columns(0).Width = 130
                .Columns(1).Text = "Valeur"
                .Columns(1).Width = 60
                .Columns(2).Text = "Unité"
                .Columns(2).Width = 50
                .Columns(3).Text = "Min"
                .Columns(3).Width = 40
                .Columns(4).Text = "Max"
                .Columns(4).Width = 50
                .Columns(5).Text = "Date"
                .Columns(5).Width = 80
                .Columns(6).Text = "Commentaire"
                .Columns(6).Width = 100
            End With
            ' Rows are added in the order they were collected: exams in BioDs order, and results
            ' in order within each exam.
            For k = 0 To N_Histo
                With Bio_Histo.FisiHisto
                    LI = .Items.Add(Histotab(k).Libhisto)
                    LI.SubItems.Add(Histotab(k).Value)
                    LI.SubItems.Add(Histotab(k).Unit)
                    LI.SubItems.Add(Histotab(k).min)
                    LI.SubItems.Add(Histotab(k).max)
                    LI.SubItems.Add(Histotab(k).DateResultat)
                    LI.SubItems.Add(Histotab(k).commentaire)
                End With
            Next k
        End If
    End Sub
    ''' <summary>
    ''' Passes 1 to Comment, while the comment item of the third menu passes 0.
    ''' </summary>
    Private Sub PP1_Ajouter_Click(sender As Object, e As EventArgs) Handles PP1_Ajouter.Click
        Comment(1)
    End Sub

    Private Sub PP2_AjoutAllToOldSup_Click(sender As Object, e As EventArgs) Handles PP2_AjoutAllToOldSup.Click
    End Sub

    Private Sub PP2_AjoutAllToOld_Click(sender As Object, e As EventArgs) Handles PP2_AjoutAllToOld.Click
    End Sub

    ''' <summary>
    ''' Reuses the button's own Click handler through PerformClick, so the behaviour is defined in
    ''' one place.
    ''' </summary>
    Private Sub PP2_AjoutElem_Click(sender As Object, e As EventArgs) Handles PP2_AjoutElem.Click
        CmdSelecLign.PerformClick()
    End Sub

    Private Sub PP2_AjoutListe_Click(sender As Object, e As EventArgs) Handles PP2_AjoutListe.Click
        CmdDown.PerformClick()
    End Sub

    Private Sub PP3_ajoutcomment_Click(sender As Object, e As EventArgs) Handles PP3_ajoutcomment.Click
        Comment(0)
    End Sub

    ''' <summary>
    ''' An entry in state "A" becomes "AS". Every other state, "S" included, becomes "S".
    ''' RechargeTab then rebuilds the display from BioTab.
    ''' </summary>
    Private Sub PP1_Supprimer_Click(sender As Object, e As EventArgs) Handles PP1_Supprimer.Click
        ' With an empty list there is no focused row to act on.
        If FisiOldPresc.Items.Count = 0 Then Exit Sub
        Dim ident As Short = Bio_Comment.getFocusedBioIdent(FisiOldPresc.FocusedItem.Index)

        If BioTab(ident).Etat = "A" Then
            BioTab(ident).Etat = "AS"
        Else
            BioTab(ident).Etat = "S"
        End If
        RechargeTab()
    End Sub

    Private Sub PP3_SuppElem_Click(sender As Object, e As EventArgs) Handles PP3_SuppElem.Click
        CmdCancel.PerformClick()
    End Sub

    Private Sub FisiOldPresc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FisiOldPresc.SelectedIndexChanged

    End Sub
#End Region

#Region "GESTION DE LA DIMENSION DU FORMULAIRE"

    ''' <summary>
    ''' Marks a drag in progress so the other size handlers skip their work, and drops the
    ''' background image for the duration of the drag.
    ''' </summary>
    Private Sub Bio_Form_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        enresize = True
        Me.BackgroundImage = Nothing
    End Sub

    Private Sub Bio_Form_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' When minimized, the handler leaves before enresize is cleared, so the flag stays set.
        If WindowState = FormWindowState.Minimized Then Exit Sub
        enresize = False
        If Not enresize And Me.Visible Then ResizeWallpaper(Me, Me.Name)
        ' TLP0.Tag holds the last "height,width" for which fonts were adjusted, for example
        ' "412,980". Gere_Resize_police runs only when the panel size differs from it.
        If TLP0.Tag <> CStr(TLP0.Height) & "," & CStr(TLP0.Width) Then
            TLP0.Tag = CStr(TLP0.Height) & "," & CStr(TLP0.Width)
            TLP0.SuspendLayout()
            Gere_Resize_police(Me, False)
            TLP0.ResumeLayout()
        End If
    End Sub

    ''' <summary>
    ''' With g_form_max, a maximize is turned back into Normal. Otherwise, outside a drag, a
    ''' maximize or restore starts MDIForm1's wallpaper timer instead of redrawing here.
    ''' </summary>
    Private Sub Bio_Form_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If g_form_max Then
            If WindowState = FormWindowState.Maximized Then WindowState = FormWindowState.Normal
        Else
            If Not enresize And Me.Visible Then
                Select Case WindowState
                    Case FormWindowState.Minimized
                        Exit Sub
                    Case FormWindowState.Maximized
                        MDIForm1.Timer_ResizeWallpaper.Enabled = True
                    Case FormWindowState.Normal
                        MDIForm1.Timer_ResizeWallpaper.Enabled = True
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses Me.Tag as its own size cache, separate from the TLP0.Tag used by ResizeEnd. It does
    ''' nothing during a drag, which is left to ResizeEnd.
    ''' </summary>
    Private Sub TLP0_Resize(sender As Object, e As EventArgs) Handles TLP0.Resize
        If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub
        If enresize Then Exit Sub
        If Me.Tag <> CStr(TLP0.Height) & "," & CStr(TLP0.Width) Then
            Gere_Resize_police(Me, False)
            Me.Tag = CStr(TLP0.Height) & "," & CStr(TLP0.Width)
        End If
    End Sub
    ''' <summary>
    ''' DoubleBuffered is a protected Control property, so it is reached by reflection with Instance
    ''' and NonPublic flags. It is set on the form and on each listed panel and list view.
    ''' </summary>
    Private Sub sub_DoubleBuffered()
        'Retrieve the type of the form

        'Gets informations about the DoubleBuffered property of the form
        Dim t As Type = Me.GetType()
        Dim pi As System.Reflection.PropertyInfo = t.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)

        'Set this property to true
        pi.SetValue(Me, True, Nothing)

        'Set this property to true for all components in which the flickering is annoying (TableLayoutPanel, ListView, and more)
        Dim tTLP0 As Type = TLP0.GetType()
        Dim piTLP0 As System.Reflection.PropertyInfo = tTLP0.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP0.SetValue(TLP0, True, Nothing)
        Dim tTLP1_P1 As Type = TLP1_P1.GetType()
        Dim piTLP1_P1 As System.Reflection.PropertyInfo = tTLP1_P1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP1_P1.SetValue(TLP1_P1, True, Nothing)
        Dim tTLP1_P2 As Type = TLP1_P2.GetType()
        Dim piTLP1_P2 As System.Reflection.PropertyInfo = tTLP1_P2.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP1_P2.SetValue(TLP1_P2, True, Nothing)

        Dim tTLP2 As Type = TLP2.GetType()
        Dim piTLP2 As System.Reflection.PropertyInfo = tTLP2.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP2.SetValue(TLP2, True, Nothing)

        Dim tTLP3 As Type = TLP3.GetType()
        Dim piTLP3 As System.Reflection.PropertyInfo = tTLP3.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP3.SetValue(TLP3, True, Nothing)
        Dim tTLP3_P1 As Type = TLP3_P1.GetType()
        Dim piTLP3_P1 As System.Reflection.PropertyInfo = tTLP3_P1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP3_P1.SetValue(TLP3_P1, True, Nothing)
        Dim tTLP3_P2 As Type = TLP3_P2.GetType()
        Dim piTLP3_P2 As System.Reflection.PropertyInfo = tTLP3_P2.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP3_P2.SetValue(TLP3_P2, True, Nothing)
        Dim tTLP3_P3 As Type = TLP3_P3.GetType()
        Dim piTLP3_P3 As System.Reflection.PropertyInfo = tTLP3_P3.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP3_P3.SetValue(TLP3_P3, True, Nothing)
        Dim tTLP3_P4 As Type = TLP3_P4.GetType()
        Dim piTLP3_P4 As System.Reflection.PropertyInfo = tTLP3_P4.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP3_P4.SetValue(TLP3_P4, True, Nothing)
        Dim tTLP3_P5 As Type = TLP3_P5.GetType()
        Dim piTLP3_P5 As System.Reflection.PropertyInfo = tTLP3_P5.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piTLP3_P5.SetValue(TLP3_P5, True, Nothing)

        Dim tFisiOldPresc As Type = FisiOldPresc.GetType()
        Dim piFisiOldPresc As System.Reflection.PropertyInfo = tFisiOldPresc.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piFisiOldPresc.SetValue(FisiOldPresc, True, Nothing)
        Dim tFisiPresent As Type = FisiPresent.GetType()
        Dim piFisiPresent As System.Reflection.PropertyInfo = tFisiPresent.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piFisiPresent.SetValue(FisiPresent, True, Nothing)
        Dim tFisiPresc As Type = FisiPresc.GetType()
        Dim piFisiPresc As System.Reflection.PropertyInfo = tFisiPresc.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        piFisiPresc.SetValue(FisiPresc, True, Nothing)

    End Sub

#End Region

#Region "CONTEXT_MENU"
    ''' <summary>
    ''' With an empty list, all five row items are disabled. Otherwise the unit cycling item needs
    ''' more than one unit for the focused entry, and the preferred unit item needs a non-empty
    ''' code.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If FisiOldPresc.Items.Count < 1 Then
            PP1_Ajouter.Enabled = False
            PP1_Supprimer.Enabled = False
            PP1_Historique.Enabled = False
            UnitéSuivanteToolStripMenuItem.Enabled = False
            DefinirCommeUnitePrefereeToolStripMenuItem.Enabled = False
        Else
            PP1_Ajouter.Enabled = True
            PP1_Supprimer.Enabled = True
            PP1_Historique.Enabled = True
            Dim ident As Integer = Bio_Comment.getFocusedBioIdent(FisiOldPresc.FocusedItem.Index)


            UnitéSuivanteToolStripMenuItem.Enabled = BioTab(ident).variable.uniteVariable.Count > 1
            DefinirCommeUnitePrefereeToolStripMenuItem.Enabled = BioTab(ident).variable.codeVariable.Length > 0

        End If
    End Sub
#End Region
    ''' <summary>
    ''' Keeps some TLP2 rows sized to the date combo; i counts rows from 1. With a combo 21 high,
    ''' rows 1, 4 and 5 get 22, row 6 gets 23 and row 8 gets 16. Other rows are left alone.
    ''' </summary>
    Private Sub CmbDate_Resize(sender As Object, e As EventArgs) Handles CmbDate.Resize
        If enresize Then Exit Sub
        ' It is skipped while TLP0 is hidden; VisibleChanged shows TLP0 again when the form hides.
        If Not TLP0.Visible Then Exit Sub
        Dim i As Integer
        For Each RS As RowStyle In TLP2.RowStyles
            i = i + 1
            Select Case i
                Case 1, 4, 5 : RS.Height = CmbDate.Height + 1
                Case 6 : RS.Height = CmbDate.Height + 2
                Case 8 : RS.Height = CmbDate.Height - 5
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Only the ninth row of TLP3 follows the date picker, at its height minus 5.
    ''' </summary>
    Private Sub DTPBio_Resize(sender As Object, e As EventArgs) Handles DTPBio.Resize
        If enresize Then Exit Sub
        Dim i As Integer
        For Each RS As RowStyle In TLP3.RowStyles
            i = i + 1
            Select Case i
                Case 9 : RS.Height = DTPBio.Height - 5
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Column widths come from the "biologie" section of the ini file, keys cololdpresc0 to
    ''' cololdpresc5, with the defaults shown.
    ''' </summary>
    Sub InitFisiOldPresc()
        Dim colname As String = "cololdpresc"
        Dim largeur As Integer
        With FisiOldPresc
            .Columns(0).Text = "Examen"
            largeur = GetPrivateProfileInt("biologie", colname & 0, 130, FilenameIni)
            ' The first column falls back to 130 when the saved width is at least the whole list's
            ' width.
            If largeur >= .Width Then largeur = 130
            .Columns(0).Width = largeur

            .Columns(1).Text = "Résultat"
            largeur = GetPrivateProfileInt("biologie", colname & 1, 50, FilenameIni)
            ' The other columns fall back when the saved width reaches fifteen times the default.
            ' A saved 800 for this column is at least 750, so it becomes 52.
            If largeur >= 50 * 15 Then largeur = 50 + 2
            .Columns(1).Width = largeur

            .Columns(2).Text = "Unité"
            largeur = GetPrivateProfileInt("biologie", colname & 2, 33, FilenameIni)
            If largeur >= 33 * 15 Then largeur = 33 + 7
            .Columns(2).Width = largeur

            .Columns(3).Text = "Min"
            largeur = GetPrivateProfileInt("biologie", colname & 3, 33, FilenameIni)
            If largeur >= 33 * 15 Then largeur = 33
            .Columns(3).Width = largeur

            .Columns(4).Text = "Max"
            largeur = GetPrivateProfileInt("biologie", colname & 4, 33, FilenameIni)
            If largeur >= 33 * 15 Then largeur = 33
            .Columns(4).Width = largeur

            .Columns(5).Text = "Commentaire"
            largeur = GetPrivateProfileInt("biologie", colname & 5, 133, FilenameIni)
            If largeur >= 133 * 15 Then largeur = 133
            .Columns(5).Width = largeur

            ' The seventh column is kept at width 0, and ColumnWidthChanging cancels any attempt
            ' to resize it.
            .Columns(6).Text = ""
            .Columns(6).Width = 0
        End With
    End Sub
    Private Sub FisiOldPresc_ColumnWidthChanging(sender As Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles FisiOldPresc.ColumnWidthChanging
        If e.ColumnIndex = 6 Then e.Cancel = True
    End Sub
    Private Sub FisiOldPresc_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles FisiOldPresc.ColumnWidthChanged

    End Sub
    ''' <summary>
    ''' With g_form_max, patient loading runs between SuspendLayout and ResumeLayout, so layout is
    ''' worked out once, after loading.
    ''' </summary>
    Private Sub Bio_Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If enresize Then Exit Sub
        If g_form_max Then
            Me.SuspendLayout()
            load_function_patient()
            Me.ResumeLayout()
        Else
            enresize = False
        End If
    End Sub
    ''' <summary>
    ''' Only when g_form_max is set: showing the form puts it at Left 0, and hiding it moves it
    ''' right by its own width and shows TLP0 again.
    ''' </summary>
    Private Sub Bio_Form_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not g_form_max Then Exit Sub
        If Me.Visible Then
            Me.Left = 0
        Else
            Me.Left = Me.Width
            TLP0.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Records this form's name in varformulaire whenever it loses focus.
    ''' </summary>
    Private Sub Bio_Form_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        varformulaire = Me.Name
    End Sub

    ''' <summary>
    ''' Type-ahead: the text before the caret plus the typed key is looked up, first as an exact
    ''' item and then as a prefix. The rest of the match is left selected, so the next key replaces
    ''' it.
    ''' </summary>
    Private Sub CmbFamille_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbFamille.KeyPress

        ' Control keys such as Backspace skip the lookup and keep their default editing behaviour.
        If Char.IsControl(e.KeyChar) Then
            Return
        End If

        With CmbFamille
            Dim currentText As String =
            .Text.Substring(0, .SelectionStart) & e.KeyChar

            Dim index As Integer =
            .FindStringExact(currentText)
            If index = -1 Then
                index = .FindString(currentText)
            End If

            If index > -1 Then
                .SelectedIndex = index
                .SelectionStart = currentText.Length
                .SelectionLength = .Text.Length - .SelectionStart
                ' Marking the key handled stops the combo from inserting the character a second
                ' time.
                e.Handled = True
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same type-ahead as CmbFamille but with no control-key check, so every key, Backspace
    ''' included, goes through the lookup.
    ''' </summary>
    Private Sub CmbExType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbExType.KeyPress

        With CmbExType
            Dim currentText As String =
            .Text.Substring(0, .SelectionStart) & e.KeyChar

            Dim index As Integer =
            .FindStringExact(currentText)
            If index = -1 Then
                index = .FindString(currentText)
            End If

            If index > -1 Then
                .SelectedIndex = index
                .SelectionStart = currentText.Length
                .SelectionLength = .Text.Length - .SelectionStart
                e.Handled = True
            End If
        End With
    End Sub
    Private Sub CmbFamille_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbFamille.KeyDown

        ' The two flags are combined bitwise. If they share any set bit, vdowncombo is cleared.
        If (vdowncombo And vkeycombo) <> 0 Then
            vdowncombo = 0
        End If
    End Sub

    ''' <summary>
    ''' Steps the focused entry to its next unit, wrapping around. With 3 units, an index of 2
    ''' becomes 3 and then 0. The row's subitems are cleared and rebuilt by chargeLigneCommun for
    ''' the new index, inside BeginUpdate and EndUpdate so the list repaints once.
    ''' </summary>
    Private Sub UnitéSuivanteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnitéSuivanteToolStripMenuItem.Click
        Dim ident As Integer = Bio_Comment.getFocusedBioIdent(FisiOldPresc.FocusedItem.Index)
        If BioTab(ident).variable.uniteVariable.Count > 1 Then
            FisiOldPresc.BeginUpdate()
            BioTab(ident).indexParcoursLie += 1
            BioTab(ident).indexParcoursLie = BioTab(ident).indexParcoursLie Mod BioTab(ident).variable.uniteVariable.Count
            FisiOldPresc.FocusedItem.SubItems.Clear()
            chargeLigneCommun(FisiOldPresc.FocusedItem, BioTab(ident))
            FisiOldPresc.EndUpdate()
            FisiOldPresc.Refresh()
        End If

    End Sub

End Class
