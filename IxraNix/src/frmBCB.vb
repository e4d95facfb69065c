' A form that reacts to its own load, resize, tree and button events. Loading stores the form in
' frmBCB_Instance and then runs load_form_BCB. Resizing keeps a minimum client size and stretches
' the browser and frames under the header. The tree handlers block label edits and fill Rarbo
' nodes when they are expanded, with the loader chosen by R_TypeRecherche, so that value must be
' set before nodes are expanded. The posology tree and the add buttons both read R_ModeSaisie and
' S_BCB.BCB_Params to decide whether adding or modifying is allowed, and the result of
' AjouterModifier decides whether the form closes.
Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents rbtnsmr As System.Windows.Forms.Button
    Friend WithEvents Commandpuis As System.Windows.Forms.Button
	Friend WithEvents CommandET As System.Windows.Forms.Button
    Friend WithEvents Checkperiode3 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkperiode2 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkperiode1 As System.Windows.Forms.CheckBox
    Public WithEvents RCCommentaire As System.Windows.Forms.CheckBox
	Public WithEvents Pwarningbis As System.Windows.Forms.PictureBox
	Friend WithEvents TLPposo1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLPposo2 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLPposo3 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLPposo4 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLP_entete As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLP_recherche As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents TLP_liste_rech As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLP_Ordo_0 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLP_Ordo_3 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLP_Ordo_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RCBDCI As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_nonsubst As System.Windows.Forms.CheckBox
    Friend WithEvents Label_nonsubst As System.Windows.Forms.Label
    Friend WithEvents ComboBox_nonsubst As System.Windows.Forms.ComboBox
    Friend WithEvents CheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonAutresDetails As System.Windows.Forms.Button
	Friend WithEvents TLP_eprescription As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents CheckBox_AvecSuivant As System.Windows.Forms.CheckBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Risque As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ImageRisque As System.Windows.Forms.ImageList
    Friend WithEvents ButtonRisque As System.Windows.Forms.Button
