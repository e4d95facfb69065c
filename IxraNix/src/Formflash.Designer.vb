<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class Formflash
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents TLP_titre As System.Windows.Forms.TableLayoutPanel
    Public WithEvents _Label3_0 As System.Windows.Forms.Label
    Public WithEvents _Label3_6 As System.Windows.Forms.Label
    Public WithEvents BTfermer As System.Windows.Forms.Button
    Public WithEvents Bt_suite As System.Windows.Forms.Button
    Public WithEvents Line1 As System.Windows.Forms.Panel
    Public WithEvents Comboflash As System.Windows.Forms.ComboBox
    Public WithEvents Line2 As System.Windows.Forms.Panel
    Public WithEvents RichTextBoxflash As System.Windows.Forms.RichTextBox

End Class
