Partial Friend Class Formexam
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

    Public WithEvents SSCheck2 As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame3D2 As System.Windows.Forms.GroupBox
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents List2 As System.Windows.Forms.ListBox
    Public WithEvents List0 As System.Windows.Forms.ListBox
    Public WithEvents List3 As System.Windows.Forms.ListBox
    Public WithEvents Frame3D1 As System.Windows.Forms.GroupBox
    Public WithEvents BTenregistrexam As System.Windows.Forms.Button
    Public WithEvents BTsupprimexam As System.Windows.Forms.Button
    Public WithEvents BTnouvelexam As System.Windows.Forms.Button
    Public WithEvents SSCommand4 As System.Windows.Forms.Button
    Public WithEvents SSCommand_police As System.Windows.Forms.Button
    Public WithEvents SSCommand8 As System.Windows.Forms.Button
    Public WithEvents SSCommand10 As System.Windows.Forms.Button
    Public WithEvents text2 As System.Windows.Forms.RichTextBox
    Public WithEvents text6 As System.Windows.Forms.RichTextBox
    Public WithEvents Comboordonnance As System.Windows.Forms.ComboBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents BTordo As System.Windows.Forms.Button
    Public WithEvents SSCheck_ald_tld As System.Windows.Forms.CheckBox
    Public WithEvents comboposologie As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame3d3 As System.Windows.Forms.GroupBox
    Public WithEvents text0 As System.Windows.Forms.Label
#End Region
End Class
