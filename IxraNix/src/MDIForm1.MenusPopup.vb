' Menu and popup handlers for the main MDI window: printing the patient list, quitting, backup,
' duplication, edit shortcuts, and popup actions routed by the active child form's name and an
' index. The print path reads column headers and widths from Form2's virtual list view, builds a
' per-column layout collection and a padded header line, and passes both to CPrintGrid for a boxed
' preview. souspopuplistes and sppantecedents follow the same pattern: they switch on
' ActiveMdiChild.Name, then on the index, and act on controls of Form2 or TVS_Form5 by form name.
' State is shared through globals such as g_listeag, g_nouveautotal and Declaration.g_msgbackup,
' and through the INI files named by hprimIni and Filenameini.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Web.WebView2.WinForms
Imports System.IO.Ports
Imports IxraNix.MDIForm1

Partial Friend Class MDIForm1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only declared here, with no ColorDialog created; souspopuplistes index 14 calls ShowDialog
    ''' on it.
    ''' </summary>
    Public CMDialog1Color As System.Windows.Forms.ColorDialog

#Region "Templates de documents"




#End Region

#Region "Listes"

    ''' <summary>
    ''' Builds one layout entry per list view column, named or not, so that entry positions follow
    ''' column positions. Only named, visible columns add text to the printed header line.
    ''' </summary>
    Public Sub printlist()

        Dim i, idx As Integer
        Dim colhdr1 As String = ""
        Dim colhdr2 As String = ""
        ' Carries the page settings and the header line that PrintGrid receives at the end.
        Dim PrintOptions As New CPrintReportString.PrintOptions()

        PrintOptions.CharsPerLine = CPrintReportString.CharsPerLine.CPL80

        Dim CPrintGrid1 As New CPrintReportString.CPrintGrid() ' The report class.

        ' declaring a structure to pass printing header string
        Dim PrintStructureListView As CPrintReportString.PrintStructureListView
        ' class that supports adding to structure
        Dim PrintListViewCollection As New CPrintReportString.PrintListViewCollection()
        ' idx is the last column index, so a list view with no columns gives -1 and the loop never
        ' runs, leaving the header line empty.
        idx = Form2.ListViewVirtualMode.Columns.Count - 1
        For i = 0 To idx
            ' A column goes to the header path only when it has header text and a non-zero width.
            ' Hidden or untitled columns take the pixel-based path below.
            If Form2.ListViewVirtualMode.Columns.Item(i).Text <> "" And Form2.ListViewVirtualMode.Columns.Item(i).Width <> 0 Then
                PrintStructureListView = New CPrintReportString.PrintStructureListView()
                PrintStructureListView.Column = i
                PrintStructureListView.Alignment = Form2.ListViewVirtualMode.Columns.Item(i).TextAlign
                ' By default the printed width is the header's character count, so "Sexe" prints
                ' four characters wide.
                PrintStructureListView.PrintColumnWidth = Len(Form2.ListViewVirtualMode.Columns.Item(i).Text)

                ' When g_listeag is False, known column names get fixed widths, each equal to the
                ' number of spaces in its literal. Any other name gets the width of the last
                ' literal.
                If g_listeag = False Then
                    Select Case Form2.ListViewVirtualMode.Columns.Item(i).Text
                        Case "Nom"
                            PrintStructureListView.PrintColumnWidth = Len("                            ")
                        Case "Prénom"
                            PrintStructureListView.PrintColumnWidth = Len("                            ")
                        Case "Dnaiss"
                            PrintStructureListView.PrintColumnWidth = Len("           ")
                        Case "Sexe"
                            PrintStructureListView.PrintColumnWidth = Len("    ")
                        Case Else
                            PrintStructureListView.PrintColumnWidth = Len("                    ")
                    End Select
                End If

                ' Data text gets one character fewer than the column width, so values stay one
                ' character short of the next column.
                PrintStructureListView.NumberDataColumnChars = PrintStructureListView.PrintColumnWidth - 1
                PrintListViewCollection.Add(PrintStructureListView)
                colhdr1 = ""
                colhdr1 = Trim(Form2.ListViewVirtualMode.Columns.Item(i).Text)
                ' Each header is padded to its column width so the header line lines up with the
                ' data. A header longer than its column is cut to the column width.
                colhdr2 = colhdr2 & Microsoft.VisualBasic.Strings.Left(colhdr1, PrintStructureListView.PrintColumnWidth) & Space(Math.Max(0, PrintStructureListView.PrintColumnWidth - Len(colhdr1)))
            Else
                ' Untitled or zero-width column: its entry is still added so the column index is
                ' kept.
                PrintStructureListView = New CPrintReportString.PrintStructureListView()
                PrintStructureListView.Column = i
                If PrintStructureListView.NumberDataColumnChars > 0 Then
                    PrintStructureListView.NumberDataColumnChars = PrintStructureListView.NumberDataColumnChars - 1
                End If
                PrintStructureListView.Alignment = Form2.ListViewVirtualMode.Columns.Item(i).TextAlign

                If Form2.ListViewVirtualMode.Columns.Item(i).Width <> 0 Then
                    ' Pixel widths are turned into character counts. For a 160-pixel column:
                    ' Int(160/8) + Int(160/100) = 20 + 1 = 21 data characters, and CShort(160/8 +
                    ' 1) = 21 columns wide. For 100 pixels: 12 + 1 = 13 data characters, and
                    ' CShort(13.5) rounds to even, giving 14.
                    PrintStructureListView.NumberDataColumnChars = CDbl(Int(Form2.ListViewVirtualMode.Columns.Item(i).Width / 8) + Int(Form2.ListViewVirtualMode.Columns.Item(i).Width / 100))
                    ' A zero-width column skips this block, so its entry keeps the values from the
                    ' lines above.
                    PrintStructureListView.PrintColumnWidth = CShort(Form2.ListViewVirtualMode.Columns.Item(i).Width / 8 + 1)

                End If
                PrintListViewCollection.Add(PrintStructureListView)
            End If
        Next i
        ' The header line built in the loop is printed as-is, so its spacing must match the
        ' PrintColumnWidth values in the collection.
        PrintOptions.ColHdr2 = colhdr2

        PrintOptions.Title = "IxraNix - Liste Patient"
        ' Opens a preview rather than sending output straight to the printer.
        PrintOptions.PrintOrPreview = CPrintReportString.PrintPreview.Preview
        PrintOptions.LeftMarginExtender = CPrintReportString.MarginExtender.OneQuarterInch
        PrintOptions.RightMarginExtender = CPrintReportString.MarginExtender.None
        PrintOptions.TopMarginExtender = CPrintReportString.MarginExtender.OneQuarterInch
        PrintOptions.BottomMarginExtender = CPrintReportString.MarginExtender.None
        PrintOptions.Boxed = True

        ' Prints from Form2's virtual list view, using the per-column layout collection and
        ' options built above.
        CPrintGrid1.PrintGrid(Form2.ListViewVirtualMode, PrintListViewCollection, PrintOptions, True)

    End Sub

