Partial Class Formparamfliens
    Inherits System.Windows.Forms.Form

    Public WithEvents Command_def2 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Text_def2 As System.Windows.Forms.TextBox
    Public WithEvents Check_save2 As System.Windows.Forms.CheckBox
    Public WithEvents Text_def3 As System.Windows.Forms.TextBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Image4 As System.Windows.Forms.PictureBox
    Public WithEvents framesave2 As System.Windows.Forms.GroupBox
    Public WithEvents CheckAlertes As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents OptionComp As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents picOptions As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
End Class
