Partial Friend Class Form7cou
    Inherits System.Windows.Forms.Form

    Public WithEvents ImageList2 As ImageList
    Public WithEvents ImageList1 As ImageList
    Public WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents ImageList3 As ImageList
    Friend WithEvents ListView2 As ListView
    Friend WithEvents icone_cou As PictureBox
    Friend WithEvents icone_cro As PictureBox
    Friend WithEvents TLP_titre As TableLayoutPanel
    Friend WithEvents Line1 As Panel
    Friend WithEvents Line4 As Panel
    Friend WithEvents Line2 As Panel
    Friend WithEvents Line3 As Panel
    Friend WithEvents TLP_Boutons_anciens As TableLayoutPanel
    Friend WithEvents TLP_Boutons_Types As TableLayoutPanel
    Friend WithEvents TLP_Liste_desti As TableLayoutPanel
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents TSMI_Nouveau As ToolStripMenuItem
    Friend WithEvents TSMI_Modifier As ToolStripMenuItem
    Friend WithEvents TSMI_Renommer As ToolStripMenuItem
    Friend WithEvents TSMI_Supprimer As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents TSMI2_Importer As ToolStripMenuItem
    Friend WithEvents TSMI2_Visualiser As ToolStripMenuItem
    Friend WithEvents TSMI2_Dupliquer As ToolStripMenuItem
    Friend WithEvents TSMI2_Renommer As ToolStripMenuItem
    Friend WithEvents TSMI2_Supprimer As ToolStripMenuItem
    Friend WithEvents TLP_Droite As TableLayoutPanel
    Friend WithEvents TLP0 As TableLayoutPanel
    Friend WithEvents TLP_Formules As TableLayoutPanel
    Friend WithEvents TLP_Infos_patient As TableLayoutPanel
    Friend WithEvents TLP_Gauche As TableLayoutPanel
    Friend WithEvents Line5 As Panel
    Friend WithEvents Line6 As Panel
    Public WithEvents _SSPanel1_12 As Label
    Friend WithEvents TextBox_mail As TextBox
    Friend WithEvents TextBox_RPPS As TextBox
    Friend WithEvents Bt_flash As Button
    Public WithEvents _BTdestinataire_5 As Button
    Friend WithEvents TypeToolStripMenuItem As ToolStripComboBox
    Friend WithEvents ImagesListeCourrier As ImageList
End Class
