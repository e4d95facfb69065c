' Handles the old-order part of the biology prescription form and converts lab result values
' between units. The user picks an old order by date in CmbDate and can reload, save or delete it,
' or renew it by copying its lines into FisiPresc. Most actions ask first through MsgBox with
' texts from FlashScreen.ChargerRessource and share the form-level Response, DgDef and g_MSG*
' variables. Handlers pass intent to each other through control tags: TxtComGen.Tag "moiaussi"
' also copies the general comment, and SSCmdsup.Tag "no_msg" skips the delete prompt. For units,
' convertitUnite goes through the LOINC reference unit, and convertitFacteurMultiple splits each
' unit into a prefix and a base unit and scales by powers of ten.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Teleservices

Partial Friend Class Bio_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Base unit suffixes that getUniteBase tries in array order, so the first suffix that matches
    ''' wins. It must be filled before any conversion runs, because getUniteBase reads its Length.
    ''' </summary>
    Public listeUnitesBase() As String
    Public WithEvents SSCmdRenouvel As System.Windows.Forms.Button
    Public WithEvents SSPanel2 As System.Windows.Forms.Label
    Public WithEvents TxtLibEx As System.Windows.Forms.TextBox
    Public WithEvents FisiPresc As System.Windows.Forms.ListView
    Public WithEvents TxtComGen As System.Windows.Forms.TextBox
    Public WithEvents CmbLibelEx As System.Windows.Forms.ComboBox
    Public WithEvents CmbFamille As System.Windows.Forms.ComboBox
    Public WithEvents CmbDate As System.Windows.Forms.ComboBox
    Public WithEvents SSCmdsup As System.Windows.Forms.Button
    Public WithEvents SSCmdSResult As System.Windows.Forms.Button
    Public WithEvents CmbExType As System.Windows.Forms.ComboBox

