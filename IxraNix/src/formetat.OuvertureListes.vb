' Runs a multi-purpose statements window whose size rules and save steps depend on its title text.
' Loading fills combo boxes from the organismes, banquemedecin and actes tables, builds the
' columns of two check-list views and picks the euro or franc option from the INI file. In both
' list views an item's icon index is its selection state. A row's state is toggled by double-click
' or by a click near its left edge, and every row's state is toggled by clicking the S header.
' Column widths restored on load are saved on close under the same keys. Closing also offers to
' write the chosen bank account to every PAIEMENT row marked crystal X when varsaveremise is 1.
Option Strict Off
Option Explicit On

Partial Friend Class formetat
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Pending bank-deposit flag. It is set to 0 on load and reset by saveremise whatever the user
	''' answers. A value of 1 at close triggers the save prompt.
	''' </summary>
	Private varsaveremise As Short
	''' <summary>
	''' Re-entrancy guard for formetat_Resize, because setting Width or Height inside that handler
	''' raises Resize again.
	''' </summary>
	Dim f_enresize As Boolean
    Friend WithEvents DBGrid1 As DataGridView
    Friend WithEvents TLP0 As TableLayoutPanel
    Friend WithEvents CheckBox_periode2 As CheckBox
    Friend WithEvents CheckBox_periode1 As CheckBox
    Public WithEvents grid1 As System.Windows.Forms.ListView
	Private Sub formetat_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim lvcolx As Object
		Dim vartextl_INFERM As String
        Dim rs As DAO.Recordset
        Dim varrequette As String
        Dim varseparateur As String
        Dim varcomptecomptable As String
        Dim verifparam As Short
        Dim varretour As Integer
        Dim varcompte As String

        TLP0_select_col(0)
        TLP0.Dock = DockStyle.Fill 'pour Resize
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        'initialise l'indice de l'onglet
        SSTab1.SelectedIndex = 0
        varsaveremise = 0
        ' The fixed Width and Height set just below run after this call, so they override any
        ' width and height it restores.
        IxraNix.SaveDel.loadsizeform(Me, "FormEtat")

        Me.Width = 517
        Me.Height = 422

        ' Tous is added before the table rows, so index 0 always means every organisation.
        Comboorganisme.Items.Add("Tous")
        Comboorga.Items.Add("Tous")

        ndoc.Text = IxraNix.Declaration.varnomdoc
        pdoc.Text = IxraNix.Declaration.varprenomdoc
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        'positionner la fenetre parent dans le coin superieur gauche du formulaire etat
        Paneliste.Top = 0
        Paneliste.Left = 0
        Panelreglement.Top = 0
        Panelreglement.Left = 0

        ' 1ER LISTVIEW
        lvcolx = ListView1.Columns.Add("")
        ' ListView1_ColumnClick recognises this column by its header text S to toggle every row's
        ' icon, so the title must stay exactly S.
        lvcolx.Text = "S"
        lvcolx.width = 18
        lvcolx = ListView1.Columns.Add("")
        lvcolx.Text = "Nom Payeur"
        lvcolx.width = 130
        lvcolx = ListView1.Columns.Add("")
        lvcolx.Text = "Banque"
        lvcolx.width = 130
        lvcolx = ListView1.Columns.Add("")
        lvcolx.Text = "Date"
        lvcolx.width = 75
        lvcolx = ListView1.Columns.Add("")
        lvcolx.Text = "Compte cpta"
        lvcolx.width = 90
        lvcolx = ListView1.Columns.Add("")
        lvcolx.Text = "HP"
        lvcolx.width = 26
        lvcolx = ListView1.Columns.Add("")
        lvcolx.Text = "Montant"
        ' 1S is HorizontalAlignment.Right, so amounts line up on their right edge.
        lvcolx.textalign = 1S
        lvcolx.width = 80

        ListView1.Refresh()

        ' 2EME LISTVIEW
        lvcolx = ListView2.Columns.Add("")
        ' In this list, items with icon index 2 are locked: the header toggle and double-click
        ' both skip them.
        lvcolx.Text = "S"
        lvcolx.width = 20
        lvcolx = ListView2.Columns.Add("")
        lvcolx.Text = "Nom Organisme Payeur"
        lvcolx.width = 130
        lvcolx = ListView2.Columns.Add("")
        lvcolx.Text = "Patient"
        lvcolx.width = 130
        lvcolx = ListView2.Columns.Add("")
        lvcolx.Text = "Date de visite"
        lvcolx.width = 75
        lvcolx = ListView2.Columns.Add("")
        lvcolx.Text = "DR"
        lvcolx.width = 30
        lvcolx = ListView2.Columns.Add("")
        lvcolx.Text = "Compte cpta"
        lvcolx.width = 90
        lvcolx = ListView2.Columns.Add("")
        lvcolx.Text = "Montant"
        lvcolx.width = 80
        'Restitution largeur de colone 
        x = loadsizecol(ListView1, Me.Name, "LV1_cols_width")
        x = loadsizecol(ListView2, Me.Name, "LV2_cols_width")
        ListView2.Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        DBGrid1.Tag = "select * from paiement "

        'Euro ou Francs
        Option_f_e(0).Text = Formcptabilisation.Option_f_e(0).Text
        Option_f_e_r(0).Text = Formcptabilisation.Option_f_e(0).Text
        Option_f_e_recette(0).Text = Formcptabilisation.Option_f_e(0).Text
        ' The currency choice is read from the INI only when Formcptabilisation shows its second
        ' option; otherwise the second options are hidden below.
        If Formcptabilisation.Option_f_e(1).Visible = True Then
            ' The API fills a 255-space buffer with the value and a terminating null. For example,
            ' "0" gives "0", Chr(0) and spaces; Trim removes the spaces and Left drops the null,
            ' leaving "0".
            varseparateur = Space$(255)
            varretour = GetPrivateProfileString(appnameini, "eurodef", "1", varseparateur, 250, Filenameini)
            varseparateur = Trim(varseparateur)
            varseparateur = Strings.Left(varseparateur, Len(varseparateur) - 1)
            ' A value of 0 checks the first option in all three groups; any other value, including
            ' the default "1" when the key is absent, checks the second.
            If Val(varseparateur) = 0 Then
                Option_f_e(0).Checked = True
                Option_f_e_r(0).Checked = True
                Option_f_e_recette(0).Checked = True
            Else
                Option_f_e(1).Checked = True
                Option_f_e_r(1).Checked = True
                Option_f_e_recette(1).Checked = True
            End If
            ' The raw INI value is kept on this control's Tag for later reads.
            Option_f_e_recette(2).Tag = varseparateur
        Else
            Option_f_e(1).Visible = False
            Option_f_e_r(1).Visible = False
            Option_f_e_recette(0).Checked = True
            Option_f_e_recette(0).Visible = False
            Option_f_e_recette(1).Visible = False
            SSFrame2.Visible = False
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Msg = "select * from organismes"
        rs = mydbc.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' BOF and EOF are both true only on an empty recordset, so the loop and the SelectedIndex
        ' settings run only when rows exist.
        If (rs.BOF And rs.EOF) = False Then
            rs.MoveFirst()
            Do While rs.EOF = False
                ' A null organisation name is still added, as an empty string, so combo positions
                ' follow the table rows.
                If Not IsDBNull(rs.Fields("NOMORGANISME").Value) Then vartextl_INFERM = Trim(rs.Fields("NOMORGANISME").Value) Else vartextl_INFERM = ""
                Comboorganisme.Items.Add(vartextl_INFERM)
                ' Comboorga receives every organisation except the one named Patient;
                ' Comboorganisme receives them all.
                If vartextl_INFERM <> "Patient" Then Comboorga.Items.Add(vartextl_INFERM)
                rs.MoveNext()
            Loop
            Comboorganisme.SelectedIndex = 0
            Comboorga.SelectedIndex = 0
            rs.Close()
        Else
            rs.Close()
        End If

        Framebanque.Visible = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        'Tab2 
        Combopatient.Items.Add("Tous")
        Combopatient.Items.Add("Espèce")
        Combopatient.Items.Add("Chèques")
        Combopatient.Items.Add("C.B.")
        Combopatient.Items.Add("Autres")
        Combopatient.SelectedIndex = 0

        ' Both period dates start at today in dd/MM/yyyy form, and Text5 copies the end date.
        Text1.Text = Format(Now, "dd/MM/yyyy")
        Text2.Text = Format(Now, "dd/MM/yyyy")
        Text5.Text = Text2.Text

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Msg = "select * from banquemedecin"

        rs = mydbc.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If (rs.BOF And rs.EOF) = False Then
            rs.MoveFirst()
            Do While rs.EOF = False
                If Not IsDBNull(rs.Fields("CompteComptable").Value) Then varcomptecomptable = Trim(rs.Fields("CompteComptable").Value) Else varcomptecomptable = ""
                ' Combo1 lists the bank account numbers, and saveremise writes Combo1.Text into
                ' PAIEMENT.
                Combo1.Items.Add(varcomptecomptable)
                rs.MoveNext()
            Loop
            Combo1.SelectedIndex = 0
            rs.Close()
        Else
            rs.Close()
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Comboactes.Items.Add("Tous")
        Msg = "select distinct nomacte from actes order by nomacte"
        rs = mydbc.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If (rs.BOF And rs.EOF) = False Then
            verifparam = 1
            rs.MoveFirst()
            Do While rs.EOF = False
                If Not IsDBNull(rs.Fields("nomacte").Value) Then
                    ' Null and empty act names are left out, so the combo holds Tous plus each
                    ' distinct non-empty name.
                    If rs.Fields("nomacte").Value <> "" Then Comboactes.Items.Add(rs.Fields("nomacte").Value)
                End If
                rs.MoveNext()
            Loop
            Comboactes.SelectedIndex = 0
        End If
        rs.Close()
        decochecrystal()

        SSTab1.TabIndex = 0
        'desactiver le bouton creation pour les utilisateurs non autorisés
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        varrequette = "Formcptabilisation"
        varcompte = "Création"
        ' Command4 is disabled unless controle_droit grants the Création right on
        ' Formcptabilisation.
        If Not controle_droit(varrequette, varcompte) Then Command4.Enabled = False

        ' An INI date value of 1 checks the first period box; any other value, including a missing
        ' key, checks the second.
        If GetPrivateProfileInt("FormEtatSuppr", "date", 0, Filenameini) = 1 Then CheckBox_periode1.Checked = True Else CheckBox_periode2.Checked = True
    End Sub
    Private Sub formetat_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' An empty title skips resizing, because the size rules below are chosen by Me.Text.
        If f_enresize = True Or Me.Text = "" Then Exit Sub
        f_enresize = True
        Select Case Me.Text
            Case "Suppression de comptabilisation"
                ' For these titles, the size is only raised to a minimum; larger sizes chosen by
                ' the user are kept.
                If Me.Width < 600 Then Me.Width = 600
                If Me.Height < 370 Then Me.Height = 370
            Case "Sélection des chèques à remettre en banque"
                If Me.Width < 596 Then Me.Width = 596
                If Me.Height < 472 Then Me.Height = 472
            Case "Pointages des règlements des tiers payants"
                If Me.Width < 596 Then Me.Width = 596
                If Me.Height < 472 Then Me.Height = 472
            ' Any other title gets a fixed size, wide enough for the ten columns of the statements
            ' (grid2, 860 pixels), and a maximized window is restored first so the size can apply.
            Case Else
                If WindowState = FormWindowState.Maximized Then WindowState = FormWindowState.Normal
                Me.Width = 900
                Me.Height = 465
        End Select
        ' Cleared only after every size change, so the nested Resize events raised above return at
        ' once.
        f_enresize = False
    End Sub
    Private Sub formetat_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The deposit prompt runs before the column widths are saved and the form is disposed.
        If varsaveremise = 1 Then saveremise()
        SaveDel.savesizecol(ListView1, Me.Name, "LV1_cols_width")
        SaveDel.savesizecol(ListView2, Me.Name, "LV2_cols_width")

        ' DBGrid1 widths are saved only for the Suppression de comptabilisation title.
        If Me.Text = "Suppression de comptabilisation" Then SaveDel.savesizecol_datagrid(DBGrid1, Me.Name, "DBG1_cols_width")
        ' Resets state on Formcptabilisation so that form knows this window has closed.
        Formcptabilisation.Command1.Tag = False
        varformulaire = "Formcptabilisation"
        MyBase.Dispose()
    End Sub
    Private Sub saveremise()
        Title = "Enregistrement"
        Msg = "Voulez vous enregistrer la remise en banque ?"
        ' 36 is vbYesNo (4) plus vbQuestion (32), so Response can only be vbYes or vbNo.
        DgDef = 36
        Response = MsgBox(Msg, DgDef, Title)
        If Response = vbYes Then
            ' Like "*[!0-9]*" matches any text containing a non-digit. For example, 512 passes and
            ' 51A is refused. The account is concatenated into the SQL unquoted, so it must be
            ' purely numeric.
            If Combo1.Text = "" OrElse Combo1.Text Like "*[!0-9]*" Then
                MsgBox("Impossible d'enregistrer la remise en banque." & vbCrLf & "Sél. ", MsgBoxStyle.Critical, "Attention")
            Else
                ' Every PAIEMENT row marked crystal X receives the chosen account, not only the
                ' rows shown in the list.
                sqlstr = "UPDATE  DISTINCTROW PAIEMENT SET PAIEMENT.comptecomptable=" & Combo1.Text
                sqlstr = sqlstr & " WHERE PAIEMENT.crystal=""X"""
                'transaction et execution de la requete
                Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                mydbc.Execute(sqlstr)
                Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                decochecrystal()
                BTselectioncheque.Enabled = True
                BTvisu.Enabled = True
                btprint.Enabled = True
            End If
        End If
        ' Reset whether the user answered yes, no or gave an invalid account, so the prompt shows
        ' at most once per pending deposit.
        varsaveremise = 0
    End Sub
    Private Sub MAJlist1()
        Dim rs, rs1 As DAO.Recordset
        Dim compte As Object
        Dim vartext1, vartext2, vartext3 As String
        grid1.Clear()
        Dim vlx As Object
        vartext1 = ""
        vartext2 = ""
        vartext3 = ""
        vlx = grid1.Columns.Add("Actes")
        ' The columns split the width 4:1:1 less a small margin. For example, a 600-pixel grid
        ' gives 398, 99 and 99.
        vlx.width = 0.6666666666666666 * grid1.Width - 2
        vlx = grid1.Columns.Add("Nombres")
        vlx.width = 0.16666666666666666 * grid1.Width - 1
        ' 0S is HorizontalAlignment.Left.
        vlx.textalign = 0S
        vlx = grid1.Columns.Add("Montant")
        vlx.width = 0.16666666666666666 * grid1.Width - 1
        vlx.textalign = 0S
        ' Lists the acts paid on the visit held in l_NOVISITE.
        Msg = "select * from actespaiements WHERE novisite=" & l_NOVISITE
        rs = mydbc.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If (rs.BOF And rs.EOF) = False Then ' si il y a des enregistrements 
            Do While rs.EOF = False
                vartext1 = ""
                vartext2 = ""
                vartext3 = ""
                'LECTURE DE LA TABLE ACTES
                Msg = "select * from actes WHERE identacte=" & Trim(rs.Fields("identacte").Value)
                rs1 = mydbc.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If (rs1.BOF And rs1.EOF) = False Then ' si il y a des enregistrements 
                    If Not IsDBNull(rs1.Fields("nomacte").Value) Then
                        vartext1 = Trim(rs1.Fields("nomacte").Value)
                    Else
                        ' An act row that exists but has a null name shows a placeholder label.
                        vartext1 = "### Libellé supprimé ###"
                    End If
                Else
                    ' When no act row matches, the raw identacte is shown in its place.
                    vartext1 = Trim(rs.Fields("identacte").Value)
                End If
                vartext2 = Trim(rs.Fields("NOMBRES").Value)
                vartext3 = Trim(rs.Fields("somme").Value)
                rs1.Close()
                compte = grid1.Items.Add(vartext1, "")
                compte.SubItems.add(vartext2)
                compte.SubItems.add(vartext3)

                ' The count already includes the new row, so the first row (count 1, odd) is
                ' LightSteelBlue, the second LightCyan, and so on.
                If grid1.Items.Count / 2 = Int(grid1.Items.Count / 2) Then
                    compte.BackColor = System.Drawing.Color.LightCyan
                Else
                    compte.BackColor = System.Drawing.Color.LightSteelBlue
                End If
                rs.MoveNext()
            Loop
        End If
        rs.Close()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Dim clickedCol As System.Windows.Forms.ColumnHeader = ListView1.Columns.Item(eventArgs.Column)
        Dim indix, j As Integer
        'code rajouté pour Activer cocher
        ListView1.Sort()
        Select Case clickedCol.Text
            Case "S"
                If ListView1.Items.Count = 0 Then Exit Sub
                ' The first item decides the direction. If it has icon 0, every item gets icon 1
                ' and Text3 becomes 0; otherwise every item gets icon 0 and Text3 becomes the item
                ' count. Text3 therefore counts items with icon 0.
                If ListView1.Items.Item(0).ImageIndex = 0 Then
                    indix = 1
                    Text3.Text = 0

                Else
                    indix = 0
                    Text3.Text = ListView1.Items.Count
                End If
                For j = 0 To ListView1.Items.Count - 1
                    ListView1.Items.Item(j).ImageIndex = indix
                Next
            Case Else
                ' Each click on a non-S header flips the order, then installs a comparer for that
                ' column and order.
                If ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending Then
                    ListView1.Sorting = System.Windows.Forms.SortOrder.Descending
                Else
                    ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
                End If
                ListView1.ListViewItemSorter = New ListViewItemComparer(eventArgs.Column, ListView1.Sorting)
        End Select
        ' Row colours are reapplied after every header click, because sorting or toggling changes
        ' the row order.
        listview_alternate_color(ListView1, System.Drawing.ColorTranslator.FromOle(&H80000018), ListView1.BackColor)
    End Sub
    Private Sub ListView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView1.DoubleClick
        Dim iptext As Integer
        If ListView1.Items.Count = 0 Then Exit Sub
        ListView1.FullRowSelect = True
        iptext = ListView1.FocusedItem.Index
        ' Keeps Text3 equal to the number of icon-0 items: leaving icon 0 subtracts one, entering
        ' it adds one.
        If ListView1.Items.Item(iptext).ImageIndex = 0 Then
            ListView1.Items.Item(iptext).ImageIndex = 1
            Text3.Text = Val(Text3.Text) - 1
        Else
            ListView1.Items.Item(iptext).ImageIndex = 0
            Text3.Text = Val(Text3.Text) + 1
        End If
    End Sub
    Private Sub ListView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' X is multiplied by 15 before the comparison with 200. A click at X=13 gives 195 and
        ' toggles the row; a click at X=14 gives 210 and does not.
        Dim posX As Single = 15 * eventArgs.X
        Dim posY As Single = 15 * eventArgs.Y
        If posX < 200 Then ListView1_DoubleClick(ListView1, New System.EventArgs())
    End Sub
    Private Sub ListView2_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        Dim clickedCol As System.Windows.Forms.ColumnHeader = ListView2.Columns.Item(eventArgs.Column)
        Dim indix, j As Integer
        ListView2.Sort()
        Select Case clickedCol.Text
            Case "S"
                'Rendre statut à 1 ou 0
                If ListView2.Items.Count = 0 Then Exit Sub
                For j = 0 To ListView2.Items.Count - 1
                    ' Finds the first unlocked item (icon other than 2); its icon decides the
                    ' direction of the toggle.
                    If ListView2.Items.Item(j).ImageIndex <> 2 Then Exit For
                Next
                ' If every item is locked, j ends at Count and nothing changes.
                If j = ListView2.Items.Count Then Exit Sub
                If ListView2.Items.Item(j).ImageIndex = 0 Then
                    indix = 1
                    Text3.Text = 0
                Else
                    indix = 0
                    Text3.Text = ListView2.Items.Count
                End If
                For j = 0 To ListView2.Items.Count - 1
                    If ListView2.Items.Item(j).ImageIndex <> 2 Then ListView2.Items.Item(j).ImageIndex = indix
                Next
            Case Else
                If ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending Then
                    ListView2.Sorting = System.Windows.Forms.SortOrder.Descending
                Else
                    ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending
                End If
                ListView2.ListViewItemSorter = New ListViewItemComparer(eventArgs.Column, ListView2.Sorting)
        End Select
        listview_alternate_color(ListView2, System.Drawing.ColorTranslator.FromOle(&H80000018), ListView2.BackColor)
    End Sub
    Private Sub ListView2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView2.DoubleClick
        Dim iptext As Integer
        If ListView2.Items.Count = 0 Then Exit Sub
        ListView2.FullRowSelect = True
        iptext = ListView2.FocusedItem.Index
        ' Locked items with icon 2 never toggle. This list's double-click only flips the icon and
        ' leaves Text3 unchanged.
        If ListView2.Items.Item(iptext).ImageIndex = 2 Then Exit Sub

        If ListView2.Items.Item(iptext).ImageIndex = 0 Then
            ListView2.Items.Item(iptext).ImageIndex = 1
        Else
            ListView2.Items.Item(iptext).ImageIndex = 0
        End If
    End Sub
    Private Sub ListView2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim posX As Single = 15 * eventArgs.X
        If posX < 200 Then ListView2_DoubleClick(ListView2, New System.EventArgs())
    End Sub
    Private Sub Option_f_e_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option_f_e.CheckedChanged
        ' CheckedChanged fires both for the option being cleared and for the one being checked, so
        ' the cheque list is reloaded only once, for the checked option.
        If eventSender.Checked Then
            Dim index As Short = Option_f_e.GetIndex(eventSender)
            loadlistviewcheque()
        End If
    End Sub
    Private Sub Option_f_e_r_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option_f_e_r.CheckedChanged
        If eventSender.Checked Then
            Dim index As Short = Option_f_e_r.GetIndex(eventSender)
            ' The settlement list is not reloaded while column 1 of TLP0 has zero width.
            If TLP0.ColumnStyles(1).Width = 0 Then Exit Sub
            loadlistviewreglement()
        End If
    End Sub
End Class
