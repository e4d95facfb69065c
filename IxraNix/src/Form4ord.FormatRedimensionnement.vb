' Handles layout, editing and drug-check work for the prescription form: it drags splitter rows,
' reacts to resizes and switches to structured mode. It also forwards formatting and clipboard
' commands to the rich-text boxes and checks drug packs against a VidalAPI service. Resize
' handling is shared across handlers through the enresize flag and the "height,width" text kept in
' TLP0.Tag, which lets font rescaling run only when the size really changed. Splitter drags share
' vmove and vbarre, and resizerow keeps its last pointer position in l_ini_pos. Several handlers
' read switches from the ini file named by Filenameini through GetPrivateProfileInt, with 0 as the
' default.
Imports System.Data.SqlTypes
Imports System.Drawing.Printing
Imports System.Threading
Imports System.ServiceModel
Imports System.Collections.Concurrent

Imports System.Net.Mail
Imports System.Security.Cryptography
Imports Fisigrille
Imports VidalAPI
Imports VidalAPI.Core
Imports VidalAPI.Domain
Imports VidalAPI.Helpers
Imports VidalAPI.Services
Imports VidalAPI.Mapping.Db

Partial Class Form4ord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Last pointer Y seen by resizerow, stored as text and converted implicitly whenever it is
    ''' used in arithmetic; each call measures its shift from this value and then overwrites it.
    ''' </summary>
    Private l_ini_pos As String
