Partial Class formparamordo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents fraSample4 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_3 As System.Windows.Forms.Panel
    Public WithEvents fraSample3 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_2 As System.Windows.Forms.Panel
    Public WithEvents fraSample2 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_1 As System.Windows.Forms.Panel
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents btOK As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents LabelZone As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Check_Tmois As System.Windows.Forms.CheckBox
    Public WithEvents Combo_Tmois As System.Windows.Forms.ComboBox
    Public WithEvents Check12 As System.Windows.Forms.CheckBox
    Public WithEvents Check_mois As System.Windows.Forms.CheckBox
    Public WithEvents Combo_mois As System.Windows.Forms.ComboBox
    Public WithEvents Check6 As System.Windows.Forms.CheckBox
    Public WithEvents SSPanel7 As System.Windows.Forms.Button
    Public WithEvents Checkimp As System.Windows.Forms.CheckBox
    Public WithEvents _Checkformat_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Checkformat_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Checkformat_0 As System.Windows.Forms.CheckBox
    Public WithEvents _RichTextBox_1 As System.Windows.Forms.RichTextBox
    Public WithEvents _RichTextBox_0 As System.Windows.Forms.RichTextBox
    Public WithEvents _RichTextBox_2 As System.Windows.Forms.RichTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents SSFrame1 As System.Windows.Forms.GroupBox
    Public WithEvents nposo As System.Windows.Forms.TextBox
    Public WithEvents checkposoauto As System.Windows.Forms.CheckBox
    Public WithEvents para As System.Windows.Forms.Label
    Public WithEvents frame3 As System.Windows.Forms.GroupBox

    Public WithEvents Combo6 As System.Windows.Forms.ComboBox
    Public WithEvents Combo7 As System.Windows.Forms.ComboBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text14 As System.Windows.Forms.TextBox
    Public WithEvents Command17 As System.Windows.Forms.Button
    Public WithEvents Text29 As System.Windows.Forms.TextBox
    Public WithEvents Text42 As System.Windows.Forms.TextBox
    Public WithEvents Check19 As System.Windows.Forms.CheckBox
    Public WithEvents Check20 As System.Windows.Forms.CheckBox
    Public WithEvents Checksautposo As System.Windows.Forms.CheckBox
    Public WithEvents CheckTcomp As System.Windows.Forms.CheckBox
    Public WithEvents ComboZone As System.Windows.Forms.ComboBox
    Public WithEvents Comboresume As System.Windows.Forms.ComboBox
    Public WithEvents Text_age As System.Windows.Forms.TextBox
    Public WithEvents _SSTab3_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Combo_duree As System.Windows.Forms.ComboBox
End Class