#Region "partie ancienne ordonnance"
    Private Sub SSCmdanul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdanul.Click
        g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
        g_MSG1 = FlashScreen.ChargerRessource(261, "", "", "", "", "")
        ' Only Yes discards the edits and reloads the order of the selected date.
        DgDef = MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation
        Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
        Select Case Response
            Case MsgBoxResult.Yes
                ' The flag is cleared before the reload so the order shown for the selected date
                ' no longer counts as being edited.
                ModifOldPresc = False
                ModeRec()
                ' The handler is called directly to reload the lines of the date that is still
                ' selected, which drops the unsaved edits.
                CmbDate_SelectedIndexChanged(CmbDate, New System.EventArgs())
                Call RendreBo()
            Case Else
        End Select
    End Sub

    Private Sub SSCmdConfigEx_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdConfigEx.Click
        ' The options dialog opens only when no old order is being edited, but the exam families
        ' are reloaded in both cases.
        If ModOldPresc = False Then Bio_options.ShowDialog()
        loadFamExam()
    End Sub

    Private Sub SSCmdRenouvel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdRenouvel.Click
        'Perform the click on the command button from menu

        Dim supoldpre As Integer
        Dim modif2, l As Short
        Dim StrImg, Ch, STRQty, StrAtc, StrLoinc As String
        Dim li As Object

        ' The answer stays No when the prompt is not shown, so the old order is deleted only
        ' after an explicit Yes.
        Response = MsgBoxResult.No
        ' Reads the integer key supexamold in section biologie of the ini file, or 0 when the key
        ' is missing.
        supoldpre = GetPrivateProfileInt("biologie", "supexamold", 0, Filenameini)
        ' The prompt appears only when the ini setting is 1 and the user holds the delete right.
        ' Cancel is the default, and it stops before anything is copied.
        If supoldpre = "1" Then
            If controle_droit(Me.Name, "Suppression") Then
                g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
                g_MSG1 = FlashScreen.ChargerRessource(280, "", "", "", "", "")
                DgDef = MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton3
                Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                If Response = MsgBoxResult.Cancel Then Exit Sub
            End If
        End If
        Ch = "" : StrQty = "" : StrImg = "" : StrAtc = "" : StrLoinc = ""
        ' Old-order columns 0, 2, 3, 4 and 5 become columns 0 to 4 of the new line, so column 1 is
        ' not copied. The lines are added after any lines already in FisiPresc.
        For l = 0 To FisiOldPresc.Items.Count - 1
            Ch = FisiOldPresc.Items.Item(l).SubItems(0).Text
            StrQty = FisiOldPresc.Items.Item(l).SubItems(2).Text
            StrImg = FisiOldPresc.Items.Item(l).SubItems(3).Text
            StrAtc = FisiOldPresc.Items.Item(l).SubItems(4).Text
            StrLoinc = FisiOldPresc.Items.Item(l).SubItems(5).Text
            li = FisiPresc.Items.Add(Ch)
            li.SubItems.add(StrQty)
            li.SubItems.add(StrImg)
            li.SubItems.add(StrAtc)
            li.SubItems.add(StrLoinc)
        Next
        If FisiOldPresc.Items.Count > 0 Then
            modif2 = FisiOldPresc.Items.Count
        Else
            modif2 = l
        End If
        ' Only SSCmdRenouvelCom_Click sets this tag, so a plain renewal leaves the general comment
        ' as it is.
        If TxtComGen.Tag = "moiaussi" Then
            TxtComGen.Text = TxtComGenOld.Text
        End If
        ' The old order is deleted only after its lines have been copied. The tag makes
        ' SSCmdsup_Click delete it without a second prompt.
        If Response = MsgBoxResult.Yes Then
            SSCmdsup.Tag = "no_msg"
            SSCmdsup.PerformClick()
        End If
        RendreBo()
    End Sub

    Private Sub SSCmdRenouvelCom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdRenouvelCom.Click
        ' The tag must be set before the call so the renewal also copies the old general comment.
        TxtComGen.Tag = "moiaussi"
        SSCmdRenouvel_Click(SSCmdRenouvel, New System.EventArgs())
        ' The tag is cleared at once so that later plain renewals do not copy the comment.
        TxtComGen.Tag = ""
        TxtComGen.Text = TxtComGenOld.Text
        RendreBo()
    End Sub

    Private Sub SSCmdSResult_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdSResult.Click
        If vmsgsave = True Then
            g_MSG_titre = FlashScreen.ChargerRessource(262, "", "", "", "", "")
            g_MSG1 = FlashScreen.ChargerRessource(263, "", "", "", "", "")
            ' Asked only when vmsgsave is True. Cancel leaves the old order unsaved.
            DgDef = MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
            If Response = MsgBoxResult.Cancel Then Exit Sub
        End If
        saveoldpresc()
    End Sub

    Private Sub SSCmdsup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdsup.Click
        ' The tag works once: it is cleared here, so the next click on the button asks again.
        If SSCmdsup.Tag = "no_msg" Then
            SSCmdsup.Tag = ""
            ' The deletion below runs without asking.
            Response = MsgBoxResult.Ok
        Else
            g_MSG_titre = FlashScreen.ChargerRessource(141, "", "", "", "", "")
            g_MSG2 = FlashScreen.ChargerRessource(262, "", "", "", "", "")
            ' The confirmation text is built from resource 229, with resource 262 and the selected
            ' exam label as its arguments.
            g_MSG1 = FlashScreen.ChargerRessource(229, g_MSG2, (CmbLibelEx.Text), "", "", "")
            DgDef = MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
        End If
        If Response = MsgBoxResult.Ok Then
            supoldpresc()
        End If
    End Sub