#Region "corectifsdudimanche"
    ''' <summary>
    ''' Moves a splitter between two percent-sized rows of the given panel by handing height from
    ''' one row to the other, so the total of the two stays constant and neither drops to the
    ''' minimum decalage or below.
    ''' </summary>
    Sub resizerow(ByVal l_row As Integer, ByVal l_ey As Long, ByVal l_hmin As Long, ByVal l_TableLayoutPanel As TableLayoutPanel)

        Try
            Dim l_s, l_d As Double
            Dim decalage, i, j As Integer
            i = 1
            j = 2
            ' The pointer shift is turned into a percentage of the panel height; for example l_ey
            ' 150, l_ini_pos "120" and a height of 600 give l_s = 30*100/600 = 5.
            l_s = l_ey - l_ini_pos
            l_s = l_s * 100 / l_TableLayoutPanel.Height
            ' The minimum row size is twice the height of Panel3D4, in percent and truncated to an
            ' Integer; with Panel3D4 at 30 and a height of 600 it is 10.
            decalage = 2 * Panel3D4.Height * 100 / l_TableLayoutPanel.Height
            ' The row above starts two rows before the splitter. While it is collapsed to 0, the
            ' search moves up three rows at a time and stops at the first visible row or when the
            ' index reaches zero or below.
            If l_TableLayoutPanel.RowStyles(l_row - j).Height = 0 Then
                While l_row - j > 0
                    If l_TableLayoutPanel.RowStyles(l_row - j).Height = 0 Then
                        j = j + 3
                    Else
                        Exit While
                    End If
                End While
            End If
            ' The row below starts one row after the splitter and skips collapsed rows downward in
            ' steps of three, without passing RowCount.
            If l_TableLayoutPanel.RowStyles(l_row + i).Height = 0 Then
                While l_row + i < l_TableLayoutPanel.RowCount
                    If l_TableLayoutPanel.RowStyles(l_row + i).Height = 0 Then
                        i = i + 3
                    Else
                        Exit While
                    End If
                End While
            End If
            ' When both rows stay above the minimum, the shift is applied whole; with rows of 20
            ' and 30 and l_s 5, they become 25 and 25.
            If (l_TableLayoutPanel.RowStyles(l_row - j).Height + l_s > decalage And l_TableLayoutPanel.RowStyles(l_row + i).Height - l_s > decalage) Then
                l_TableLayoutPanel.RowStyles(l_row - j).Height = l_TableLayoutPanel.RowStyles(l_row - j).Height + l_s
                l_TableLayoutPanel.RowStyles(l_row + i).Height = l_TableLayoutPanel.RowStyles(l_row + i).Height - l_s
            Else
                ' The lower row would fall to the minimum or below, so it is clamped to decalage
                ' and the upper row takes the rest; rows of 20 and 12 with l_s 5 and a minimum of
                ' 10 give l_d 32, then 22 and 10.
                If l_TableLayoutPanel.RowStyles(l_row - j).Height + l_s > decalage Then
                    l_d = l_TableLayoutPanel.RowStyles(l_row - j).Height + l_TableLayoutPanel.RowStyles(l_row + i).Height
                    l_TableLayoutPanel.RowStyles(l_row - j).Height = l_d - decalage
                    l_TableLayoutPanel.RowStyles(l_row + i).Height = decalage
                Else
                    ' This is the mirror case: the upper row is clamped and the lower row takes
                    ' the remainder. If neither test passes, both rows are left as they are.
                    If l_TableLayoutPanel.RowStyles(l_row + i).Height - l_s > decalage Then
                        l_d = l_TableLayoutPanel.RowStyles(l_row - j).Height + l_TableLayoutPanel.RowStyles(l_row + i).Height
                        l_TableLayoutPanel.RowStyles(l_row - j).Height = decalage
                        l_TableLayoutPanel.RowStyles(l_row + i).Height = l_d - decalage

                    End If
                End If
            End If
            ' The stored position moves forward even when no row changed, so the next call only
            ' measures the new movement.
            l_ini_pos = l_ey
            l_TableLayoutPanel.Refresh()
        Catch ex As Exception

        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Switches to the structured view. This is refused while the save button is enabled, so the
    ''' current prescription must be saved or cancelled first.
    ''' </summary>
    Private Sub _Imagetab_4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Imagetab_4.Click

        ' structuré

        If BTenregistrer.Enabled Then
            MsgBox("Enregistrer ou annuler l'ordonnance en cours pour basculer en mode structuré.")
            Exit Sub
        End If

        Me.BackgroundImage = Nothing

        Choix_Column_TLP_ordo(1)

        Choix_Column_TLP0(1, 0, 1, 1)
        'structuré
        Os.Visible = True
        Line1.Visible = False
        _Imagetab_4.Visible = True
        Choix_Column_TLP3_1(1, True) 'choix du mode
        ' visu option
        Os_BarreResize.Visible = True
        ' The ordostructfull ini value, 0 by default, chooses the detail level handed to
        ' Mode_détail.
        Mode_détail(GetPrivateProfileInt("ordo_struct", "ordostructfull", 0, Filenameini))

        ' In e-prescription mode, the two e-prescription print buttons replace the normal print
        ' buttons.
        If modeEprescription Then
            BTimprimer_Epres_a_C.Visible = True
            BTimprimer_Epres_s_C.Visible = True
            BTimprimer.Visible = False
            Btdirectprint.Visible = False
            ' gestion des liste ordo

            'activer pour liste d'ordo
            Dim listeOrdo As Integer
            listeOrdo = GetPrivateProfileInt("ordonnance", "ActiverListeOrdo", 0, Filenameini)
            ' With ActiverListeOrdo set to 1, the second and third list combos are shown, and TLP1
            ' columns 9 and 11 get width 18 while column 13 collapses to 0. The else branch below
            ' does the opposite.
            If listeOrdo = 1 Then
                Combo_listeordo1.Visible = False
                Combo_listeordo2.Visible = True
                Combo_listeordo3.Visible = True

                TLP1.ColumnStyles(13).Width = 0
                TLP1.ColumnStyles(11).Width = 18
                TLP1.ColumnStyles(9).Width = 18

            End If

        Else
            BTimprimer_Epres_a_C.Visible = False
            BTimprimer_Epres_s_C.Visible = False
            BTimprimer.Visible = True
            Btdirectprint.Visible = True
            ' gestion des liste ordo

            Dim listeOrdo As Integer
            listeOrdo = GetPrivateProfileInt("ordonnance", "ActiverListeOrdo", 0, Filenameini)

            If listeOrdo = 1 Then
                Combo_listeordo1.Visible = True
                Combo_listeordo2.Visible = False
                Combo_listeordo3.Visible = False

                TLP1.ColumnStyles(13).Width = 18
                TLP1.ColumnStyles(11).Width = 0
                TLP1.ColumnStyles(9).Width = 0

            End If


        End If

        ' The wallpaper is rebuilt last, after the background was cleared and the columns changed
        ' above.
        ResizeWallpaper(Me, Name)

    End Sub

    ''' <summary>
    ''' Commands are chosen by the clicked item's caption text, so the menu captions must match
    ''' these French strings exactly.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Dim l As String
        l = e.ClickedItem.Text
        Select Case l
            Case "Annuler"
                formatRTF(11, vordo, False)
            Case "Copier"
                ' The clipboard is cleared first, so copying with no selection leaves it empty
                ' rather than keeping older content.
                Clipboard.Clear()
                ' copie directe
                If vordo.SelectedText <> "" Then Clipboard.SetText(vordo.SelectedText)
            Case "Couper"
                Clipboard.Clear()
                ' copie directe
                If vordo.SelectedText <> "" Then Clipboard.SetText(vordo.SelectedText)
                ' Cut is a copy followed by removal of the selected text.
                vordo.SelectedText = ""
            Case "Coller"
                Dim myTextInfo As String
                myTextInfo = Clipboard.GetText()
                ' Paste replaces the current selection with the clipboard text, or inserts it at
                ' the caret when nothing is selected.
                vordo.SelectedText = myTextInfo
            Case "Supprimer"
                vordo.SelectedText = ""
        End Select
    End Sub

    ''' <summary>
    ''' The context menu for the old prescription box offers only a copy of its selected text.
    ''' </summary>
    Private Sub ContextMenuStrip2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip2.ItemClicked
        Dim l As String
        l = e.ClickedItem.Text
        Select Case l
            Case "Copier"
                Clipboard.Clear()
                ' copie directe
                If Not (IsDBNull(oldordonnance.SelectedText)) Then
                    If oldordonnance.SelectedText <> "" Then

                        Clipboard.SetText(oldordonnance.SelectedText)
                    End If
                End If
        End Select


    End Sub


    ''' <summary>
    ''' Each formatting button passes its own numeric command code to formatRTF for the vordo box,
    ''' with False as the last argument.
    ''' </summary>
    Private Sub F_Gras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles F_Gras.Click

        formatRTF(0, vordo, False)

    End Sub

    Private Sub F_Italique_Click(ByVal sender As Object, ByVal e As EventArgs) Handles F_Italique.Click
        formatRTF(2, vordo, False)
    End Sub

    Private Sub F_Souligné_Click(ByVal sender As Object, ByVal e As EventArgs) Handles F_Souligné.Click
        formatRTF(1, vordo, False)
    End Sub

    Private Sub F_Police_Click(ByVal sender As Object, ByVal e As EventArgs) Handles F_Police.Click

        formatRTF(8, vordo, False)

    End Sub

    Private Sub F_Aligné_D_Click(ByVal sender As Object, ByVal e As EventArgs) Handles F_Aligné_D.Click
        formatRTF(5, vordo, False)
    End Sub

    Private Sub F_Aligné_G_Click(ByVal sender As Object, ByVal e As EventArgs) Handles F_Aligné_G.Click
        formatRTF(4, vordo, False)
    End Sub

    Private Sub F_Centré_Click(ByVal sender As Object, ByVal e As EventArgs) Handles F_Centré.Click
        formatRTF(6, vordo, False)
    End Sub

    Private Sub F_Couleur_Click(ByVal sender As Object, ByVal e As EventArgs) Handles F_Couleur.Click
        formatRTF(9, vordo, False)
    End Sub

    Private Sub F_Surlignage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles F_Surlignage.Click
        formatRTF(10, vordo, False)
    End Sub

    ''' <summary>
    ''' The flash text is loaded only when both flags are set. vdowncombo is reset right away so it
    ''' loads once per arming, and vkeycombo is re-armed after every change, including those skipped
    ''' after BTordo_Click clears it.
    ''' </summary>
    Private Sub Comboflash_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles Comboflash.SelectedIndexChanged
        If (vdowncombo And vkeycombo) Then
            vdowncombo = 0
            loadRTBflash(Comboflash, RichTextBoxflash, SSPanelflash.Visible)
        End If
        vkeycombo = True
    End Sub

    ''' <summary>
    ''' Starts a splitter drag by recording the Y position where the button was pressed.
    ''' </summary>
    Private Sub Panelsep_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panelsep.MouseDown

        vmove = True
        vbarre = e.Y
    End Sub

    Private Sub Panelsep_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Panelsep.MouseEnter

        ' The original colour is saved in Tag so that MouseLeave can restore it.
        Panelsep.Tag = Panelsep.BackColor
        Panelsep.BackColor = Line1.BackColor
    End Sub

    Private Sub Panelsep_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Panelsep.MouseLeave

        Panelsep.BackColor = Panelsep.Tag
        ' Leaving the bar also ends any drag in progress.
        vmove = False
    End Sub

    Private Sub Panelsep_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panelsep.MouseMove

        Dim l As Long
        Dim j As Integer
        ' vbarre is not updated while dragging, so each move measures from the point where the
        ' button was pressed.
        If vbarre = e.Y Then
            Exit Sub
        End If
        If vmove Then
            For Each r As RowStyle In _TLP3_ordo.RowStyles
                j = j + 1
                ' Only the sixth row style of _TLP3_ordo is resized, and shifts of one pixel or
                ' less are ignored.
                Select Case j
                    Case 6
                        l = e.Y - vbarre
                        If Math.Abs(l) > 1 Then

                            r.SizeType = SizeType.Percent
                            ' Pixels become percent of the height less 193 pixels; with a height
                            ' of 693, one percent is 5 pixels, so a 20-pixel shift adds 4.
                            r.Height = r.Height + l / ((_TLP3_ordo.Height - 193) / 100)


                        End If
                End Select

            Next
        End If

    End Sub

    Private Sub Panelsep_Move(ByVal sender As Object, ByVal e As EventArgs) Handles Panelsep.Move
        vbarre = vbarre

    End Sub

    Private Sub BTordo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTordo.Click


        Panel3D4.BringToFront()

        Cursor.Current = Cursors.WaitCursor

        ' vadposo is reset before the modal dialog. The prescription is reloaded only if the
        ' dialog leaves it at -1.
        vadposo = 0

        Formposo.ShowDialog()
        ' Clearing vkeycombo makes the next flash-combo change skip loading and only re-arm.
        vkeycombo = False

        If vadposo = -1 Then

            loadprescription()
        End If
        ' varformulaire is set back to this form after the dialog returns.
        varformulaire = "Form4ord"
        BTordo.BringToFront()
        Cursor.Current = Cursors.Default

    End Sub


    Private Sub F_Couleur_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F_Couleur.MouseDown

        If e.Button = MouseButtons.Left Then
            formatRTF(9, vordo, False)
        Else
            formatRTF(10, vordo, False)
        End If

    End Sub


    ''' <summary>
    ''' The source control's parent name picks which icon panel is searched, and the menu's Tag
    ''' holds the name of the clicked icon control.
    ''' </summary>
    Private Sub ContextMenuStrip_objet_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip_objet.ItemClicked
        Dim l As String
        Dim ct As Control
        l = ContextMenuStrip_objet.SourceControl.Parent.Name
        Select Case l
            Case "panel_liste"
                For Each ct In panel_liste.Controls


                    If ct.Name = ContextMenuStrip_objet.Tag Then

                        Select Case e.ClickedItem.Text
                            Case "Ouvrir"

                                panel_icone_DoubleClick(ct, New System.EventArgs)

                            Case "Supprimer"

                                ' The icon's Tag indexes liste_ico_old to get the object to
                                ' delete, and the list is then rebuilt from scratch.
                                del_un_objet(liste_ico_old(ct.Tag).ident_objet, -1)
                                load_liste_icone()
                        End Select
                        ' The search stops at the first match.
                        Exit For
                    End If
                Next

            Case Else
                For Each ct In panel_new_liste.Controls


                    If ct.Name = ContextMenuStrip_objet.Tag Then

                        Select Case e.ClickedItem.Text
                            Case "Ouvrir"

                                panel_new_icone_DoubleClick(ct, New System.EventArgs)

                            Case "Supprimer"

                                ' This works the same way for the new-objects panel, through
                                ' liste_ico_new and its own reload.
                                del_un_objet(liste_ico_new(ct.Tag).ident_objet, -1)
                                load_liste_icone_new()
                        End Select
                        Exit For
                    End If
                Next
        End Select
    End Sub


    Private Sub panel_liste_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panel_liste.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub

        ' A panel taller than 20 pixels gets a border. ResizeEnd uses that border as the sign that
        ' its icons need laying out again.
        If panel_liste.Height > 20 Then
            panel_liste.BorderStyle = BorderStyle.FixedSingle
        Else
            panel_liste.BorderStyle = BorderStyle.None
        End If

    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer: it loads the icon list, focuses the date combo when an entry after
    ''' the first is selected, then disables itself.
    ''' </summary>
    Private Sub text4_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles text4.Tick


        load_liste_icone()
        If Combodateordo.SelectedIndex > 0 Then
            Combodateordo.Focus()
        End If

        text4.Enabled = False
    End Sub


    Private Sub Form4ord_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A numeric MDI tag lets the handler go on, while "EXIT" stops it.
        If (IsNumeric(MDIForm1.mdiform_instance.Tag)) Then
        ElseIf MDIForm1.mdiform_instance.Tag = "EXIT" Then
            Exit Sub
        End If

        If enresize Then Exit Sub
        ' When maximized or forced full-size, patient functions are loaded with layout suspended.
        ' Otherwise the caret is placed at the end of the date combo text.
        If g_form_max Or Me.WindowState = FormWindowState.Maximized Then

            Me.SuspendLayout()
            load_function_patient()
            Me.ResumeLayout()

        Else
            ' standard
            Combodateordo.SelectionStart = Combodateordo.Text.Length
        End If

    End Sub

    Private Sub Form4ord_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

        ' The enresize flag makes TLP0_Resize, SizeChanged and Shown skip their work during the
        ' drag. The cleared background is rebuilt in ResizeEnd.
        enresize = True
        Me.BackgroundImage = Nothing


    End Sub

    Private Sub Form4ord_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd


        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If

        ' The flag is cleared before the wallpaper redraw, which needs both the flag cleared and
        ' the form visible.
        enresize = False
        If enresize = False And Me.Visible = True Then
            ResizeWallpaper(Me, Name)
        End If

        If panel_liste.BorderStyle = BorderStyle.FixedSingle Then
            rezize_panel_ico(panel_liste)
        End If

        If panel_new_liste.BorderStyle = BorderStyle.FixedSingle Then
            rezize_panel_ico(panel_new_liste)
        End If

        ' TLP0.Tag caches the last size as "height,width", for example "600,800", so fonts are
        ' rescaled only when the size actually differs.
        If TLP0.Tag <> CStr(TLP0.Height) + "," + CStr(TLP0.Width) Then
            TLP0.Tag = CStr(TLP0.Height) + "," + CStr(TLP0.Width)
            TLP0.SuspendLayout()
            Gere_Resize_police(Me, False)
            TLP0.ResumeLayout()
            ' The count label is centred under the old prescription box and placed at the bottom
            ' of the client area.
            SSLabel_nbrO.Left = oldordonnance.Left + oldordonnance.Width / 2 - SSLabel_nbrO.Width / 2
            SSLabel_nbrO.Top = Me.ClientRectangle.Height - SSLabel_nbrO.Height
        End If


    End Sub

    Private Sub Form4ord_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged


        ' When g_form_max is set, a maximize is turned back to Normal. Otherwise, outside a drag
        ' and while visible, maximize or restore starts the MDI wallpaper timer, and minimize does
        ' nothing.
        If g_form_max Then

            If Me.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Normal
            End If
        Else
            If enresize = False And Me.Visible = True Then
                Select Case Me.WindowState
                    Case FormWindowState.Minimized
                    Case FormWindowState.Maximized

                        MDIForm1.Timer_ResizeWallpaper.Enabled = True

                    Case FormWindowState.Normal

                        MDIForm1.Timer_ResizeWallpaper.Enabled = True

                End Select
            End If
        End If

    End Sub


    ''' <summary>
    ''' Any change to either checkbox enables save and cancel and marks the physio data for saving.
    ''' </summary>
    Private Sub SSCheck1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SSCheck1.CheckedChanged
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True

        l_savephysio = True
    End Sub

    Private Sub SSCheck2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SSCheck2.CheckedChanged
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True

        l_savephysio = True
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer: the tjsante ini value picks the left panel to open, with 2 for
    ''' physio, 1 for antecedents, 3 for flash and any other value for the prescription.
    ''' </summary>
    Private Sub Timer_panel_gauche_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer_panel_gauche.Tick


        Timer_panel_gauche.Enabled = False
        Select Case GetPrivateProfileInt("ordonnance", "tjsante", 0, Filenameini)
            Case CDec("2")
                Bt_physio.PerformClick()
            Case CDec("1")
                Bt_ante.PerformClick()
            Case CDec("3")
                Bt_flash.PerformClick()
            Case Else
                Bt_ordo.PerformClick()

        End Select
        Choix_Column_TLP2_1(1)

    End Sub


    ' recherche interaction entre medicament -- pour comparer avec liste de cips en cours
    Function nv_ctrinter_VidalAPI(ByVal cips() As String) As Boolean
        Dim dip As New cicip
        ReDim dip.cip(0)
        ReDim dip.pid(0)
        Dim vPack As VidalAPI.Domain.Pack

        Dim i As Long
        Dim idProduit As Integer

        Dim j As Integer

        Dim resultVH As VidalAPI.Domain.InteractionResult
        Dim res As VidalAPI.Domain.InteractionCoupleList
        Dim vn_list(0) As Integer
        ' cips(0) is not read, and CIPs that no pack matches are skipped.
        For i = 1 To UBound(cips)

            vPack = vapi.GetService(Of PackService)().SearchByCip(cips(i))

            If Not vPack Is Nothing Then
                idProduit = vPack.ProductId
                vPack.Dispose()

                ReDim Preserve dip.pid(UBound(dip.pid) + 1)

                ReDim Preserve dip.cip(UBound(dip.cip) + 1)

                ReDim Preserve vn_list(UBound(vn_list) + 1)

                ' Each product is written one slot before the new end of the array, so the last
                ' slot of vn_list stays at 0 when the list is sent.
                dip.pid(UBound(dip.pid) - 1) = idProduit
                dip.cip(UBound(dip.cip) - 1) = cips(i)

                vn_list(UBound(vn_list) - 1) = idProduit
            End If
        Next

        ' The search covers every severity level.
        resultVH = vapi.GetService(Of InteractionService)().GetInteractionCouplesForProductIds(vn_list, Global.VidalAPI.Domain.InteractionSeverityType.All)
        res = resultVH.InteractionCoupleList


        j = res.Count

        If j > 0 Then


            Return True
        End If
    End Function

    ' render false si pas d'antecedent
    ' render true si contre indication a un antecedent 
    Function nv_ctlcontreindic_VidalAPI(ByVal cips() As String, ByVal antecedents As String) As Boolean


        If antecedents = "" Then Exit Function
        Dim i As Long
        Dim idProduit As Long


        Dim vPack As VidalAPI.Domain.Pack

        Dim vCoupleProduct As VidalAPI.Domain.ContraIndicationProductCouple
        Dim lisco As VidalAPI.Domain.ContraIndicationProductCoupleList
        Dim vContraIndi As VidalAPI.Domain.ContraIndication

        Dim j As Long
        Dim lc As Long

        Dim vtypeCI As ContraIndicationType
        For i = 1 To UBound(cips)

            vPack = vapi.GetService(Of PackService)().SearchByCip(cips(i))

            If Not vPack Is Nothing Then
                idProduit = vPack.ProductId
                vPack.Dispose()

                lisco = vapi.GetService(Of ContraIndicationService)().SearchByProductId(idProduit)

                If lisco.Count > 0 Then
                    For j = 0 To lisco.Count - 1

                        'code associées
                        vCoupleProduct = lisco.Item(j)
                        If Not vCoupleProduct Is Nothing Then

                            vContraIndi = vCoupleProduct.ContraIndication
                            vtypeCI = vCoupleProduct.Type
                            ' Both the contra-indication and its type are read before the couple
                            ' is disposed.
                            vCoupleProduct.Dispose()

                            ' The contra-indication name is upper-cased and then searched for
                            ' anywhere in the antecedents text.
                            lc = InStr(1, antecedents, UCase(vContraIndi.Name))
                            If lc <> 0 Then

                                ' The list is disposed before the early return, just as it is
                                ' after the loop.
                                lisco.Dispose()
                                Return True
                            End If
                        End If

                    Next
                End If
                lisco.Dispose()
            End If

        Next
    End Function


    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached with AddHandler. It
    ''' marks the antecedent text for saving and enables save and cancel.
    ''' </summary>
    Private Sub AnteStruct1_SauvegarderAntecedentNS1(ByVal Sender As System.Object, ByVal e As System.EventArgs)

        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savetextante = True
    End Sub

    Private Sub TLP0_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles TLP0.Resize

        ' Nothing is done while either the MDI parent or this form is minimized.
        If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub
        If WindowState = FormWindowState.Minimized Then Exit Sub


        ' In full-size mode the cache key uses the form's client size, not TLP0's own size.
        If g_form_max Then
            If TLP0.Tag <> CStr(Me.ClientSize.Height) + "," + CStr(Me.ClientSize.Width) Then
                TLP0.Tag = CStr(Me.ClientSize.Height) + "," + CStr(Me.ClientSize.Width)
                TLP0.SuspendLayout()
                Gere_Resize_police(Me, False)
                TLP0.ResumeLayout()
                SSLabel_nbrO.Left = oldordonnance.Left + oldordonnance.Width / 2 - SSLabel_nbrO.Width / 2


                ' When the old prescription box has zero width, the count label is moved just off
                ' the left edge.
                If oldordonnance.Width > 0 Then
                    SSLabel_nbrO.Left = oldordonnance.Left + oldordonnance.Width / 2 - SSLabel_nbrO.Width / 2
                    SSLabel_nbrO.Top = Me.ClientRectangle.Height - SSLabel_nbrO.Height
                Else

                    SSLabel_nbrO.Left = 0 - SSLabel_nbrO.Width
                End If


            End If
        Else
            ' Outside full-size mode, resizing is skipped during a drag, and ResizeEnd handles it
            ' instead.
            If enresize Then Exit Sub
            If TLP0.Tag <> CStr(TLP0.Height) + "," + CStr(TLP0.Width) Then


                TLP0.Tag = CStr(TLP0.Height) + "," + CStr(TLP0.Width)
                TLP0.SuspendLayout()
                Gere_Resize_police(Me, False)
                TLP0.ResumeLayout()
                SSLabel_nbrO.Left = oldordonnance.Left + oldordonnance.Width / 2 - SSLabel_nbrO.Width / 2
                SSLabel_nbrO.Top = Me.ClientRectangle.Height - SSLabel_nbrO.Height


                If oldordonnance.Width > 0 Then
                    SSLabel_nbrO.Left = oldordonnance.Left + oldordonnance.Width / 2 - SSLabel_nbrO.Width / 2
                    SSLabel_nbrO.Top = Me.ClientRectangle.Height - SSLabel_nbrO.Height
                Else

                    SSLabel_nbrO.Left = 0 - SSLabel_nbrO.Width

                End If
            End If
        End If



    End Sub


    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' Toggles the ListTab drop-down. When it is shown, it sits below the stacked heights of
        ' Label1, SSPanel4 and Label2 and matches Label1's width.
        If ListTab.Visible Then
            ListTab.Visible = False
        Else
            ListTab.Top = Label1.Height + SSPanel4.Height + Label2.Height

            ListTab.Left = 2
            ListTab.Width = Label1.Width

            ListTab.BringToFront()
            ListTab.Visible = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The combo is focused before its list is dropped down.
        Comboexamen.Focus()
        Comboexamen.DroppedDown = True
    End Sub


    Private Sub Comboordonnance_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comboordonnance.MouseLeave
        ' Restores the combo column widths to 100 and 17 when the pointer leaves.
        TLP_Combo_Ordo.ColumnStyles(1).Width = 100
        TLP_Combo_Ordo.ColumnStyles(2).Width = 17
    End Sub



End Class
