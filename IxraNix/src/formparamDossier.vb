' Declares the form's controls and handles two of its buttons. The export button borrows the
' open-file dialog owned by MDIForm1, presets it from the path already in text_export, and writes
' the chosen path back into text_export only when the user confirms. The OK button just closes the
' form.
Partial Class formparamDossier
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents SSPanelcolorlist_2 As Button
    Friend WithEvents SSPanelcolorlist_1 As Button
    Public WithEvents Label12 As Label
    Public WithEvents Combo9 As ComboBox
    Public WithEvents SSCheck_Accent As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents ImageList1 As ImageList
    Public WithEvents ComboTitre As ComboBox
    Public WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Public WithEvents Label17 As Label
    Public WithEvents Option0 As RadioButton
    Public WithEvents CheckAge As CheckBox
    Public WithEvents btsupprimer As Button
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents cbAffMajAutoVSM As ComboBox
    Friend WithEvents lblAffMajAutoVSM As Label
    Friend WithEvents cbPatientsVSM As ComboBox
    Friend WithEvents lblPatientsVSM As Label
    Friend WithEvents lblFreqVSM As Label
    Friend WithEvents cbFreqVSM As ComboBox
    Public WithEvents SSCheck_actualiser As CheckBox
    Friend WithEvents Label18 As Label
    Friend WithEvents btAfficheListe As Button
    Friend WithEvents btPathologies As Button
    Friend WithEvents Liste As TreeView
    Friend WithEvents cbProtocole As CheckBox
    Public WithEvents Label19 As Label
    Public WithEvents CB_formaTEL As CheckBox
    Public WithEvents Option3I As RadioButton
    Public WithEvents CheckLieuNaissMaj As CheckBox
    Public WithEvents CheckLieuNaissNew As CheckBox
#End Region

    Private Sub Bt_FileExport_Click(eventSender As Object, eventArgs As EventArgs) Handles Bt_FileExport.Click
        ' The dialog belongs to MDIForm1 and is reused, so its filter, title, file name and folder
        ' are all reset on every call rather than keeping the last caller's values.
        Dim Dialog As OpenFileDialog = My.Forms.MDIForm1.CMDialog1Open
        Dialog.Filter = "*.txt|*.txt"
        Dialog.Title = Label13.Text
        ' VB's And evaluates both sides, but File.Exists returns False for an empty string, so an
        ' empty box still takes the Else branch.
        If Me.text_export.Text <> "" And System.IO.File.Exists(Me.text_export.Text) Then
            Dialog.FileName = Function_Renamed.RecupererNomFichierexe(Me.text_export.Text)
            Dialog.InitialDirectory = Function_Renamed.RecupererPath(Me.text_export.Text)
        Else
            ' Blanking both values stops a file picked earlier from another screen from appearing
            ' as the default.
            Dialog.FileName = ""
            Dialog.InitialDirectory = ""
        End If
        ' Cancelling leaves FileName as it was preset (the bare file name), so the text box is left
        ' unchanged here.
        If Dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        If Len(Dialog.FileName) = 0 Then Exit Sub
        text_export.Text = Dialog.FileName
        ' This clears only the local variable. The shared dialog stays alive on MDIForm1.
        Dialog = Nothing
    End Sub

    Private Sub btOK_Click(eventSender As Object, eventArgs As EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

End Class
