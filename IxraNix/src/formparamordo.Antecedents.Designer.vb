Option Strict Off
Option Explicit On
Partial Friend Class formparamordo
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _SSTab3_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents btsupprimer As System.Windows.Forms.Button
	Public WithEvents _Checkanteo_6 As System.Windows.Forms.CheckBox
	Public WithEvents _Checkanteo_5 As System.Windows.Forms.CheckBox
	Public WithEvents _Checkanteo_4 As System.Windows.Forms.CheckBox
	Public WithEvents _Checkanteo_3 As System.Windows.Forms.CheckBox
	Public WithEvents _Checkanteo_2 As System.Windows.Forms.CheckBox
	Public WithEvents _Checkanteo_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Checkanteo_0 As System.Windows.Forms.CheckBox
	Public WithEvents SSPanel4 As System.Windows.Forms.GroupBox
    Public WithEvents Checkrester As System.Windows.Forms.CheckBox
    Public WithEvents CheckAantefocus As System.Windows.Forms.CheckBox
    Public WithEvents _CheckAanteo_0 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckAanteo_1 As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab3_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents SSTab3 As System.Windows.Forms.TabControl
    Public WithEvents CheckAanteo As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Checkformat As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Option24 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents RichTextBox As Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray
    Public WithEvents RichTextBoxsep As Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray
    Public WithEvents picOptions As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
#End Region
End Class
