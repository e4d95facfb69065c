Partial Friend Class FormparamEtete
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _SSPanel5_2 As System.Windows.Forms.Panel
    Public WithEvents Option13 As System.Windows.Forms.RadioButton
    Public WithEvents Option12 As System.Windows.Forms.RadioButton
    Public WithEvents _SSPanel5_3 As System.Windows.Forms.Panel
    Public WithEvents Option16 As System.Windows.Forms.RadioButton
    Public WithEvents Option17 As System.Windows.Forms.RadioButton
    Public WithEvents _SSPanel5_4 As System.Windows.Forms.Panel
    Public WithEvents Option20 As System.Windows.Forms.RadioButton
    Public WithEvents Option19 As System.Windows.Forms.RadioButton
    Public WithEvents Option18 As System.Windows.Forms.RadioButton
    Public WithEvents _SSPanel5_5 As System.Windows.Forms.Panel
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents _sstab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents OptionAcourrier As System.Windows.Forms.RadioButton
    Public WithEvents OptionScourrier As System.Windows.Forms.RadioButton
    Public WithEvents _SSPanel5_6 As System.Windows.Forms.Panel
    Public WithEvents CheckCourrierdef As System.Windows.Forms.CheckBox
    Public WithEvents Checktitrecourrier As System.Windows.Forms.CheckBox
    Public WithEvents Combo21 As System.Windows.Forms.ComboBox
    Public WithEvents Checkcourrierassis As System.Windows.Forms.CheckBox
    Public WithEvents Checkcourriersaisie As System.Windows.Forms.CheckBox
    Public WithEvents TextTitre As System.Windows.Forms.TextBox
    Public WithEvents Checkgenerer As System.Windows.Forms.CheckBox
    Public WithEvents Checkcreersipas As System.Windows.Forms.CheckBox
    Public WithEvents TextMotif As System.Windows.Forms.TextBox
    Public WithEvents Checkcreersyste As System.Windows.Forms.CheckBox
    Public WithEvents _sstab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents OptionScro As System.Windows.Forms.RadioButton
    Public WithEvents OptionAcro As System.Windows.Forms.RadioButton
    Public WithEvents _SSPanel5_7 As System.Windows.Forms.Panel
    Public WithEvents Checkcrodef As System.Windows.Forms.CheckBox
    Public WithEvents Checktitrecro As System.Windows.Forms.CheckBox
    Public WithEvents Combo22 As System.Windows.Forms.ComboBox
    Public WithEvents Checkcroassis As System.Windows.Forms.CheckBox
    Public WithEvents Checkcrosaisie As System.Windows.Forms.CheckBox
    Public WithEvents Checkgenerer2 As System.Windows.Forms.CheckBox
    Public WithEvents TextTitre2 As System.Windows.Forms.TextBox
    Public WithEvents Checkcreersyste2 As System.Windows.Forms.CheckBox
    Public WithEvents TextMotif2 As System.Windows.Forms.TextBox
    Public WithEvents Checkcreersipas2 As System.Windows.Forms.CheckBox
    Public WithEvents _Text3_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text3_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text3_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text3_0 As System.Windows.Forms.TextBox
    Public WithEvents SSCheck1 As System.Windows.Forms.CheckBox
    Public WithEvents _Label7_2 As System.Windows.Forms.Label
    Public WithEvents _Label7_1 As System.Windows.Forms.Label
    Public WithEvents _Label7_0 As System.Windows.Forms.Label
    Public WithEvents FrameName As System.Windows.Forms.GroupBox
    Public WithEvents _sstab1_TabPage3 As System.Windows.Forms.TabPage
#End Region
End Class
