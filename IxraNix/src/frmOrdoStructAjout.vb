' Rescales the form's fonts when the SSTab1 tab control changes size, and declares the form's
' controls WithEvents so Handles clauses can bind their events. The resize handler stores the last
' size it handled in SSTab1.Tag, so it rescales only on a real size change, and never while the
' MDI parent is minimized or enresize is True.
Partial Class frmOrdoStructAjout
    Inherits System.Windows.Forms.Form

    Private Sub SSTab1_Resize(sender As Object, e As EventArgs) Handles SSTab1.Resize
        ' Leaving here while minimized keeps Tag unchanged, so the first resize after a restore is
        ' compared with the last size actually handled.
        If MDIForm1.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If
        If enresize = False Then
            ' Tag holds "height,width". For example, a 400 by 600 tab gives "400,600", and a later
            ' event at that same size fails this test. An unset Tag compares as an empty string,
            ' so the first event rescales.
            If SSTab1.Tag <> CStr(SSTab1.Height) & "," & CStr(SSTab1.Width) Then
                SSTab1.Tag = CStr(SSTab1.Height) & "," & CStr(SSTab1.Width)
                ' Layout stays suspended while Gere_Resize_police runs on the whole form, and
                ' ResumeLayout then lays SSTab1 out once.
                SSTab1.SuspendLayout()
                Call Gere_Resize_police(Me, False)
                SSTab1.ResumeLayout()
                ' These run after the rescale, so they take Label13's resulting name and size but
                ' stay bold.
                Label11.Font = New Drawing.Font(Label13.Font.Name, Label13.Font.Size, FontStyle.Bold)
                Label22.Font = New Drawing.Font(Label13.Font.Name, Label13.Font.Size, FontStyle.Bold)
            End If
        End If
    End Sub

    Public WithEvents tbPrix As System.Windows.Forms.TextBox
    Public WithEvents tbNombreUP As System.Windows.Forms.TextBox
    Public WithEvents tbLibelle As System.Windows.Forms.TextBox
    Public WithEvents tbPosologie As System.Windows.Forms.TextBox
    Public WithEvents tbCommentaire As System.Windows.Forms.TextBox
    Public WithEvents tbPresentation As System.Windows.Forms.TextBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Panel3D2 As System.Windows.Forms.Button
    Public WithEvents btposoassis As System.Windows.Forms.Button
    Public WithEvents comboposologie As System.Windows.Forms.ComboBox
    Public WithEvents BTordo As System.Windows.Forms.Button
    Public WithEvents Panel3D4 As System.Windows.Forms.Button
    Public WithEvents Comboordonnance As System.Windows.Forms.ComboBox
    Public WithEvents BTexam As System.Windows.Forms.Button
    Public WithEvents Panel3D1 As System.Windows.Forms.Button
    Public WithEvents Comboexamen As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Public WithEvents Button2 As Button
    Friend WithEvents mnutec_infos As ToolStripMenuItem
    Friend WithEvents mnutec_imprimer As ToolStripMenuItem
    Public WithEvents BtnImprimerTEC As Button
    Public WithEvents BtnImprimerHIS As Button
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents SSTab1_Eprescription As TabPage
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Label12 As Label
    Friend WithEvents DateFin As DateTimePicker
    Friend WithEvents Button3 As Button
    Friend WithEvents tbDateNaissance As TextBox
    Friend WithEvents tbRang As TextBox
    Friend WithEvents tbOuvrantDroit As TextBox
    Friend WithEvents tbBeneficiaire As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents cbSousTypePrescription As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents cbTypePresc As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents btRechercherPrescription As Button
    Friend WithEvents cbTypeDate As ComboBox
    ''' <summary>
    ''' Label13 is the font reference for Label11 and Label22 in the resize handler.
    ''' </summary>
    Friend WithEvents Label13 As Label
    Friend WithEvents lblDate As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents btConsulterPrescription As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents tbEpresc As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents btQrCode As Button
End Class
