<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmfusion
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents LabelMaitre As System.Windows.Forms.Label
    Public WithEvents TextMaitre As System.Windows.Forms.TextBox
    Public WithEvents ListMaitre As System.Windows.Forms.ListView
    Public WithEvents LabelSlave As System.Windows.Forms.Label
    Public WithEvents TextSlave As System.Windows.Forms.TextBox
    Public WithEvents ListSlave As System.Windows.Forms.ListView
    Public WithEvents TLP_boutons As System.Windows.Forms.TableLayoutPanel
    Public WithEvents BTfusionner As System.Windows.Forms.Button
    Public WithEvents BTfermer As System.Windows.Forms.Button

End Class
