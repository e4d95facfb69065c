Partial Class formparamConsult

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ' Members that the designer code creates and uses.
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SSCommand1 As System.Windows.Forms.Button
    Friend WithEvents SSCommand10 As System.Windows.Forms.Button
    Friend WithEvents SSCommand11 As System.Windows.Forms.Button
    Friend WithEvents SSCommand12 As System.Windows.Forms.Button
    Friend WithEvents SSCommand13 As System.Windows.Forms.Button
    Friend WithEvents SSCommand14 As System.Windows.Forms.Button
    Friend WithEvents SSCommand2 As System.Windows.Forms.Button
    Friend WithEvents SSCommand3 As System.Windows.Forms.Button
    Friend WithEvents SSCommand4 As System.Windows.Forms.Button
    Friend WithEvents SSCommand5 As System.Windows.Forms.Button
    Friend WithEvents SSCommand6 As System.Windows.Forms.Button
    Friend WithEvents SSCommand7 As System.Windows.Forms.Button
    Friend WithEvents SSCommand8 As System.Windows.Forms.Button
    Friend WithEvents SSCommand9 As System.Windows.Forms.Button
    Friend WithEvents SSCommand_police As System.Windows.Forms.Button
    Friend WithEvents SSFrame1 As System.Windows.Forms.GroupBox
    Friend WithEvents SSPanel1 As System.Windows.Forms.GroupBox
    Friend WithEvents SSPanel14 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _Option23_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option23_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _Optionmemo_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _Optionmemo_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _SSTab3_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents _picOptions_1 As System.Windows.Forms.Panel
    Friend WithEvents _picOptions_2 As System.Windows.Forms.Panel
    Friend WithEvents _picOptions_3 As System.Windows.Forms.Panel
    Friend WithEvents btspacemoin As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Private components As System.ComponentModel.IContainer
    Friend WithEvents fraSample2 As System.Windows.Forms.GroupBox
    Friend WithEvents fraSample3 As System.Windows.Forms.GroupBox
    Friend WithEvents fraSample4 As System.Windows.Forms.GroupBox
    Friend WithEvents sCommand1 As System.Windows.Forms.Button
End Class