#End Region
    Private Sub SSCommand1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand1.Click
        If ModOldPresc = False Then Bio_Labo.ShowDialog()
        load_combos_labo()
    End Sub

    Private Sub SSPanelFamille_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSPanelFamille.Click
        CmbFamille.Focus()
        CmbFamille.DroppedDown = True
    End Sub

    Private Sub SSPanelResUnit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSPanelResUnit.Click
        CmbExType.Focus()
        CmbExType.DroppedDown = True
    End Sub

    Private Sub SSRDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSRDown.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Moves one date down the list. The handler is then called directly to load the order for
        ' that date.
        CmbDate.SelectedIndex = CmbDate.SelectedIndex + 1
        CmbDate_SelectedIndexChanged(CmbDate, New System.EventArgs())
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub SSRUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSRUp.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Moves one date up the list and reloads that order in the same way.
        CmbDate.SelectedIndex = CmbDate.SelectedIndex - 1
        CmbDate_SelectedIndexChanged(CmbDate, New System.EventArgs())
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub TxtComGenOld_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtComGenOld.TextChanged
        ' Any change to the old comment marks the old order as modified and enables save and
        ' cancel. The flag is set again after ModeRec so that it ends True whatever ModeRec does
        ' with it.
        ModifOldPresc = True
        SSCmdSResult.Enabled = True
        SSCmdanul.Enabled = True
        ModeRec()
        ModifOldPresc = True
    End Sub

    Private Sub TxtLibEx_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtLibEx.DoubleClick
        TxtLibEx.Text = "Examen de biologie du " & Today
    End Sub

#Region "partie ancienne ordonnance"
    Private Sub FisiOldPresc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FisiOldPresc.Click
        ' Records that the user clicked the old-order list.
        l_FisiOldPresc_sel = True
    End Sub

    Private Sub FisiOldPresc_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles FisiOldPresc.DoubleClick
        If FisiOldPresc.Items.Count > 0 Then
            ' Argument 1 targets the old-order list. FisiPresc_DoubleClick passes 0 for the new
            ' order.
            Comment(1)
        End If
    End Sub

    Private Sub FisiPresent_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles FisiPresent.DoubleClick
        Dim Vl_Ligne As Integer
        Dim Ch As String
        Dim li As ListViewItem

        If FisiPresent.Items.Count = 0 Then Exit Sub
        Vl_Ligne = -1
        Try
            FisiPresent.Focus()
            ' When no item has focus, FocusedItem is Nothing and the exception is caught, so the
            ' first line, index 0, is used.
            Vl_Ligne = FisiPresent.FocusedItem.Index
        Catch ex As Exception
            Vl_Ligne = 0
        End Try
        If Vl_Ligne = -1 Then
            MsgBox("Veuillez sélectionner un élément afin de lui ajouter un commentaire", MsgBoxStyle.OkOnly, "IxraNix Biologie")
        Else
            'Ok il a choisi un élément dans la selection du premier tableau
            BioPs.MoveFirst()
            ' The BioPs cursor is moved to the record with the same index as the list line. This
            ' relies on FisiPresent showing the BioPs rows in the same order.
            BioPs.Move(Vl_Ligne)
            Ch = Trim(fonctionsCommunes.videsinull(BioPs("libelle_lign_ex_type")))
            li = FisiPresc.Items.Add(Ch)
            chargeLigneCommunDeSQL(li, BioPs)
            RendreBo()
        End If
    End Sub

    Private Sub FisiPresc_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FisiPresc.DoubleClick
        If FisiPresc.Items.Count > 0 Then
            Comment(0)
        End If
    End Sub
