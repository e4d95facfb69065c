Partial Class Form2
    Inherits System.Windows.Forms.Form

    Public WithEvents _combo_free_2 As System.Windows.Forms.ComboBox
    Public WithEvents _combo_free_1 As System.Windows.Forms.ComboBox
    Public WithEvents _combo_free_0 As System.Windows.Forms.ComboBox
    Public WithEvents _combo_free_3 As System.Windows.Forms.ComboBox
    Friend WithEvents TLP0_4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_4_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_4_5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_4_4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_4_3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_4_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_4_6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gauge1 As System.Windows.Forms.ProgressBar
    Public WithEvents Panelepi2 As System.Windows.Forms.Panel
    Friend WithEvents TLP0_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_1_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_1_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_1_3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel_ListViewVirtualMode As System.Windows.Forms.Panel
    Public WithEvents btsup As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TLP_sex As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents AnteStruct1 As IxraNix.AnteStruct
    Friend WithEvents TimerRequetSQL As System.Windows.Forms.Timer
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Listcol3 As System.Windows.Forms.CheckedListBox
    Public WithEvents dnaiss As System.Windows.Forms.TextBox
    Friend WithEvents DnaissTP As System.Windows.Forms.DateTimePicker
    Public WithEvents numdossier As System.Windows.Forms.TextBox
    Public WithEvents Bt_liens As System.Windows.Forms.Button
    Public WithEvents lnaiss As System.Windows.Forms.TextBox
    Public WithEvents _SSPanel3_16 As System.Windows.Forms.Label
    Public WithEvents Combopro As System.Windows.Forms.ComboBox
    Public WithEvents SSCommand6 As System.Windows.Forms.Button
    Public WithEvents SSCommandplus As System.Windows.Forms.Button
    Public WithEvents ranggem As System.Windows.Forms.ComboBox
    Public WithEvents Combogps As System.Windows.Forms.ComboBox
    Friend WithEvents TLP_dnaiss As System.Windows.Forms.TableLayoutPanel
End Class
