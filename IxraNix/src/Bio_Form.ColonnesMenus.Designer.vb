Partial Class Bio_Form
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents ColumnHeader16 As ColumnHeader
    Friend WithEvents ColumnHeader17 As ColumnHeader
    Friend WithEvents ColumnHeader18 As ColumnHeader
    Friend WithEvents ColumnHeader19 As ColumnHeader
    Friend WithEvents ColumnHeader20 As ColumnHeader
    Friend WithEvents ColumnHeader21 As ColumnHeader
    Friend WithEvents ColumnHeader22 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents ColumnHeader10 As ColumnHeader
    Friend WithEvents ColumnHeader11 As ColumnHeader
    Friend WithEvents ColumnHeader12 As ColumnHeader
    Friend WithEvents ColumnHeader13 As ColumnHeader
    Friend WithEvents ColumnHeader14 As ColumnHeader
    Public WithEvents TxtComGenOld As TextBox
    Public WithEvents Label9 As Label
    Public WithEvents FisiOldPresc As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Public WithEvents Label12 As Label
    Friend WithEvents TLP0 As TableLayoutPanel
    Friend WithEvents line1 As Panel
    Friend WithEvents line2 As Panel
    Friend WithEvents TLP3_P1 As TableLayoutPanel
    Friend WithEvents TLP3_P2 As TableLayoutPanel
    Friend WithEvents TLP3_P4 As TableLayoutPanel
    Friend WithEvents TLP3_P5 As TableLayoutPanel
    Friend WithEvents TLP1_P1 As TableLayoutPanel
    Friend WithEvents TLP1_P2 As TableLayoutPanel
    Friend WithEvents line0 As Panel
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents PP1_Ajouter As ToolStripMenuItem
    Friend WithEvents PP1_Supprimer As ToolStripMenuItem
    Friend WithEvents PP1_Historique As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents PP2_AjoutElem As ToolStripMenuItem
    Friend WithEvents PP2_AjoutListe As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents PP2_AjoutToOld As ToolStripMenuItem
    Friend WithEvents PP2_AjoutAllToOld As ToolStripMenuItem
    Friend WithEvents PP2_AjoutAllToOldSup As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents PP3_ajoutcomment As ToolStripMenuItem
    Friend WithEvents PP3_SuppElem As ToolStripMenuItem
    Friend WithEvents TLP2 As TableLayoutPanel
    Friend WithEvents TLP3 As TableLayoutPanel
    Public WithEvents SSPanelFamille As Button
    Friend WithEvents TLP3_P3 As TableLayoutPanel
    Friend WithEvents UnitéSuivanteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DefinirCommeUnitePrefereeToolStripMenuItem As ToolStripMenuItem
#End Region

End Class
