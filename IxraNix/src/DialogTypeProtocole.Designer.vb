<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class DialogTypeProtocole
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents ListTypes As System.Windows.Forms.ListBox
    Public WithEvents TextNom As System.Windows.Forms.TextBox
    Public WithEvents BTajouter As System.Windows.Forms.Button
    Public WithEvents BTsupprimer As System.Windows.Forms.Button
    Public WithEvents BTfermer As System.Windows.Forms.Button

End Class
