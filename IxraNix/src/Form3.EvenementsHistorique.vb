Option Strict Off
Option Explicit On

''' <summary>
''' Further handlers of the consultation screen: adding the selected text to a history section,
''' the file-summary list, and the history lists of the left panel.
''' </summary>
Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>The text selected in the consultation is added to the history section chosen.</summary>
    Private Sub TSMI_Ajouter_ante_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles TSMI_Ajouter_ante.DropDownItemClicked
        Dim l_index As Integer = CInt(e.ClickedItem.Tag)
        Dim l_texte As String = Trim(consultation.SelectedText)
        If l_texte = "" Or l_index < 0 Or l_index > 6 Then Exit Sub
        If Trim(textante(l_index).Text) <> "" Then textante(l_index).AppendText(vbCrLf)
        textante(l_index).AppendText(l_texte)
        l_savetextante = True
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
    End Sub

    Private Sub Comboflash_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Comboflash.DropDown
        vdowncombo = -1
        vkeycombo = -1
    End Sub

    Private Sub Comboflash_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Comboflash.KeyDown
        vkeycombo = 0
        If e.KeyCode = Keys.Enter Then loadRTBflash(Comboflash, RichTextBoxflash, SSPanelflash.Visible)
    End Sub

    ''' <summary>Any change in a history text is saved with the consultation.</summary>
    Private Sub textante_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _textante_0.TextChanged, _textante_1.TextChanged, _textante_2.TextChanged, _textante_3.TextChanged, _textante_4.TextChanged, _textante_5.TextChanged, _textante_6.TextChanged
        If enresize Or Not ActiveControl Is sender Then Exit Sub
        l_savetextante = True
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
    End Sub

    Private Sub consultation_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles consultation.KeyPress
        If e.KeyChar = Chr(34) Then e.KeyChar = Chr(39)
    End Sub

    ''' <summary>Files dragged on the consultation may be dropped into it.</summary>
    Private Sub consultation_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles consultation.DragOver
        If e.Data.GetDataPresent(DataFormats.Text) Then e.Effect = DragDropEffects.Copy Else e.Effect = DragDropEffects.None
    End Sub

End Class
