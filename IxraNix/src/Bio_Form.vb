' Manages a biology prescription screen. It fills ListViews from DAO recordsets: FisiPresent holds
' exam-type lines, FisiPresc the lines being prescribed and FisiOldPresc a previous prescription.
' Selection handlers position the shared recordsets (BioMs, BioTs, BioPs, BioDDs) with MoveFirst
' followed by Move(index), so each combo's item order must match its recordset's row order. Flags
' shared across handlers (vdowncombo/vkeycombo, EnCouRequet, ModifOldPresc, enresize, me_hided,
' varEXIT) decide when lists reload and how closing behaves. Column widths are read from and
' written to the "biologie" section of the INI file Filenameini. Unless varEXIT is set, closing
' hides and resets the form rather than destroying it.
Imports Teleservices.fonctionsCommunes

Partial Friend Class Bio_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends four subitems from the current record, each passed through videsinull and Trim. The
    ''' recordset must already sit on a row and expose unite_lign_ex, min_lign_ex, max_lign_ex and
    ''' comment_lign_ex.
    ''' </summary>
    Private Sub chargeLigneCommunDeSQL(ByRef mItem As ListViewItem, sql As DAO.Recordset)
        mItem.SubItems.Add(Trim(videsinull(sql.Fields("unite_lign_ex"))))
        mItem.SubItems.Add(Trim(videsinull(sql.Fields("min_lign_ex"))))
        mItem.SubItems.Add(Trim(videsinull(sql.Fields("max_lign_ex"))))
        mItem.SubItems.Add(Trim(videsinull(sql.Fields("comment_lign_ex"))))
    End Sub

    ''' <summary>
    ''' Adds one ListView row per record, from the first record to EOF, with libelle_lign_ex_type as
    ''' the row text. Existing items are kept, so callers clear the list first when they want a
    ''' fresh one. A caller whose recordset may be empty checks EOF/BOF before calling, as CmbExType
    ''' does.
    ''' </summary>
    Public Sub RemplirGrilleAvecResultats(ByRef Sql As DAO.Recordset, ByRef MSF As ListView)
        Dim mItem As ListViewItem
        Dim sLibelleLigneCourante As String

        ' Rewinding here lets the same BioPs be listed again, as CmdDown does after CmbExType or
        ' CmdAll has already walked it to EOF.
        Sql.MoveFirst()
        While Not Sql.EOF
            sLibelleLigneCourante = Trim(videsinull(Sql.Fields("libelle_lign_ex_type")))
            mItem = MSF.Items.Add(sLibelleLigneCourante)

            ' The order of the SubItems.Add calls fixes the column each value lands in: unit,
            ' min, max, then comment (a prescription has no result column).
            chargeLigneCommunDeSQL(mItem, Sql)

            Sql.MoveNext()
        End While
    End Sub

    ''' <summary>
    ''' Fills a row from one type_biologie element. The text is the variable label. The subitems
    ''' come from the uniteVariable entry chosen by indexParcoursLie (value, unit, low reference,
    ''' high reference), followed by the comment.
    ''' </summary>
    Public Sub chargeLigneCommun(ByRef mItem As ListViewItem, ByRef BioTab As Teleservices.CommunBiologie.type_biologie)
        mItem.Text = BioTab.variable.libelleVariable
        mItem.SubItems.Add(BioTab.variable.uniteVariable(BioTab.indexParcoursLie).valeurVariable)
        mItem.SubItems.Add(BioTab.variable.uniteVariable(BioTab.indexParcoursLie).uniteVariable)
        mItem.SubItems.Add(BioTab.variable.uniteVariable(BioTab.indexParcoursLie).lowRef)
        mItem.SubItems.Add(BioTab.variable.uniteVariable(BioTab.indexParcoursLie).highRef)
        mItem.SubItems.Add(BioTab.Comment)
        mItem.SubItems.Add(BioTab.Comment)
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub CmbExType_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbExType.LostFocus


        ' Column 0 is set to 100 and column 1 to 17. MouseLeave applies the same two widths, so
        ' either event leaves TLP3_P3 in this layout.
        TLP3_P3.ColumnStyles(0).Width = 100
        TLP3_P3.ColumnStyles(1).Width = 17

    End Sub

    Private Sub CmbExType_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbExType.MouseLeave


        TLP3_P3.ColumnStyles(0).Width = 100
        TLP3_P3.ColumnStyles(1).Width = 17

    End Sub
    Private Sub CmbExType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbExType.SelectedIndexChanged


        ' Reloads only when both flags are set. CmbFamille_DropDown sets both, and Activated
        ' clears both, so a selection change made by code after activation does not reload.
        If (vdowncombo And vkeycombo) Then
            ' Clearing vdowncombo at once means only one reload follows each drop-down.
            vdowncombo = False

            CmbFamille.BackColor = FisiOldPresc.BackColor

            Cursor.Current = Cursors.WaitCursor

            FisiPresent.Items.Clear()

            ' The combo index maps to a record position: after MoveFirst, Move(3) lands on the
            ' fourth row of BioMs, whose id_ex_type then filters the lines.
            Dim Index As Short = CmbExType.SelectedIndex
            BioMs.MoveFirst()
            BioMs.Move(Index) '' position sur le record selectionne 

            ' charger les lignes associes a cet metier type  
            BioPs = BioBd.OpenRecordset("select *, unite_lign_ex_type as unite_lign_ex, min_lign_ex_type as min_lign_ex, max_lign_ex_type as max_lign_ex, comment_lign_ex_type as comment_lign_ex from bioligneexamentype where id_ex =" & CLng(BioMs.Fields("id_ex_type").Value) & " order by BIOligneexamentype.libelle_lign_ex_type", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions, System.Reflection.Missing.Value)

            'remplir FisiPresent a partir de biops
            If Not BioPs.EOF And Not BioPs.BOF Then
                ' The query aliases the *_type columns to the names chargeLigneCommunDeSQL reads,
                ' so the same filler serves exam-type lines.
                RemplirGrilleAvecResultats(BioPs, FisiPresent)
            End If

            RendreBo()
        End If

        ' vkeycombo becomes True whether or not a reload ran, so after the first change only
        ' vdowncombo decides.
        vkeycombo = True

        ' On the path without a reload the cursor was never set to wait, and this simply keeps it
        ' at the default.
        Cursor.Current = Cursors.Default

    End Sub


    ''' <summary>
    ''' Collapses column 1 to 1 and gives column 2 the panel width minus column 0 and one more. For
    ''' example, panel 400 and column 0 at 100 give column 2 a width of 299. It also sets both
    ''' flags, which makes the next CmbExType selection reload its lines.
    ''' </summary>
    Private Sub CmbFamille_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbFamille.DropDown
        TLP3_P2.ColumnStyles(1).Width = 1
        TLP3_P2.ColumnStyles(2).Width = TLP3_P2.Width - (TLP3_P2.ColumnStyles(0).Width + 1)
        vkeycombo = True
        vdowncombo = True
    End Sub
    ''' <summary>
    ''' Leave sets column 0 to 1 and column 1 to the full panel width. MouseLeave instead sets
    ''' column 1 to 100 and column 2 to 17, so the final layout depends on which event fired last.
    ''' </summary>
    Private Sub CmbFamille_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbFamille.Leave
        TLP3_P2.ColumnStyles(0).Width = 1
        TLP3_P2.ColumnStyles(1).Width = TLP3_P2.Width
    End Sub

    Private Sub CmbFamille_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFamille.MouseLeave
        TLP3_P2.ColumnStyles(1).Width = 100
        TLP3_P2.ColumnStyles(2).Width = 17

    End Sub
    Private Sub CmbLabo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbLabo.SelectedIndexChanged

        ' At -1 (no selection) BioTs is left where it is. Otherwise the record at the selected
        ' index fills the laboratory boxes, trimmed, with nulls shown as empty text.
        If CmbLabo.SelectedIndex <> -1 Then
            BioTs.MoveFirst()
            BioTs.Move(CmbLabo.SelectedIndex)

            TxtNomLabo.Text = Trim(videsinull(BioTs.Fields("nom_labo")))
            TxtAd1.Text = Trim(videsinull(BioTs.Fields("Ad1_labo")))
            TxtAd2.Text = Trim(videsinull(BioTs.Fields("ad2_labo")))
            TxtCp.Text = Trim(videsinull(BioTs.Fields("cp_labo")))
            TxtVille.Text = Trim(videsinull(BioTs.Fields("ville_labo")))
            TxtTel.Text = Trim(videsinull(BioTs.Fields("tel1_labo")))

        End If

    End Sub

    Private Sub CmbLabo_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbLabo.DropDown
    End Sub


    Private Sub CmbLabo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbLabo.Leave

    End Sub
    ''' <summary>
    ''' Shows a previous exam: it selects the matching CmbDate item, reads the bioexamen row for its
    ''' comment, laboratory and result date, loads the exam's lines into BioTab, stamps each line
    ''' with the exam id, refreshes the display and finally clears ModifOldPresc.
    ''' </summary>
    Private Sub CmbLibelEx_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbLibelEx.SelectedIndexChanged
        Dim AncienIdExam As Integer
        Dim i As Short

        If EnCouRequet Then Exit Sub

        'Il faut eviter un double appel a cette function
        EnCouRequet = True
        i = 0
        ' The date label is emptied before the new exam's data is shown.
        LblDate.Text = ""


        ' AncienIdExam receives the id of the selected exam.
        AncienIdExam = CType(CmbLibelEx.SelectedItem, ValueDescriptionPair).Value

        ' Every CmbDate item with the same id is selected in turn, so with duplicates the last one
        ' stays selected. With no match CmbDate keeps its previous selection, which the id
        ' stamping below then reads.
        For i = 0 To CmbDate.Items.Count - 1 Step 1

            If CType(CmbDate.Items(i), ValueDescriptionPair).Value = AncienIdExam Then
                CmbDate.SelectedIndex = i

            Else
            End If
        Next i

        ''''''''''''''''''''''''''''''''''''''''''''''''''
        ' prescription anterieure 
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        FisiOldPresc.Items.Clear()
        ' The id is an Integer concatenated into the SQL; the snapshot recordset is read only.
        BioDDs = BioBd.OpenRecordset("select * from bioexamen where bioexamen.id_ex = " & AncienIdExam & "  ;", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions, System.Reflection.Missing.Value)


        If Not BioDDs.EOF And Not BioDDs.BOF Then
            If Not IsDBNull(BioDDs.Fields("Commentaire").Value) Then
                TxtComGenOld.Text = Trim(CStr(BioDDs.Fields("Commentaire").Value))

            Else
                TxtComGenOld.Text = ""
            End If
        End If

        ' The laboratory is matched by id, and Exit For keeps the first match. A null id_labo
        ' clears the selection. Setting SelectedIndex fires CmbOldLabo_SelectedIndexChanged.
        If Not IsDBNull(BioDDs.Fields("id_labo").Value) Then
            For i = 0 To CmbOldLabo.Items.Count - 1 Step 1
                If CType(CmbOldLabo.Items(i), ValueDescriptionPair).Value = BioDDs.Fields("id_labo").Value Then
                    CmbOldLabo.SelectedIndex = i
                    Exit For
                End If
            Next i
        Else
            CmbOldLabo.SelectedIndex = -1
        End If
        ' The result date of the exam shown (today while it has none), as its save writes it.
        DTPResult.Value = IIf(IsDBNull(BioDDs.Fields("date_result").Value), Today, BioDDs.Fields("date_result").Value)


        ''''''''''''''''''''''''''''''''''''''''''''''''''
        'V0.50.05 ' Utiliser CommunBiologie.chargeTypeBiologieDeDataBase
        ''''''''''''''''''''''''''''''''''''''''''''''''''

        'charger les valeur dans un table structures 

        BioTab = Teleservices.CommunBiologie.chargeTypeBiologieDeDataBase(BioBd, AncienIdExam)

        'creer les variable de navegation

        '''''''''''''''variable de navegation''''''''''''''' 
        For i = 0 To BioTab.Count - 1 Step 1
            ' Each loaded line receives the id of the CmbDate selection, which the loop above
            ' aligned with this exam when a match exists. N_Element grows by the line count and is
            ' not reset in this handler.
            BioTab(i).id_exam = CType(CmbDate.SelectedItem, ValueDescriptionPair).Value
            ' VARIABLE DE NAVIGATION ENTRE LES LIGNES

            N_Element = N_Element + 1

        Next i

        ' afficher dans le fisi present les valeurs du dataset
        If BioTab.Count > 0 Then
            ' ShowEcarDate runs only when the exam has at least one line.
            ShowEcarDate()
        End If

        Call RechargeTab()
        ' The exam shown fills its comment, laboratory and result date, whose change handlers mark it changed: it is not.
        ModifOldPresc = False
        RendreBo()
        Call InitSSR()

        ' EnCouRequet is reset only here, at the normal end of the handler.
        EnCouRequet = False

    End Sub

    Private Sub CmbLibelEx_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbLibelEx.DropDown


    End Sub

    ''' <summary>
    ''' Any laboratory change marks the old prescription as modified, enables the save-result and
    ''' cancel buttons and calls ModeRec.
    ''' </summary>
    Private Sub CmbOldLabo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbOldLabo.SelectedIndexChanged
        ModifOldPresc = True
        SSCmdSResult.Enabled = True
        SSCmdanul.Enabled = True
        ModeRec()

    End Sub
    Private Sub CmbOldLabo_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbOldLabo.DropDown

    End Sub

    ''' <summary>
    ''' Resets FisiPresent's headers and widths, then lists every exam-type line from
    ''' Ligne_examen_type, whatever its type. BioPs is replaced, so a later CmdDown copies all of
    ''' these lines.
    ''' </summary>
    Private Sub CmdAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAll.Click

        InitFisiPresc(FisiPresent)
        FisiPresent.Items.Clear()

        'charge tous les examens bio type et remplir FisiPresent

        BioPs = BioBd.OpenRecordset("select * from Ligne_examen_type order by Ligne_examen_type.libelle_lign_ex_type ;", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions, System.Reflection.Missing.Value)

        RemplirGrilleAvecResultats(BioPs, FisiPresent)

        RendreBo()
    End Sub
    Private Sub CmdAllCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAllCancel.Click
        ' Empties the prescribed list.
        FisiPresc.Items.Clear()
        RendreBo()
    End Sub
    Public Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        ' The guard avoids Items(0) on an empty list.
        If FisiPresc.Items.Count = 0 Then Exit Sub
        Dim ItemSelect As Integer

        Try
            ' With no focused item, FocusedItem is Nothing and reading Index throws. The catch
            ' then falls back to 0, so the first row is removed.
            ItemSelect = FisiPresc.FocusedItem.Index

        Catch exp As Exception
            ItemSelect = 0

        End Try
        FisiPresc.Items(ItemSelect).Remove()

        RendreBo()

    End Sub

    Private Sub CmdConfigLabo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdConfigLabo.Click


        ' The laboratory dialog opens only when ModOldPresc returns False. The laboratory combos
        ' are reloaded either way.
        If Not ModOldPresc() Then

            Bio_Labo.ShowDialog()
        End If

        '        init de la combo labo (liste de labo fr ajout et modif )
        load_combos_labo()


    End Sub

    Public Sub CmdDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDown.Click

        ' Appends every row of the current BioPs (last loaded by CmbExType or CmdAll) to FisiPresc
        ' without clearing it, so repeated clicks add the lines again.
        Cursor.Current = Cursors.WaitCursor
        FisiPresc.Visible = False ' evite l'affichage brutal
        RemplirGrilleAvecResultats(BioPs, FisiPresc)
        RendreBo()
        FisiPresc.Visible = True  ' reaffiche le fisi prescrit 
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPrint.Click
        ' A call made while the button is disabled does nothing.
        If Not CmdPrint.Enabled Then Exit Sub
        bio_rapport.ShowDialog()

    End Sub

    Private Sub CmdSelecLign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSelecLign.Click
        ' Reuses the FisiPresent double-click handler, passing FisiPresent as the sender.
        FisiPresent_DoubleClick(FisiPresent, New System.EventArgs())
    End Sub
    Private Sub DTPResult_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPResult.TextChanged

        ' Any change of the result date marks the old prescription as modified, with the same
        ' effects as a laboratory change.
        ModifOldPresc = True
        SSCmdSResult.Enabled = True
        SSCmdanul.Enabled = True
        ModeRec()
    End Sub
    ''' <summary>
    ''' Records this form in varformulaire and returns early while enresize is set by the hide path
    ''' of FormClosing. A hidden form reloads the patient. A visible, maximized form reloads only
    ''' when LblNom differs from Form2.nom, that is, when the patient changed.
    ''' </summary>
    Private Sub Bio_Form_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        varformulaire = Me.Name
        If enresize Then
            Exit Sub

        End If

        varEXIT = False

        If me_hided Then
            load_function_patient()
            If g_form_max Then Me.Visible = True
        Else

            If g_form_max Then
                If Trim(LblNom.Text) <> Form2.nom.Text Then
                    Call RAZ_function()
                    Call load_function_patient()
                End If
            End If
        End If
        enresize = False
        ' Assigning 0 sets these Booleans to False, so CmbExType does not reload until the next
        ' CmbFamille drop-down.
        vdowncombo = 0
        vkeycombo = 0
        initbtsave()
        initmenuobjet()
    End Sub
    Private Sub Bio_Form_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus
        varformulaire = Me.Name
    End Sub
    Private Sub Bio_Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        sub_DoubleBuffered()


        ' Layout is suspended and TLP0 hidden while the form and patient data load, then TLP0 is
        ' shown once.
        Me.SuspendLayout()
        TLP0.Visible = False


        load_function_form()

        load_function_patient()

        TLP0.Visible = True
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Writes the widths of columns 0 to 5 under keys cololdpresc0 to cololdpresc5 in section
    ''' "biologie". The return value of each write is not checked.
    ''' </summary>
    Public Sub isaveFisiOldPresc()
        Dim i As Integer
        Dim aKeyName As String

        aKeyName = "cololdpresc"
        ' init de largeur des colonnes
        i = WritePrivateProfileString("biologie", aKeyName & "0", CStr(FisiOldPresc.Columns(0).Width), Filenameini)
        i = WritePrivateProfileString("biologie", aKeyName & "1", CStr(FisiOldPresc.Columns(1).Width), Filenameini)
        i = WritePrivateProfileString("biologie", aKeyName & "2", CStr(FisiOldPresc.Columns(2).Width), Filenameini)
        i = WritePrivateProfileString("biologie", aKeyName & "3", CStr(FisiOldPresc.Columns(3).Width), Filenameini)
        i = WritePrivateProfileString("biologie", aKeyName & "4", CStr(FisiOldPresc.Columns(4).Width), Filenameini)

        ' real col id
        i = WritePrivateProfileString("biologie", aKeyName & "5", CStr(FisiOldPresc.Columns(5).Width), Filenameini)

    End Sub


    Public Sub isaveFisiPresc(ByRef l_LV As ListView)
        Dim i As Integer
        Dim aKeyName As String

        ' The key prefix depends on which list is passed. Only columns 0 to 4 are saved; hidden
        ' column 5 is not.
        If l_LV Is FisiPresent Then
            aKeyName = "colpresent"
        Else
            aKeyName = "colpresc"
        End If

        ' init de largeur des colonnes
        With l_LV
            i = WritePrivateProfileString("biologie", aKeyName & "0", CStr(.Columns(0).Width), Filenameini)
            i = WritePrivateProfileString("biologie", aKeyName & "1", CStr(.Columns(1).Width), Filenameini)
            i = WritePrivateProfileString("biologie", aKeyName & "2", CStr(.Columns(2).Width), Filenameini)
            i = WritePrivateProfileString("biologie", aKeyName & "3", CStr(.Columns(3).Width), Filenameini)
            i = WritePrivateProfileString("biologie", aKeyName & "4", CStr(.Columns(4).Width), Filenameini)

        End With

    End Sub

    ''' <summary>
    ''' Sets headers and widths from the INI file, falling back to defaults when a stored value is
    ''' too large. Column 0 is reset to 130 when its value reaches the list width. For columns 1 to
    ''' 4 the limit is 15 times the default. For example, column 1 has default 33 and limit 495, so
    ''' a stored 500 becomes 33+7=40. Columns 2 and 3 fall back to 33, and column 4 to 170 (limit
    ''' 2550).
    ''' </summary>
    Public Sub InitFisiPresc(ByRef FISI As ListView)

        ' gerer hidden col globals: 
        Dim aKeyName As String
        Dim ValDefault As Integer
        Dim value As Integer
        Dim s_titre As String
        s_titre = ""
        ' gerer ici les id_ex dans une colonne cachee si possible.


        With FISI
            If FISI Is FisiPresent Then
                aKeyName = "colpresent"
                s_titre = "Examen"
            Else
                aKeyName = "colpresc"
                s_titre = "Examen"
            End If


            .Columns(0).Text = s_titre
            ValDefault = 130
            value = GetPrivateProfileInt("biologie", aKeyName & "0", ValDefault, Filenameini)
            If value >= .Width Then
                value = ValDefault
            End If
            .Columns(0).Width = value

            ' init de largeur des colonnes
            .Columns(1).Text = "Unité"
            ValDefault = 33
            value = GetPrivateProfileInt("biologie", aKeyName & "1", ValDefault, Filenameini)
            If value >= ValDefault * 15 Then
                value = ValDefault + 7
            End If
            .Columns(1).Width = value

            .Columns(2).Text = "Min"
            ValDefault = 33
            value = GetPrivateProfileInt("biologie", aKeyName & "2", ValDefault, Filenameini)
            If value >= ValDefault * 15 Then
                value = ValDefault
            End If
            .Columns(2).Width = value

            .Columns(3).Text = "Max"
            ValDefault = 33
            value = GetPrivateProfileInt("biologie", aKeyName & "3", ValDefault, Filenameini)
            If value >= ValDefault * 15 Then
                value = ValDefault
            End If
            .Columns(3).Width = value

            .Columns(4).Text = "Commentaire"
            ValDefault = 170
            value = GetPrivateProfileInt("biologie", aKeyName & "4", ValDefault, Filenameini)
            If value >= ValDefault * 15 Then
                value = ValDefault
            End If
            .Columns(4).Width = value

            ' real col id
            .Columns(5).Text = ""
            ' Column 5 has zero width and an empty header, so it stays invisible.
            .Columns(5).Width = 0
        End With
    End Sub
    ''' <summary>
    ''' Called from FormClosing. Writes the widths of FisiPresent, FisiPresc and FisiOldPresc under
    ''' the colpresent, colpresc and cololdpresc keys. Width values are written with Str(Val(...)).
    ''' </summary>
    Sub colsize()
        Dim i As Integer, j As Integer
        Dim Value As String
        Dim aKeyName As String

        aKeyName = "colpresent"
        For i = 0 To 4
            Dim rksvaleurbyDefaut As String
            Dim svaleurDuregDefault As Integer
            Dim s As String
            Dim resultGetPrivateProfileInt As Integer
            s = Trim(aKeyName & Trim(Str(i)))

            rksvaleurbyDefaut = CStr(0)
            resultGetPrivateProfileInt = GetPrivateProfileInt("biologie", s, rksvaleurbyDefaut, Filenameini)
            ' For FisiPresent, a width equal to the stored one is not rewritten.
            If resultGetPrivateProfileInt = FisiPresent.Columns(i).Width Then
            Else

                Value = Str(Val(FisiPresent.Columns(i).Width))
                j = WritePrivateProfileString("biologie", s, Value, Filenameini)
            End If
        Next

        aKeyName = "colpresc"
        For i = 0 To 4
            Dim rksvaleurbyDefaut As String
            Dim svaleurDuregDefault As Integer
            Dim s As String
            Dim resultGetPrivateProfileInt As Integer
            s = Trim(aKeyName & Trim(Str(i)))
            Value = Space(255)

            rksvaleurbyDefaut = CStr(0)
            resultGetPrivateProfileInt = GetPrivateProfileInt("biologie", s, rksvaleurbyDefaut, Filenameini)
            If svaleurDuregDefault = FisiPresc.Columns(i).Width Then
            Else

                Value = Str(Val(FisiPresc.Columns(i).Width))
                j = WritePrivateProfileString("biologie", s, Value, Filenameini)
            End If
        Next

        aKeyName = "cololdpresc"
        For i = 0 To 5
            Dim rksvaleurbyDefaut As String
            Dim svaleurDuregDefault As Integer
            Dim s As String
            Dim resultGetPrivateProfileInt As Integer
            s = Trim(aKeyName & Trim(Str(i)))
            Value = Space(255)

            rksvaleurbyDefaut = CStr(0)
            resultGetPrivateProfileInt = GetPrivateProfileInt("biologie", s, rksvaleurbyDefaut, Filenameini)
            If svaleurDuregDefault = FisiOldPresc.Columns(i).Width Then
            Else

                Value = Str(Val(FisiOldPresc.Columns(i).Width))
                j = WritePrivateProfileString("biologie", s, Value, Filenameini)
            End If
        Next


    End Sub

    Private Sub Bio_Form_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' Column widths are saved before any prompt, so they persist even when the close is
        ' cancelled.
        Call colsize()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''              Biologie
        '             avant de quitter
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If ModifOldPresc Then
            g_MSG_titre = FlashScreen.ChargerRessource(125, "", "", "", "", "") '"Warning"
            g_MSG1 = FlashScreen.ChargerRessource(262, "", "", "", "", "") '"Enregistrer avant de quitter ?"
            g_MSG2 = FlashScreen.ChargerRessource(265, g_MSG1, "", "", "", "")

            '        Effacer toutes les entrees
            DgDef = MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation
            Response = MsgBox(g_MSG2, DgDef, g_MSG_titre)
            Select Case Response
                Case MsgBoxResult.Yes

                    Call saveoldpresc()


                Case MsgBoxResult.No
                    ' quitter 


                Case MsgBoxResult.Cancel

                    eventArgs.Cancel = True
                    Exit Sub

            End Select
        End If

        ' Asks about an unsaved prescription while BTenregistrer is enabled. Here Cancel does not
        ' return, but the Cancel check below then skips hiding.
        If BTenregistrer.Enabled Then
            g_MSG_titre = FlashScreen.ChargerRessource(125, "", "", "", "", "") '"Warning"
            g_MSG1 = FlashScreen.ChargerRessource(260, "", "", "", "", "")
            g_MSG2 = FlashScreen.ChargerRessource(264, g_MSG1, "", "", "", "")

            '        Effacer toutes les entrees
            DgDef = MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation

            Response = MsgBox(g_MSG2, DgDef, g_MSG_titre)

            Select Case Response
                Case MsgBoxResult.Yes
                    Call saveprecription()

                Case MsgBoxResult.No

                Case MsgBoxResult.Cancel

                    eventArgs.Cancel = True
            End Select
        End If ' If BTenregistrer.Enabled Then

        ' A form that is already hidden and not exiting just stays alive.
        If Not varEXIT And me_hided Then
            eventArgs.Cancel = True

        Else

            If Not eventArgs.Cancel Then
                If Not varEXIT Then


                    're.dimensionne la fenettre
                    enresize = True

                    ' enresize is set so Activated events raised while hiding return early.
                    Me.SuspendLayout()

                    '' nettoyer le formulaire
                    Call RAZ_function()

                    ' me_hided makes the next Activated reload the patient.
                    me_hided = True

                    Me.Hide()
                    If g_form_max Then Me.SendToBack()

                    enresize = False
                    Me.ResumeLayout()
                    Call FormClosed_function()

                    ' Cancelling keeps the form object for reuse instead of closing it.
                    eventArgs.Cancel = True
                    ' gereform1 is called only when the form is maximized and actionSuite is
                    ' False.
                    If Not actionSuite And g_form_max Then
                        Call gereform1("LAST", 2, "")


                    End If
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs only when the close was not cancelled, i.e. on the varEXIT path. FormClosed_function
    ''' runs before the form is disposed.
    ''' </summary>
    Private Sub Bio_Form_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call FormClosed_function()

        MyBase.Dispose()
    End Sub


    Private Sub panelline_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles panelline.MouseDown
        ' A Tag of "True" marks a drag in progress. The bar takes a highlight color, and vbarre
        ' keeps the Y where the drag started.
        panelline.Tag = "True"
        panelline.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
        vbarre = CShort(eventArgs.Y)
    End Sub

    Private Sub panelline_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles panelline.MouseMove
        Dim i As Integer
        Dim n As Integer
        ' While dragging, only TLP3's fourth RowStyle changes (n counts from 1). It grows by
        ' (vbarre+Y)/10 percent per move event, kept between 15 and 165. For example, vbarre 20
        ' and Y 30 give i=50, so a row at 40 becomes 45. Each move event adds again.
        If panelline.Tag = "True" Then
            i = vbarre + eventArgs.Y
            For Each row As System.Windows.Forms.RowStyle In Me.TLP3.RowStyles
                n += 1
                If n = 4 Then
                    If row.Height + i / 10 >= 15 And row.Height + i / 10 <= 165 Then
                        row.SizeType = System.Windows.Forms.SizeType.Percent
                        row.Height += i / 10
                    End If

                End If
            Next
        End If
    End Sub

    Private Sub panelline_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles panelline.MouseUp
        ' Releasing the button ends the drag and restores the bar's color from line1.
        panelline.Tag = "False"
        panelline.BackColor = line1.BackColor

    End Sub

End Class
