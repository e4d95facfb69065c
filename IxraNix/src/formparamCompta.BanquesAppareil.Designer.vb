Partial Friend Class formparamCompta
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents Text22 As System.Windows.Forms.TextBox
    Public WithEvents Text21 As System.Windows.Forms.TextBox
    Public WithEvents Text20 As System.Windows.Forms.TextBox
    Public WithEvents Text19 As System.Windows.Forms.TextBox
    Public WithEvents Text17 As System.Windows.Forms.TextBox
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents Text16 As System.Windows.Forms.TextBox
    Public WithEvents _Label12_5 As System.Windows.Forms.Label
    Public WithEvents _Label12_0 As System.Windows.Forms.Label
    Public WithEvents _Label12_4 As System.Windows.Forms.Label
    Public WithEvents _Label12_6 As System.Windows.Forms.Label
    Public WithEvents _Label12_7 As System.Windows.Forms.Label
    Public WithEvents _SSTab3_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents List2 As System.Windows.Forms.ListBox
    Public WithEvents Text33 As System.Windows.Forms.TextBox
    Public WithEvents Text32 As System.Windows.Forms.TextBox
    Public WithEvents btn As System.Windows.Forms.Button
    Public WithEvents bts As System.Windows.Forms.Button
    Public WithEvents bte As System.Windows.Forms.Button
    Public WithEvents bta As System.Windows.Forms.Button
    Public WithEvents btm As System.Windows.Forms.Button
    Public WithEvents _Label12_19 As System.Windows.Forms.Label
    Public WithEvents _Label12_3 As System.Windows.Forms.Label
    Public WithEvents _SSTab3_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents Checkprintetat As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab3_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents SSTab3 As System.Windows.Forms.TabControl
    Public WithEvents Label12 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Option4 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optionfse As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents picOptions As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
#End Region
End Class
