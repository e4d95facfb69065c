Partial Class formparamConsult
    Inherits System.Windows.Forms.Form
    Public WithEvents CheckPrixActe As System.Windows.Forms.CheckBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Check3 As System.Windows.Forms.CheckBox
    Public WithEvents Text_deja As System.Windows.Forms.TextBox
    Public WithEvents _Optionordo_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Optionordo_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Optionordo_0 As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents SSPanel_choix_ordo As System.Windows.Forms.Panel
    Public WithEvents Check8 As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab3_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents btsupprimer As System.Windows.Forms.Button
    Public WithEvents _Checkante_6 As System.Windows.Forms.CheckBox
    Public WithEvents _Checkante_5 As System.Windows.Forms.CheckBox
    Public WithEvents _Checkante_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Checkante_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Checkante_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Checkante_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Checkante_0 As System.Windows.Forms.CheckBox
    Public WithEvents SSPanel2 As System.Windows.Forms.GroupBox
    Public WithEvents _CheckAante_1 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckAante_0 As System.Windows.Forms.CheckBox
    Public WithEvents CheckAantefocus As System.Windows.Forms.CheckBox
    Public WithEvents Checkrester As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab3_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents SSTab3 As System.Windows.Forms.TabControl
    Public WithEvents Checkformat As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Option23 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Optionmemo As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Optionordo As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents RichTextBox As Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray
    Public WithEvents picOptions As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
End Class
