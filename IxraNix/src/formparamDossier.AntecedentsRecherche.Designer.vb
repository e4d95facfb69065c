Partial Class formparamDossier
    Inherits System.Windows.Forms.Form
#Region "Code généré par le Concepteur Windows Form "
    Public WithEvents _Label2_3 As System.Windows.Forms.Label
    Public WithEvents _Label2_4 As System.Windows.Forms.Label
    Public WithEvents Label_slider As System.Windows.Forms.Label
    Public WithEvents SSCheck_slider As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck_NP As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck6 As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck_Rnomassu As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck_Rnomjf As System.Windows.Forms.CheckBox
    Public WithEvents Text15 As System.Windows.Forms.TextBox
    Public WithEvents Combo18 As System.Windows.Forms.ComboBox
    Public WithEvents Text28 As System.Windows.Forms.TextBox
    Public WithEvents _SSTab3_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents _Label2_14 As System.Windows.Forms.Label
    Public WithEvents Combo_onglet As System.Windows.Forms.ComboBox
    Public WithEvents Checkrester As System.Windows.Forms.CheckBox
    Public WithEvents _Text12_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text12_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text12_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text12_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text12_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text12_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text12_5 As System.Windows.Forms.TextBox
    Public WithEvents CheckAantefocus As System.Windows.Forms.CheckBox
    Public WithEvents _SSCheck2_6 As System.Windows.Forms.CheckBox
    Public WithEvents _SSCheck2_5 As System.Windows.Forms.CheckBox
    Public WithEvents _SSCheck2_4 As System.Windows.Forms.CheckBox
    Public WithEvents _SSCheck2_3 As System.Windows.Forms.CheckBox
    Public WithEvents _SSCheck2_2 As System.Windows.Forms.CheckBox
    Public WithEvents _SSCheck2_1 As System.Windows.Forms.CheckBox
    Public WithEvents _SSCheck2_0 As System.Windows.Forms.CheckBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _SSTab3_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents SSCheck5 As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck4 As System.Windows.Forms.CheckBox
    Public WithEvents Text35 As System.Windows.Forms.TextBox
    Public WithEvents Text34 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents _SSTab3_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents SSTab3 As System.Windows.Forms.TabControl
    Public WithEvents Command1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Frame5 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Labelder As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Option3 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents SSCheck2 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents SSPanelcolorlist As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    Public WithEvents Text12 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Text_free As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region
End Class