#End Region

    Private Sub frmBCB_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' frmBCB_Instance is assigned before load_form_BCB runs, so any code reached from that
        ' call that reads frmBCB_Instance already finds this form.
        frmBCB_Instance = Me
        Call Sub_DoubleBuffered()
        load_form_BCB()
    End Sub

    Private Sub frmBCB_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' Layout is skipped while minimized, because the client size is then near zero and would
        ' force every size below to its minimum.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        ' 705 by 490 is the floor for the client area; a smaller client size is pushed back up by
        ' setting the outer Width or Height.
        If Me.ClientSize.Width < 705 Then Me.Width = 705
        If Me.ClientSize.Height < 490 Then Me.Height = 490
        Dim D_taille_W As Integer = Me.ClientSize.Width - 705
        Dim D_taille_H As Integer = Me.ClientSize.Height - 490

        IWebBrowser.Left = 0
        IWebBrowser.Height = IWebBrowser.Height - Frame(2).Top + OlblPrix.Top + OlblPrix.Height + 20
        IWebBrowser.Top = Frame(2).Top + Oliste.Top + 20
        IWebBrowser.Width = Me.ClientSize.Width

        ' The browser fills everything from its top edge to the bottom of the client area.
        IWebBrowser.Height = Me.ClientSize.Height - IWebBrowser.Top

        ' The back button sits at the browser's bottom right corner: one pixel above its lower
        ' edge and 28 pixels in from its right edge.
        IbtnRetour.Top = IWebBrowser.Top + IWebBrowser.Height - (IbtnRetour.Height + 1)
        IbtnRetour.Left = IWebBrowser.Width - (IbtnRetour.Width + 28)

        ' Frames 2 and 3 share the same rectangle under the header, full client width and height
        ' minus the header and 4 pixels, so whichever is visible covers that area.
        For i As Short = 2 To 3
            Frame(i).Top = TLP_entete.Height + 1
            Frame(i).Left = IWebBrowser.Left
            Frame(i).Width = IWebBrowser.Width
            Frame(i).Height = Me.ClientSize.Height - (TLP_entete.Height + 4)
        Next i

        If Not S_BCB.BCB_Params.AfficherPrix Then RcbTriParPrix.Visible = False

        lblInfo.Visible = True

        If MDIForm1.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        If Declaration.enresize = False Then
            ' Tag holds the last "height,width" that was handled, so fonts are rescaled only when
            ' the size really changed, and not while Declaration.enresize is set.
            If Me.Tag <> Me.Height & "," & Me.Width Then
                Me.Tag = Me.Height & "," & Me.Width
                Me.SuspendLayout()
                Gere_Resize_police(Me, False)
                Me.ResumeLayout()
            End If
        End If
        ' These lines run after the general font rescaling, so the DCI checkbox matches the
        ' price-sort checkbox and the price label matches the mono button.
        RCBDCI.Font = New Font(RCBDCI.Font.FontFamily, RcbTriParPrix.Font.Size)
        OlblPrix.Font = New Font(OlblPrix.Font.FontFamily, ObtnMono.Font.Size)
        ' The product 1.5 × height is a Double, and VB rounds it to even on conversion to Integer:
        ' a height of 25 gives 37.5, which becomes 38, and a height of 23 gives 34.5, which
        ' becomes 34.
        OlblPrix.Height = 1.5 * ObtnMono.Height
    End Sub

    Private Sub Rarbo_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.NodeLabelEditEventArgs) Handles Rarbo.BeforeLabelEdit
        ' Setting CancelEdit to True always cancels the edit, so tree labels can never be edited
        ' by the user.
        Dim Cancel As Boolean = eventArgs.CancelEdit
        Cancel = True
        eventArgs.CancelEdit = Cancel
    End Sub

    Private Sub Rarbo_AfterExpand(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles Rarbo.AfterExpand
        Dim noeud As TreeNode
        Dim nodefind() As TreeNode
        noeud = eventArgs.Node

        Select Case R_TypeRecherche

            Case IxraNix.frmBCB.eTypeRecherche.ClasseBCB
                ' A node whose only child has empty text is taken as not yet loaded. The
                ' placeholder child is found by name across the whole tree, removed, and then the
                ' loader is called with the node's name, 1, and the configured maximum tree depth.
                If noeud.GetNodeCount(False) = 1 And noeud.FirstNode.Text = "" Then
                    '' il faut créer les ss noeuds du noeud
                    nodefind = Rarbo.Nodes.Find(noeud.FirstNode.Name, True)
                    If UBound(nodefind) = -1 Then
                    Else
                        Rarbo.Nodes.Remove(nodefind(0))
                    End If
                    ' The wait cursor covers the load, which runs in the UI thread. The same
                    ' placeholder-then-load pattern repeats below for the ATC, form and family
                    ' search types.
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    R_ChargerClasseBCB(Rarbo, noeud.Name, 1, S_BCB.BCB_Params.NiveauMaxTreeview)
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                End If
            Case IxraNix.frmBCB.eTypeRecherche.ClasseATC

                If noeud.GetNodeCount(False) = 1 And noeud.FirstNode.Text = "" Then
                    '' il faut créer les ss noeuds du noeud
                    nodefind = Rarbo.Nodes.Find(noeud.FirstNode.Name, True)
                    If UBound(nodefind) = -1 Then
                    Else
                        Rarbo.Nodes.Remove(nodefind(0))
                    End If
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    R_ChargerClasseATC(Rarbo, noeud.Name, 1, S_BCB.BCB_Params.NiveauMaxTreeview)
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                End If
            Case IxraNix.frmBCB.eTypeRecherche.forme
                If noeud.GetNodeCount(False) = 1 And noeud.FirstNode.Text = "" Then
                    '' il faut créer les ss noeuds du noeud
                    nodefind = Rarbo.Nodes.Find(noeud.FirstNode.Name, True)
                    If UBound(nodefind) = -1 Then
                    Else
                        Rarbo.Nodes.Remove(nodefind(0))
                    End If

                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    R_ChargerForme(Rarbo, noeud.Name, 1, S_BCB.BCB_Params.NiveauMaxTreeview)
                    Cursor.Current = System.Windows.Forms.Cursors.Default

                End If

            Case IxraNix.frmBCB.eTypeRecherche.Famille
                If noeud.GetNodeCount(False) = 1 And noeud.FirstNode.Text = "" Then
                    '' il faut créer les ss noeuds du noeud
                    nodefind = Rarbo.Nodes.Find(noeud.FirstNode.Name, True)
                    If UBound(nodefind) = -1 Then
                    Else
                        Rarbo.Nodes.Remove(nodefind(0))
                    End If

                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    R_Chargerfamille(Rarbo, noeud.Name, 1, S_BCB.BCB_Params.NiveauMaxTreeview)
                    Cursor.Current = System.Windows.Forms.Cursors.Default

                End If

            ' Expanding a node in Laboratoire or DATM search mode runs no loader here.
            Case IxraNix.frmBCB.eTypeRecherche.Laboratoire

            Case IxraNix.frmBCB.eTypeRecherche.DATM

        End Select


    End Sub

    Private Sub Rarbo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Rarbo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter (character code 13) is treated as a fresh selection: the AfterSelect handler is
        ' called directly with the currently selected node.
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            Rarbo_AfterSelect(Rarbo, New System.Windows.Forms.TreeViewEventArgs(Rarbo.SelectedNode))
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' The key is handled only when its code is zero, so all other keys pass through to the
        ' tree unchanged.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Rarbo2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Rarbo2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = System.Windows.Forms.Keys.Return Then
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Rarbo2_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.NodeLabelEditEventArgs) Handles Rarbo2.BeforeLabelEdit
        Dim Cancel As Boolean = eventArgs.CancelEdit
        Cancel = True
        eventArgs.CancelEdit = Cancel
    End Sub

    Private Sub Rarbo2_AfterExpand(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles Rarbo2.AfterExpand
        Dim noeud As TreeNode = eventArgs.Node
        ' Expanding a node in the second tree also checks that node.
        noeud.Checked = True
    End Sub

    Private Sub RarboPoso_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles RarboPoso.AfterSelect
        RarboPoso.Tag = ""
        ' The posology is shown only when the tree has focus and a node is selected, so a
        ' selection made while focus is elsewhere leaves the display alone.
        If RarboPoso.Focused And Not RarboPoso.SelectedNode Is Nothing Then
            R_AfficherPosologie(RarboPoso.SelectedNode.Index)
        End If
        ' In creation mode the AutoriserAjouter setting decides, otherwise AutoriserModifier does.
        ' Both add buttons always end up with the same state.
        RbtnAjout.Enabled = IIf(R_ModeSaisie = eModeSaisie.Creation, S_BCB.BCB_Params.AutoriserAjouter, S_BCB.BCB_Params.AutoriserModifier)
        RbtnAjoutQuit.Enabled = RbtnAjout.Enabled
    End Sub

    Private Function R_PoidsTailleOKpourPoso() As Boolean
        ' The result is False only when the current posology has a nonzero P_Kg and the patient
        ' data it needs is missing. "P" needs a weight; "S" needs both height and weight. Any
        ' other Code_Par returns True. Example: P_Kg = 10, Code_Par = "S", tailleCm = 0 gives
        ' False.
        R_PoidsTailleOKpourPoso = True
        If Not (R_CurrentPoso.P_Kg = 0) Then
            If R_CurrentPoso.Code_Par = "P" Then
                If S_BCB.BCB_Patient.poidsKg = 0 Then R_PoidsTailleOKpourPoso = False
            ElseIf R_CurrentPoso.Code_Par = "S" Then
                If S_BCB.BCB_Patient.tailleCm = 0 Or S_BCB.BCB_Patient.poidsKg = 0 Then R_PoidsTailleOKpourPoso = False
            End If
        End If
    End Function

    Private Sub RbtnAjoutQuit_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles RbtnAjoutQuit.Click
        ' The form closes only when AjouterModifier returns True. PerformClick runs the close
        ' button's own Click handler, so its logic applies here too.
        If AjouterModifier() Then RbtnFermer.PerformClick()
    End Sub

    Private Sub RbtnAjout_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles RbtnAjout.Click
        ' The result is ignored, so the form stays open whether or not the add or modify step
        ' succeeded.
        AjouterModifier()
    End Sub


End Class
