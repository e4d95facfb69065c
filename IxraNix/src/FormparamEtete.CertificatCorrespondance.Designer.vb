Partial Friend Class FormparamEtete
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents Checkcertifdef As System.Windows.Forms.CheckBox
	Public WithEvents Checkcreersyste3 As System.Windows.Forms.CheckBox
	Public WithEvents TextMotif3 As System.Windows.Forms.TextBox
	Public WithEvents Checkcreersipas3 As System.Windows.Forms.CheckBox
	Public WithEvents _sstab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents Label_type As System.Windows.Forms.Label
    Public WithEvents Checkcorresdef As System.Windows.Forms.CheckBox
    Public WithEvents Checkcreersyste4 As System.Windows.Forms.CheckBox
	Public WithEvents TextMotif4 As System.Windows.Forms.TextBox
	Public WithEvents Checkcreersipas4 As System.Windows.Forms.CheckBox
    Public WithEvents Text43 As System.Windows.Forms.TextBox
    Public WithEvents btpar As System.Windows.Forms.Button
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox
    Public WithEvents Combo_type As System.Windows.Forms.ComboBox
    Public WithEvents _sstab1_TabPage5 As System.Windows.Forms.TabPage
	Public WithEvents _sstab1_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents sstab1 As System.Windows.Forms.TabControl
	Public WithEvents fraSample4 As System.Windows.Forms.GroupBox
	Public WithEvents _picOptions_3 As System.Windows.Forms.Panel
	Public WithEvents fraSample3 As System.Windows.Forms.GroupBox
	Public WithEvents _picOptions_2 As System.Windows.Forms.Panel
	Public WithEvents fraSample2 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_1 As System.Windows.Forms.Panel
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents btOK As System.Windows.Forms.Button
	Public WithEvents Label7 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents SSOption1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents SSPanel5 As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents Text3 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents picOptions As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
#End Region
End Class