#End Region

    Private Sub SSPanel2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSPanel2.MouseDown
        Try
            ' The panel is taller only while a mouse button is held down. MouseUp sets it back to
            ' 14.
            SSPanel2.Height = 50
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SSPanel2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSPanel2.MouseUp
        SSPanel2.Height = 14
    End Sub

    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        ' Every add item needs lines in FisiPresent. The three items that target the old order
        ' also need lines in FisiOldPresc, and PP2_AjoutAllToOldSup also needs a selected old
        ' line.
        If FisiPresent.Items.Count = 0 Then
            PP2_AjoutElem.Enabled = False
            PP2_AjoutListe.Enabled = False
            PP2_AjoutAllToOld.Enabled = False
            PP2_AjoutToOld.Enabled = False
            PP2_AjoutAllToOldSup.Enabled = False
        Else
            PP2_AjoutElem.Enabled = True
            PP2_AjoutListe.Enabled = True
            PP2_AjoutAllToOld.Enabled = True
            PP2_AjoutToOld.Enabled = True
            PP2_AjoutAllToOldSup.Enabled = True
            If FisiOldPresc.Items.Count = 0 Then
                PP2_AjoutAllToOld.Enabled = False
                PP2_AjoutToOld.Enabled = False
                PP2_AjoutAllToOldSup.Enabled = False
            Else
                PP2_AjoutAllToOld.Enabled = True
                PP2_AjoutToOld.Enabled = True
                If FisiOldPresc.SelectedItems.Count > 0 Then
                    PP2_AjoutAllToOldSup.Enabled = True
                Else
                    PP2_AjoutAllToOldSup.Enabled = False
                End If
            End If

        End If

    End Sub

    Private Sub ContextMenuStrip3_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip3.Opening
        ' Commenting and deleting need at least one line in the new order.
        If FisiPresc.Items.Count = 0 Then
            PP3_ajoutcomment.Enabled = False
            PP3_SuppElem.Enabled = False
        Else
            PP3_ajoutcomment.Enabled = True
            PP3_SuppElem.Enabled = True
        End If
    End Sub

    Private Sub PP2_AjoutToOld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PP2_AjoutToOld.Click
    End Sub

    ''' <summary>
    ''' Finds the first entry of listeUnitesBase that ends strUnite and returns it. Any text before
    ''' it goes into facteurMultiplicateur. With "mol" in the list, "mmol" returns "mol" and sets
    ''' the prefix to "m". On an exact match the prefix argument is left unchanged, so callers set
    ''' it to "" beforehand. If no entry matches, the function returns "" and the prefix stays
    ''' unchanged.
    ''' </summary>
    Private Function getUniteBase(ByVal strUnite As String, ByRef facteurMultiplicateur As String) As String

        Dim i As Integer

        For i = 0 To listeUnitesBase.Length - 1
            If strUnite.Length >= listeUnitesBase(i).Length Then
                If VB.Right(strUnite, listeUnitesBase(i).Length) = listeUnitesBase(i) Then
                    If strUnite.Length > listeUnitesBase(i).Length Then
                        facteurMultiplicateur = VB.Left(strUnite, strUnite.Length - listeUnitesBase(i).Length)
                    End If
                    Return listeUnitesBase(i)
                End If
            End If
        Next

        ' pas trouvee dans la liste c'est peut etre un facteur 10 c'est un cas
        ' particulier par exemple "10*15" pour mal/L
        Return ""

    End Function
    ''' <summary>
    ''' Maps a prefix, written as a letter or as "10*n", to its power of ten. The match is
    ''' case-sensitive, so "m" gives 0.001 while "M" gives 1E6. An empty prefix gives 1 and an
    ''' unknown one gives 0.
    ''' </summary>
    Private Function getFacteurMultiplicateur(ByVal strMultiple As String) As Double

        Select Case strMultiple
            Case "10*15"
                Return 1.0E+15
            Case "T", "10*12"
                Return 1.0E+12
            Case "G", "10*9"
                Return 1.0E+9
            Case "M", "10*6"
                Return 1.0E+6
            Case "k", "10*3"
                Return 1.0E+3
            Case "h"
                Return 100
            Case "da"
                Return 10
            Case ""
                Return 1
            Case "d"
                Return 0.1
            Case "c"
                Return 0.01
            Case "m"
                Return 0.001
            Case "µ", "u"
                Return 0.000001
            Case "n"
                Return 0.000000001
            Case "p"
                Return 0.000000000001
            Case "f"
                Return 0.000000000000001
            Case Else
                Return 0
        End Select

    End Function

    ''' <summary>
    ''' Converts between two units that differ only by prefixes, for example converting 2 from
    ''' "mmol/L" to "µmol/L" when listeUnitesBase holds "mol" and "L". The base units are parsed but
    ''' do not enter the calculation.
    ''' </summary>
    Private Function convertitFacteurMultiple(ByVal unite As String, ByVal uniteRef As String, ByVal valeur As Double) As Double

        Dim strFacteurOrigineDe As String
        Dim strFacteurOrigineSur As String

        Dim strUniteOrigine As String
        Dim strUniteOrigineSur As String

        Dim strFacteurOrigineUniteDe As String
        Dim strFacteurOrigineUniteSur As String

        Dim strUniteRef As String
        Dim strUniteRefSur As String

        Dim strTemp() As String

        ' analyse de l'unité
        strTemp = unite.Split("/")

        strFacteurOrigineDe = ""
        strUniteOrigine = ""

        strFacteurOrigineSur = ""
        strUniteOrigineSur = ""

        ' For an empty numerator, such as "/L", the base unit and prefix stay "" and its factor is
        ' 1.
        If strTemp(0).Length > 0 Then
            strUniteOrigine = getUniteBase(strTemp(0), strFacteurOrigineDe)
        End If

        If strTemp.Length > 1 Then
            strUniteOrigineSur = getUniteBase(strTemp(1), strFacteurOrigineSur)
        End If

        ' analyse de l'unité cible
        strTemp = uniteRef.Split("/")

        strFacteurOrigineUniteDe = ""
        strUniteRef = ""

        strFacteurOrigineUniteSur = ""
        strUniteRefSur = ""

        If strTemp(0).Length > 0 Then
            strUniteRef = getUniteBase(strTemp(0), strFacteurOrigineUniteDe)
        End If

        If strTemp.Length > 1 Then
            strUniteRefSur = getUniteBase(strTemp(1), strFacteurOrigineUniteSur)
        End If

        ' recherche des facteurs 10 et 1000, milli ...

        ' cas non prevu, ex: x10*6/L ==> /L
        If (strUniteOrigine <> strUniteRef) Then
            strUniteOrigine = strUniteOrigine
        End If

        If (strUniteOrigineSur <> strUniteRefSur) Then
            strUniteOrigineSur = strUniteOrigineSur
        End If


        ' The numerator scales by source prefix over target prefix, and the denominator by the
        ' inverse. For 2 mmol/L to µmol/L: 2 × (0.001/0.000001) × (1/1) = 2000. For 1 g/dL to g/L:
        ' 1 × (1/1) × (1/0.1) = 10.
        valeur = valeur * (getFacteurMultiplicateur(strFacteurOrigineDe) / getFacteurMultiplicateur(strFacteurOrigineUniteDe)) * (getFacteurMultiplicateur(strFacteurOrigineUniteSur) / getFacteurMultiplicateur(strFacteurOrigineSur))

        Return valeur

    End Function

    ' Convertit une valeur entre une unité origine et une destination
    ' on utilise les codes Loinc (origine et cible) pour déterminer le facteur
    ' de conversion
    Private Function convertitUnite(ByVal uniteOrigine As String, ByVal uniteCible As String, ByVal valeurOrigine As Double, ByVal codeLoincOrigine As String, ByVal codeLoincCible As String) As Double

        Dim uniteReference As String
        ' The source value is first moved to the reference unit of its own LOINC code. A prefix
        ' conversion runs only when the units differ as text.
        uniteReference = CommunBiologie.getUniteReference(codeLoincOrigine)

        If uniteOrigine <> uniteReference Then
            valeurOrigine = convertitFacteurMultiple(uniteOrigine, uniteReference, valeurOrigine)
        End If

        ' si la variable n'est pas mesurée en unites internationale (loinc ne connait que les unités SI
        ' on utilise le facteur de conversion defini dans terminology

        If codeLoincOrigine <> codeLoincCible Then
            ' The factor for the pair of LOINC codes is applied only when the codes differ.
            ' Otherwise the value is already in the target code's reference unit.
            valeurOrigine = CommunBiologie.getFacteurDeConversion(codeLoincOrigine, codeLoincCible) * valeurOrigine
        End If

        ' conversion de l'unité de référence à uniteCible

        uniteReference = CommunBiologie.getUniteReference(codeLoincCible)

        ' The last step goes from the target code's reference unit to the requested unit. When
        ' both LOINC codes and all units match, the value is returned unchanged.
        If uniteCible <> uniteReference Then
            valeurOrigine = convertitFacteurMultiple(uniteReference, uniteCible, valeurOrigine)
        End If

        Return valeurOrigine

    End Function
End Class
