Partial Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents dtpDateOrdo As DateTimePicker
    Friend WithEvents _Imagetab_9 As Button
    Friend WithEvents Ctxms1 As ContextMenuStrip
    Friend WithEvents MonterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DescendreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ModifierLaLigneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SupprimerLaLigneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BCBToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VidalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnu_trans_manu As ToolStripMenuItem
    Friend WithEvents TLP0 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TLP1 As TableLayoutPanel
    Friend WithEvents TLP2 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Column1 As DataGridViewImageColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents mnu_info As ToolStripMenuItem
    Friend WithEvents mnu_edit_coment As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnu_ajouter As ToolStripMenuItem
    Friend WithEvents mnu_assos_patho As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnu_inserer As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents mnu_modifier_duree As ToolStripMenuItem
    Public WithEvents g As DataGridView
    Friend WithEvents TLP_CheckedListBox As TableLayoutPanel
    Friend WithEvents Button_reduire As Button
    Friend WithEvents CheckedListBox As CheckedListBox
    Friend WithEvents Button_detail As Button
    Friend WithEvents Button_pharmacie As Button
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents CheckBox_ePrescription As CheckBox
    Friend WithEvents CheckBox_DMP As CheckBox
    Public WithEvents btMsSante As Button
    Friend WithEvents lblConsentement As Label
    Protected Friend WithEvents Label_pharmacieHabilitee As Label
    Friend WithEvents TLP_OrdoType As TableLayoutPanel
    Public WithEvents BtOrdoType As Button
    Public WithEvents cmbOrdoType As ComboBox
    Friend WithEvents TLB_Prescripteur As TableLayoutPanel
    Friend WithEvents BtPrescripteur As Button
    Friend WithEvents Ctxm_ordotype As ContextMenuStrip
    Friend WithEvents MenuItem_Save As ToolStripMenuItem
    Friend WithEvents MenuItem_Del As ToolStripMenuItem

    Friend WithEvents MenuItem_Config As ToolStripMenuItem

    Public Event RevenirEnModeNormal As RevenirEnModeNormalEventHandler
End Class
