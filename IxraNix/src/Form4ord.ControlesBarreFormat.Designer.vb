Partial Class Form4ord
    Inherits System.Windows.Forms.Form

    Public WithEvents Button_zoomP As System.Windows.Forms.Button
    Public WithEvents Button_zoomM As System.Windows.Forms.Button
    Public WithEvents Button_refaire As System.Windows.Forms.Button
    Public WithEvents Button_defaire As System.Windows.Forms.Button
    Public WithEvents Button_italique As System.Windows.Forms.Button
    Public WithEvents Button_souligne As System.Windows.Forms.Button
    Public WithEvents Button_gras As System.Windows.Forms.Button
    Public WithEvents Button_aligne_d As System.Windows.Forms.Button
    Public WithEvents Button_centre As System.Windows.Forms.Button
    Public WithEvents Button_aligne_g As System.Windows.Forms.Button
    Public WithEvents Button_couleur As System.Windows.Forms.Button
    Friend WithEvents Panel3D4 As System.Windows.Forms.Button
    Public WithEvents Panel3D2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_objet As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents commandformat As System.Windows.Forms.Button
    Friend WithEvents Os_BarreResize As System.Windows.Forms.Button
    Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Line1 As System.Windows.Forms.Panel
    Friend WithEvents Line2 As System.Windows.Forms.Panel
    Friend WithEvents TLP2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP2_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Bt_flash As System.Windows.Forms.Button
    Friend WithEvents Bt_ante As System.Windows.Forms.Button
    Friend WithEvents Bt_physio As System.Windows.Forms.Button
    Friend WithEvents Bt_ordo As System.Windows.Forms.Button
    Friend WithEvents TLP3_3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents P4 As System.Windows.Forms.Panel
    Friend WithEvents TLP3_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP3_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3D7 As System.Windows.Forms.Button
    Friend WithEvents TLP_ordo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP2_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SSPanelflash As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Comboflash As System.Windows.Forms.ComboBox
    Public WithEvents RichTextBoxflash As System.Windows.Forms.RichTextBox
    Protected Friend WithEvents TLP_info As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_4 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_3 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_2 As System.Windows.Forms.TextBox
    Public WithEvents _textinf1_4 As System.Windows.Forms.TextBox
    Public WithEvents _textinf1_3 As System.Windows.Forms.TextBox
    Public WithEvents _textinf1_2 As System.Windows.Forms.TextBox
    Public WithEvents _Label9_4 As System.Windows.Forms.Label
    Public WithEvents _Label9_9 As System.Windows.Forms.Label
    Public WithEvents _Label9_5 As System.Windows.Forms.Label
    Public WithEvents _Label9_8 As System.Windows.Forms.Label
    Public WithEvents _Label9_6 As System.Windows.Forms.Label
    Public WithEvents _Label9_7 As System.Windows.Forms.Label
    Public WithEvents _textinf2_0 As System.Windows.Forms.TextBox
End Class