#End Region

#Region "documents"


#End Region

#Region "Exit"
    ''' <summary>
    ''' Closing the MDI parent runs its normal closing sequence, which also closes its child forms.
    ''' </summary>
    Public Sub menuquitter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menuquitter.Click

        Close()

    End Sub
#End Region

#Region "receptions"
    Public Sub mnu_boite_reception_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_boite_reception.Click
        Dim message As String
        Dim retval As Integer
        ' GetPrivateProfileString writes into this buffer, so it is pre-filled to the
        ' 255-character length passed below.
        message = Space(255)
        ' retval is the number of characters copied. With an empty default, a missing or empty
        ' "chemin" key under "database" gives 0.
        retval = GetPrivateProfileString("database", "chemin", "", message, 255, hprimIni)

        If retval <> 0 Then
            ' The Reception flag is written only when a database path is configured.
            WritePrivateProfileString("OuvertureAuto", "Reception", "1", hprimIni)
        End If

    End Sub

#End Region

#Region "menu outils"
    Public Sub mnu_outils_dupli_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_outils_dupli.Click

        ' Duplication runs only when the new-record button is enabled and column 3 of TLP0 is
        ' visible, that is, its width is above zero.
        If Form2.BTnouveau.Enabled = True And Form2.TLP0.ColumnStyles.Item(3).Width > 0 Then
            ' The global flag is cleared before newfiche runs, so newfiche sees False on this
            ' path.
            g_nouveautotal = False
            newfiche()
        End If


    End Sub

    Public Sub mnu_outils_fusion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_outils_fusion.Click
        frmfusion.Show()
    End Sub

    Public Sub mnu_save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_save.Click
        Dim texte As String
        Dim reponse As Object
        ' Any runtime error in this handler jumps to the message at Err_sauvegarde.
        On Error GoTo Err_sauvegarde

        texte = "Attention vous allez quitter IxraNix pour lancer la sauvegarde" + Chr(13) + Chr(10)
        texte = texte + "Etes-vous sur de vouloir poursuivre ?"
        reponse = MsgBox(texte, MsgBoxStyle.YesNo)
        If reponse = MsgBoxResult.Yes Then
            ' The flag is set before Close, so it is already True while closing handlers run.
            Declaration.g_msgbackup = True
            Me.Close()
        End If
        ' The cursor is reset after both Yes and No. The error path skips this line.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
Err_sauvegarde:
        MsgBox("Chemin ou fichier de sauvegarde incorrect !" & vbCrLf & "Vérifier les paramétres sur l'écran de configuration.", MsgBoxStyle.Critical, "Attention")

    End Sub

#End Region

#Region "Menus edit"

    Public Sub popupannuler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles popupannuler.Click
        ' Sends Ctrl+Z as keystrokes to whichever control has focus.
        SendKeys.Send("^z")
    End Sub

    Public Sub popupsupprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles popupsupprimer.Click
        ' Passes key code 46 to envoi_touche instead of acting on a control directly.
        Call envoi_touche(46)
    End Sub

#End Region

#Region "commandes pour le tool WebView"

#End Region

#Region "BOBINES"

#End Region

#Region "drapeau"

#End Region

#Region "backup serveur"

#End Region

#Region "themes"

#End Region

#Region "Police d'écriture"

#End Region

#Region "RECEPTION"

#End Region

#Region "courrier par le serveur"

#End Region

#Region "Depistage"

#End Region

#Region "tabcontrol sans bordure ni onglets"

#End Region

#Region "Touche raccourci pour souspopuplistes"
    ''' <summary>
    ''' Dispatches a popup or shortcut action. The active MDI child's Name picks the branch, then
    ''' index picks the action. Names or indexes with no case do nothing.
    ''' </summary>
    Public Sub souspopuplistes(ByVal index As Long)
        Dim idx, iam As Integer
        Dim idx1 As Short
        Dim cip, Caractere As String

        Dim Valeur As Short

        Select Case (ActiveMdiChild.Name)

            Case "Form2", "dossier"
                ' On Form2, every action is skipped while column 0 of TLP0 is visible.
                If Form2.TLP0.ColumnStyles.Item(0).Width > 0 Then

                Else

                    Select Case index
                        Case 2
                            ' Reuses the list view's double-click handler, passing 1 and the
                            ' form's AcceptButton as sender and args.
                            If ActiveMdiChild.ActiveControl.Name = "ListView1" Then Form2.ListView1_DoubleClick(1, AcceptButton)
                            If Form2.ActiveControl.Name = "panel_new_icone" Then

                            End If
                        Case 4
                            If ActiveMdiChild.ActiveControl.Name = "ListView1" Then

                            End If
                            If ActiveMdiChild.ActiveControl.Name = "List1" Or ActiveMdiChild.ActiveControl.Name = "List2" Then

                            End If
                            If ActiveMdiChild.ActiveControl.Name = "panel_new_icone" Then

                            End If
                        Case 14 ' cliquer bouton couleur

                            ' Color is applied only when the dialog closes with OK. The field must
                            ' hold a ColorDialog before index 14 arrives.
                            If CMDialog1Color.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

                            ' On met à jour les propriétés forecolor et backcolor
                            charf.crBackColor = System.Drawing.ColorTranslator.ToOle(CMDialog1Color.Color)
                            ' The chosen colour goes to OLE form in charf.crBackColor and back to
                            ' a Color. It becomes the foreground of the focused item and of its
                            ' second subitem. This needs a focused item with at least two
                            ' subitems.
                            Form2.ListView1.Items.Item(Form2.ListView1.FocusedItem.Index).ForeColor = System.Drawing.ColorTranslator.FromOle(charf.crBackColor)
                            Form2.ListView1.Items.Item(Form2.ListView1.FocusedItem.Index).SubItems(1).ForeColor = System.Drawing.ColorTranslator.FromOle(charf.crBackColor)

                        Case 15

                    End Select

                End If


            Case "Form3", "Form4ord", "consultation", "ordonnance"
                Select Case index
                    Case 2
                        If ActiveMdiChild.ActiveControl.Name = "panel_icone" Then

                        End If
                        If ActiveMdiChild.ActiveControl.Name = "panel_new_icone" Then

                        End If
                    Case 4
                        If ActiveMdiChild.ActiveControl.Name = "panel_icone" Then

                        End If
                        If ActiveMdiChild.ActiveControl.Name = "panel_new_icone" Then

                        End If
                End Select

            Case "Form5cer", "Form6cor", "certificat", "correspondance"

            Case "Form7cou", "Form8cro", "courrier", "cro"

            Case "CRO"

            Case "TVS_Form5", "VIDAL SELECTION"
                Select Case index
                    Case 0 To 3, 5, 8, 11

                    Case 4

                        ' The focused item is removed first. The loop below then removes any other
                        ' items that are still selected.
                        TVS_Form5.ListView1.Items.RemoveAt(TVS_Form5.ListView1.FocusedItem.Index)

                        idx1 = TVS_Form5.ListView1.Items.Count()
                        ' Walking backwards keeps the indexes of unvisited items unchanged as rows
                        ' are removed. idx1 is a Short, so the count must fit in that type.
                        For iam = idx1 - 1 To 0 Step -1
                            If TVS_Form5.ListView1.Items(iam).Selected = True Then
                                TVS_Form5.ListView1.Items.RemoveAt(iam)
                            End If
                        Next iam

                    Case 6 'chargement de la DCI AP LA LISTE DES CIP


                        ' With Option Strict Off, the first selected index becomes a string and
                        ' then Valeur (a Short). This needs at least one selected row.
                        Valeur = TVS_Form5.ListView1.SelectedIndices(0).ToString

                        cip = TVS_Form5.ListView1.Items(Valeur).Text
                        ' The CIP code in the row's text gives a group index. fnszChaineOVP2 turns
                        ' that index into the string passed to load_structure_DCI.
                        idx = VDL_GetCIPGenGroup(cip)
                        Caractere = TVS_Module1.fnszChaineOVP2(idx)
                        ' Rows whose lookup string is empty or "Pas de réponse" are left
                        ' unchanged.
                        If (Caractere <> "" And Caractere <> "Pas de réponse") Then
                            Call TVS_Module1.load_structure_DCI(Caractere, 6)
                            ' Column 1 is overwritten if the row already has it. Otherwise a
                            ' subitem is inserted at position 1 after the item text.
                            If TVS_Form5.ListView1.Items(Valeur).SubItems.Count > 1 Then
                                TVS_Form5.ListView1.Items(Valeur).SubItems(1).Text = TVS_Module1.fiche_DCI.intitulegroupe
                            Else
                                TVS_Form5.ListView1.Items(Valeur).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, TVS_Module1.fiche_DCI.intitulegroupe))
                            End If
                        End If


                    Case 7

                        Valeur = TVS_Form5.ListView1.SelectedIndices(0).ToString
                        cip = TVS_Form5.ListView1.Items(Valeur).Text
                        ' Same flow as index 6, but the lookup goes through VDL_cip and column 1
                        ' gets fiche_cip.description. There is no check on the returned string
                        ' here.
                        idx = VDL_cip(cip)
                        Caractere = TVS_Module1.fnszChaineOVP2(idx)
                        Call TVS_Module1.load_structure_cip(Caractere)

                        If TVS_Form5.ListView1.Items(Valeur).SubItems.Count > 1 Then
                            TVS_Form5.ListView1.Items(Valeur).SubItems(1).Text = TVS_Module1.fiche_cip.description
                        Else
                            TVS_Form5.ListView1.Items(Valeur).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, TVS_Module1.fiche_cip.description))
                        End If
                    Case 9

                        idx = TVS_Form5.ListView1.Items.Count
                        ' The For bound is taken once at loop start. Reusing idx for lookup
                        ' results inside the loop does not change how many rows are processed.
                        For idx1 = 0 To idx - 1
                            cip = TVS_Form5.ListView1.Items(idx1).Text
                            idx = VDL_GetCIPGenGroup(cip)
                            Caractere = TVS_Module1.fnszChaineOVP2(idx)
                            If (Caractere <> "" And Caractere <> "Pas de réponse") Then
                                Call TVS_Module1.load_structure_DCI(Caractere, 6)
                                If TVS_Form5.ListView1.Items(idx1).SubItems.Count > 1 Then
                                    TVS_Form5.ListView1.Items(idx1).SubItems(1).Text = TVS_Module1.fiche_DCI.intitulegroupe
                                Else
                                    TVS_Form5.ListView1.Items(idx1).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, TVS_Module1.fiche_DCI.intitulegroupe))
                                End If
                            End If
                        Next

                    Case 10
                        idx = TVS_Form5.ListView1.Items.Count
                        ' Each row's column 1 gets fiche_cip.description, loaded from the string
                        ' returned for VDL_cip.
                        For idx1 = 0 To idx - 1
                            cip = TVS_Form5.ListView1.Items(idx1).Text
                            idx = VDL_GetCIPGenGroup(cip)
                            Caractere = TVS_Module1.fnszChaineOVP2(idx)
                            idx = VDL_cip(cip)
                            Caractere = TVS_Module1.fnszChaineOVP2(idx)
                            Call TVS_Module1.load_structure_cip(Caractere)

                            If TVS_Form5.ListView1.Items(idx1).SubItems.Count > 1 Then
                                TVS_Form5.ListView1.Items(idx1).SubItems(1).Text = TVS_Module1.fiche_cip.description
                            Else
                                TVS_Form5.ListView1.Items(idx1).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, TVS_Module1.fiche_cip.description))
                            End If
                        Next
                    Case 12 'médicaments
                        ' Runs the button handlers directly, with Nothing as sender.
                        Call TVS_Form5.Bt_golistemed_Click(Nothing, New EventArgs)

                    Case 13 'touche ordo
                        Call TVS_Form5.Bt_goOrdo_Click(Nothing, New EventArgs)


                End Select

        End Select


    End Sub
#End Region

#Region "Antécédents"
    ''' <summary>
    ''' Reads one history field of the patient tied to Form2's selected tree node. index 0 to 6
    ''' picks the column: for example, 2 reads "anteob" and 5 reads "allergie".
    ''' </summary>
    Public Sub sppantecedents(ByVal index As Long)
        Dim iud As String = ""
        Dim requete As String = ""
        Dim Caractere As String = ""
        Dim idx As Integer
        Dim rst As DAO.Recordset

        Select Case (ActiveMdiChild.Name)

            ' For these names the handler returns without reading any data.
            Case "TVS_Form2", "TVS_Form5", "ListView5"
                If (is_form_load("Form4ord", False) = True) Then

                End If


                Exit Sub

            Case "Form2", "dossier"
                ' Needs a selected node. Its Index is then used to read Nodes.Item from the
                ' top-level collection.
                idx = Form2.TreeView1.SelectedNode.Index

                ' The patient identifier is the part of the node tag after "%". A tag with no
                ' positive numeric value after "%" skips the query.
                If Val(apres(Form2.TreeView1.Nodes.Item(idx).Tag, "%")) > 0 Then
                    iud = apres(Form2.TreeView1.Nodes.Item(idx).Tag, "%")
                    requete = "select * from patient where identifiant =" & CLng(Val(iud))
                    ' Opens a read-only snapshot of the matching patient row.
                    rst = mydb.OpenRecordset(requete, Type:=DAO.RecordsetTypeEnum.dbOpenSnapshot, Options:=dbOptions)
                    If (rst.EOF = False) Then
                        ' Appending "" turns a Null field into an empty string, so the test below
                        ' treats Null and empty alike.
                        If index = 0 Then Caractere = rst.Fields("antecedent").Value & ""
                        If index = 1 Then Caractere = rst.Fields("antechi").Value & ""
                        If index = 2 Then Caractere = rst.Fields("anteob").Value & ""
                        If index = 3 Then Caractere = rst.Fields("antefa").Value & ""
                        If index = 4 Then Caractere = rst.Fields("antetrans").Value & ""
                        If index = 5 Then Caractere = rst.Fields("allergie").Value & ""
                        If index = 6 Then Caractere = rst.Fields("ante5").Value & ""

                        If Caractere <> "" Then
                            idx = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
                            If idx <> 0 Then
                                ' Only runs when the AnteStruct option in Filenameini is non-zero.
                                ' The value is the index digit followed by the text, so index 5
                                ' with text "X" gives "5X".
                                Form2.AnteStruct1.FMAddIdxItemNS = index & Caractere
                            End If
                        End If
                    End If
                    ' Closed only when the query was opened. Tags that fail the check never open a
                    ' recordset.
                    rst.Close()


                End If
                Exit Sub


            Case Else
                idx = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
                If idx <> 0 Then

                End If


        End Select

    End Sub

#End Region


End Class
