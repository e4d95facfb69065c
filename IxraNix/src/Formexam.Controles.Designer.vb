Partial Class Formexam
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btcopieordo As Button
    Public WithEvents btcopie As Button
    Public WithEvents SSCommand6 As Button
    Public WithEvents Button1 As Button
    Public WithEvents Button3 As Button
    Public WithEvents Button2 As Button
    Public WithEvents Button5 As Button
    Public WithEvents Button4 As Button
    Friend WithEvents Panel3D4 As Button

    Friend WithEvents Panel3D2 As Button
    Public WithEvents btposoassis As Button
    Public WithEvents Button_zoomP As Button
    Public WithEvents Button_zoomM As Button
    Friend WithEvents TLP0 As TableLayoutPanel
    Friend WithEvents TLP_zone As TableLayoutPanel
    Friend WithEvents TLP2 As TableLayoutPanel
    Public WithEvents BTannulexam As Button
    Public WithEvents BTfermexam As Button
    Friend WithEvents TLP_Combo_Poso As TableLayoutPanel
    Private WithEvents Check1 As CheckBox
    Friend WithEvents TLP_Combo_presc As TableLayoutPanel
    Friend WithEvents TLP1 As TableLayoutPanel
    Friend WithEvents panelformat As TableLayoutPanel
    Friend WithEvents TLPtitre As TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel

    Friend WithEvents Check_titre As CheckBox
    Friend WithEvents Check_text As CheckBox
    Friend WithEvents Text_search As TextBox
    Friend WithEvents Timer_search As Timer
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents TSMI_Annuler As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TSMI_Copier As ToolStripMenuItem
    Friend WithEvents TSMI_Couper As ToolStripMenuItem
    Friend WithEvents TSMI_Coller As ToolStripMenuItem
    Friend WithEvents TSMI_Supprimer As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TSMI_Format As ToolStripMenuItem
    Friend WithEvents F_Gras As ToolStripMenuItem
    Friend WithEvents F_Souligné As ToolStripMenuItem
    Friend WithEvents F_Italique As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents F_Aligné_G As ToolStripMenuItem
    Friend WithEvents F_Aligné_D As ToolStripMenuItem
    Friend WithEvents F_Centré As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents F_Police As ToolStripMenuItem
    Friend WithEvents F_Couleur As ToolStripMenuItem
    Friend WithEvents F_Surlignage As ToolStripMenuItem
    Friend WithEvents LabelTypepresc As Label
    Friend WithEvents ComboTypepresc As ComboBox
    Friend WithEvents LabelTypeSearch As Label
    Friend WithEvents ComboTypeSearch As ComboBox
End Class
