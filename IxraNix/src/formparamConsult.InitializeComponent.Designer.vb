Partial Class formparamConsult
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formparamConsult))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Check6 = New System.Windows.Forms.CheckBox()
		Me.Check3 = New System.Windows.Forms.CheckBox()
		Me.Check8 = New System.Windows.Forms.CheckBox()
		Me._picOptions_3 = New System.Windows.Forms.Panel()
		Me.fraSample4 = New System.Windows.Forms.GroupBox()
		Me._picOptions_2 = New System.Windows.Forms.Panel()
		Me.fraSample3 = New System.Windows.Forms.GroupBox()
		Me._picOptions_1 = New System.Windows.Forms.Panel()
		Me.fraSample2 = New System.Windows.Forms.GroupBox()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.btOK = New System.Windows.Forms.Button()
		Me.SSTab3 = New System.Windows.Forms.TabControl()
		Me._SSTab3_TabPage0 = New System.Windows.Forms.TabPage()
		Me.SSPanel8 = New System.Windows.Forms.Button()
		Me.LabelZone = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Check7 = New System.Windows.Forms.CheckBox()
		Me.SSFrame1 = New System.Windows.Forms.GroupBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me._RichTextBox_2 = New System.Windows.Forms.RichTextBox()
		Me._Checkformat_2 = New System.Windows.Forms.CheckBox()
		Me.SSCommand6 = New System.Windows.Forms.Button()
		Me.SSCommand4 = New System.Windows.Forms.Button()
		Me.SSCommand2 = New System.Windows.Forms.Button()
		Me.SSCommand_police = New System.Windows.Forms.Button()
		Me.sCommand1 = New System.Windows.Forms.Button()
		Me.SSCommand5 = New System.Windows.Forms.Button()
		Me.SSCommand1 = New System.Windows.Forms.Button()
		Me.SSCommand7 = New System.Windows.Forms.Button()
		Me.Check5 = New System.Windows.Forms.CheckBox()
		Me.CheckChrono = New System.Windows.Forms.CheckBox()
		Me.CheckMemoChrono = New System.Windows.Forms.CheckBox()
		Me.ComboZone = New System.Windows.Forms.ComboBox()
		Me.Comboresume = New System.Windows.Forms.ComboBox()
		Me._Optionmemo_1 = New System.Windows.Forms.RadioButton()
		Me._Optionmemo_0 = New System.Windows.Forms.RadioButton()
		Me._SSTab3_TabPage1 = New System.Windows.Forms.TabPage()
		Me.SSPanel1 = New System.Windows.Forms.GroupBox()
		Me.Checkicosep = New System.Windows.Forms.CheckBox()
		Me.SSCommand3 = New System.Windows.Forms.Button()
		Me.SSCommand8 = New System.Windows.Forms.Button()
		Me.SSCommand9 = New System.Windows.Forms.Button()
		Me.SSCommand10 = New System.Windows.Forms.Button()
		Me.SSCommand11 = New System.Windows.Forms.Button()
		Me.SSCommand12 = New System.Windows.Forms.Button()
		Me.SSCommand13 = New System.Windows.Forms.Button()
		Me.SSCommand14 = New System.Windows.Forms.Button()
		Me.Checkformatsep = New System.Windows.Forms.CheckBox()
		Me.RichTextBoxsep = New System.Windows.Forms.RichTextBox()
		Me.btspacemoin = New System.Windows.Forms.Button()
		Me.btspaceplus = New System.Windows.Forms.Button()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.SSPanel14 = New System.Windows.Forms.GroupBox()
		Me.Text37 = New System.Windows.Forms.TextBox()
		Me._Option23_1 = New System.Windows.Forms.RadioButton()
		Me._Option23_0 = New System.Windows.Forms.RadioButton()
		Me.Check17 = New System.Windows.Forms.CheckBox()
		Me.Check4 = New System.Windows.Forms.CheckBox()
		Me.Check10 = New System.Windows.Forms.CheckBox()
		Me.Check14 = New System.Windows.Forms.CheckBox()
		Me.CheckPrixActe = New System.Windows.Forms.CheckBox()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.SSPanel_choix_ordo = New System.Windows.Forms.Panel()
		Me.Text_deja = New System.Windows.Forms.TextBox()
		Me._Optionordo_2 = New System.Windows.Forms.RadioButton()
		Me._Optionordo_1 = New System.Windows.Forms.RadioButton()
		Me._Optionordo_0 = New System.Windows.Forms.RadioButton()
		Me.Label3 = New System.Windows.Forms.Label()
		Me._SSTab3_TabPage2 = New System.Windows.Forms.TabPage()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.btsupprimer = New System.Windows.Forms.Button()
		Me.SSPanel2 = New System.Windows.Forms.GroupBox()
		Me._Checkante_6 = New System.Windows.Forms.CheckBox()
		Me._Checkante_5 = New System.Windows.Forms.CheckBox()
		Me._Checkante_4 = New System.Windows.Forms.CheckBox()
		Me._Checkante_3 = New System.Windows.Forms.CheckBox()
		Me._Checkante_2 = New System.Windows.Forms.CheckBox()
		Me._Checkante_1 = New System.Windows.Forms.CheckBox()
		Me._Checkante_0 = New System.Windows.Forms.CheckBox()
		Me._CheckAante_1 = New System.Windows.Forms.CheckBox()
		Me._CheckAante_0 = New System.Windows.Forms.CheckBox()
		Me.CheckAantefocus = New System.Windows.Forms.CheckBox()
		Me.Checkrester = New System.Windows.Forms.CheckBox()
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.Checkformat = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.Option23 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Optionmemo = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Optionordo = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.RichTextBox = New Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray(Me.components)
		Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
		Me._picOptions_3.SuspendLayout()
		Me._picOptions_2.SuspendLayout()
		Me._picOptions_1.SuspendLayout()
		Me.SSTab3.SuspendLayout()
		Me._SSTab3_TabPage0.SuspendLayout()
		Me.SSFrame1.SuspendLayout()
		Me._SSTab3_TabPage1.SuspendLayout()
		Me.SSPanel1.SuspendLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSPanel14.SuspendLayout()
		Me.SSPanel_choix_ordo.SuspendLayout()
		Me._SSTab3_TabPage2.SuspendLayout()
		Me.SSPanel2.SuspendLayout()
		CType(Me.Checkformat, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option23, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Optionmemo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Optionordo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RichTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picOptions, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Check6
		'
		Me.Check6.AutoSize = True
		Me.Check6.BackColor = System.Drawing.Color.Transparent
		Me.Check6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check6.Location = New System.Drawing.Point(342, 33)
		Me.Check6.Name = "Check6"
		Me.Check6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check6.Size = New System.Drawing.Size(237, 20)
		Me.Check6.TabIndex = 24
		Me.Check6.Text = "Afficher le nombre de consultations."
		Me.ToolTip1.SetToolTip(Me.Check6, "Permet également d'afficher toutes les consultations si les 'n' derniéres charg" &
        "ées.")
		Me.Check6.UseVisualStyleBackColor = False
		Me.Check6.Visible = False
		'
		'Check3
		'
		Me.Check3.AutoSize = True
		Me.Check3.BackColor = System.Drawing.Color.Transparent
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check3.Location = New System.Drawing.Point(44, 75)
		Me.Check3.Margin = New System.Windows.Forms.Padding(0)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(298, 20)
		Me.Check3.TabIndex = 19
		Me.Check3.Text = "Afficher les liens exécutables avec les Objets."
		Me.ToolTip1.SetToolTip(Me.Check3, "Permet d'acceder aux objets en cliquant sur le lien.")
		Me.Check3.UseVisualStyleBackColor = False
		'
		'Check8
		'
		Me.Check8.AutoSize = True
		Me.Check8.BackColor = System.Drawing.Color.Transparent
		Me.Check8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check8.Location = New System.Drawing.Point(339, 75)
		Me.Check8.Name = "Check8"
		Me.Check8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check8.Size = New System.Drawing.Size(272, 20)
		Me.Check8.TabIndex = 20
		Me.Check8.Text = "Afficher le libellé des documents internes."
		Me.ToolTip1.SetToolTip(Me.Check8, "Documents IxraNix, courrier cro ou correspondance.")
		Me.Check8.UseVisualStyleBackColor = False
		'
		'_picOptions_3
		'
		Me._picOptions_3.BackColor = System.Drawing.SystemColors.Control
		Me._picOptions_3.Controls.Add(Me.fraSample4)
		Me._picOptions_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._picOptions_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picOptions.SetIndex(Me._picOptions_3, CType(3, Short))
		Me._picOptions_3.Location = New System.Drawing.Point(-1333, 32)
		Me._picOptions_3.Name = "_picOptions_3"
		Me._picOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picOptions_3.Size = New System.Drawing.Size(379, 252)
		Me._picOptions_3.TabIndex = 46
		'
		'fraSample4
		'
		Me.fraSample4.BackColor = System.Drawing.SystemColors.Control
		Me.fraSample4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSample4.Location = New System.Drawing.Point(140, 56)
		Me.fraSample4.Name = "fraSample4"
		Me.fraSample4.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSample4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSample4.Size = New System.Drawing.Size(137, 119)
		Me.fraSample4.TabIndex = 49
		Me.fraSample4.TabStop = False
		Me.fraSample4.Text = "Exemple 4"
		'
		'_picOptions_2
		'
		Me._picOptions_2.BackColor = System.Drawing.SystemColors.Control
		Me._picOptions_2.Controls.Add(Me.fraSample3)
		Me._picOptions_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._picOptions_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picOptions.SetIndex(Me._picOptions_2, CType(2, Short))
		Me._picOptions_2.Location = New System.Drawing.Point(-1333, 32)
		Me._picOptions_2.Name = "_picOptions_2"
		Me._picOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picOptions_2.Size = New System.Drawing.Size(379, 252)
		Me._picOptions_2.TabIndex = 45
		'
		'fraSample3
		'
		Me.fraSample3.BackColor = System.Drawing.SystemColors.Control
		Me.fraSample3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSample3.Location = New System.Drawing.Point(103, 45)
		Me.fraSample3.Name = "fraSample3"
		Me.fraSample3.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSample3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSample3.Size = New System.Drawing.Size(137, 119)
		Me.fraSample3.TabIndex = 48
		Me.fraSample3.TabStop = False
		Me.fraSample3.Text = "Exemple 3"
		'
		'_picOptions_1
		'
		Me._picOptions_1.BackColor = System.Drawing.SystemColors.Control
		Me._picOptions_1.Controls.Add(Me.fraSample2)
		Me._picOptions_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picOptions_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picOptions.SetIndex(Me._picOptions_1, CType(1, Short))
		Me._picOptions_1.Location = New System.Drawing.Point(-1333, 32)
		Me._picOptions_1.Name = "_picOptions_1"
		Me._picOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picOptions_1.Size = New System.Drawing.Size(379, 252)
		Me._picOptions_1.TabIndex = 44
		'
		'fraSample2
		'
		Me.fraSample2.BackColor = System.Drawing.SystemColors.Control
		Me.fraSample2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSample2.Location = New System.Drawing.Point(43, 20)
		Me.fraSample2.Name = "fraSample2"
		Me.fraSample2.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSample2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSample2.Size = New System.Drawing.Size(137, 119)
		Me.fraSample2.TabIndex = 47
		Me.fraSample2.TabStop = False
		Me.fraSample2.Text = "Exemple 2"
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(523, 471)
		Me.cmdCancel.Margin = New System.Windows.Forms.Padding(0)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(144, 28)
		Me.cmdCancel.TabIndex = 43
		Me.cmdCancel.Text = "Annuler"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'btOK
		'
		Me.btOK.BackColor = System.Drawing.Color.Transparent
		Me.btOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.btOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btOK.Location = New System.Drawing.Point(374, 471)
		Me.btOK.Margin = New System.Windows.Forms.Padding(0)
		Me.btOK.Name = "btOK"
		Me.btOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btOK.Size = New System.Drawing.Size(144, 28)
		Me.btOK.TabIndex = 42
		Me.btOK.Tag = "false"
		Me.btOK.Text = "OK"
		Me.btOK.UseVisualStyleBackColor = False
		'
		'SSTab3
		'
		Me.SSTab3.Controls.Add(Me._SSTab3_TabPage0)
		Me.SSTab3.Controls.Add(Me._SSTab3_TabPage1)
		Me.SSTab3.Controls.Add(Me._SSTab3_TabPage2)
		Me.SSTab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me.SSTab3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.SSTab3.ImageList = Me.ImageList1
		Me.SSTab3.ItemSize = New System.Drawing.Size(42, 25)
		Me.SSTab3.Location = New System.Drawing.Point(0, 0)
		Me.SSTab3.Name = "SSTab3"
		Me.SSTab3.SelectedIndex = 0
		Me.SSTab3.Size = New System.Drawing.Size(667, 468)
		Me.SSTab3.TabIndex = 51
		'
		'_SSTab3_TabPage0
		'
		Me._SSTab3_TabPage0.BackColor = System.Drawing.Color.White
		Me._SSTab3_TabPage0.Controls.Add(Me.SSPanel8)
		Me._SSTab3_TabPage0.Controls.Add(Me.LabelZone)
		Me._SSTab3_TabPage0.Controls.Add(Me.Label2)
		Me._SSTab3_TabPage0.Controls.Add(Me.Check7)
		Me._SSTab3_TabPage0.Controls.Add(Me.SSFrame1)
		Me._SSTab3_TabPage0.Controls.Add(Me.Check5)
		Me._SSTab3_TabPage0.Controls.Add(Me.CheckChrono)
		Me._SSTab3_TabPage0.Controls.Add(Me.CheckMemoChrono)
		Me._SSTab3_TabPage0.Controls.Add(Me.ComboZone)
		Me._SSTab3_TabPage0.Controls.Add(Me.Comboresume)
		Me._SSTab3_TabPage0.Controls.Add(Me._Optionmemo_1)
		Me._SSTab3_TabPage0.Controls.Add(Me._Optionmemo_0)
		Me._SSTab3_TabPage0.ImageIndex = 0
		Me._SSTab3_TabPage0.Location = New System.Drawing.Point(4, 29)
		Me._SSTab3_TabPage0.Name = "_SSTab3_TabPage0"
		Me._SSTab3_TabPage0.Size = New System.Drawing.Size(659, 435)
		Me._SSTab3_TabPage0.TabIndex = 0
		Me._SSTab3_TabPage0.Text = "Consultation du jour"
		'
		'SSPanel8
		'
		Me.SSPanel8.BackColor = System.Drawing.Color.Blue
		Me.SSPanel8.FlatAppearance.BorderSize = 0
		Me.SSPanel8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
		Me.SSPanel8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
		Me.SSPanel8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.SSPanel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSPanel8.ForeColor = System.Drawing.Color.White
		Me.SSPanel8.Location = New System.Drawing.Point(204, 19)
		Me.SSPanel8.Margin = New System.Windows.Forms.Padding(0)
		Me.SSPanel8.Name = "SSPanel8"
		Me.SSPanel8.Size = New System.Drawing.Size(62, 21)
		Me.SSPanel8.TabIndex = 1
		Me.SSPanel8.Text = "Couleur"
		Me.SSPanel8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.SSPanel8.UseVisualStyleBackColor = False
		'
		'LabelZone
		'
		Me.LabelZone.AutoSize = True
		Me.LabelZone.BackColor = System.Drawing.Color.Transparent
		Me.LabelZone.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
		Me.LabelZone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.LabelZone.Location = New System.Drawing.Point(254, 320)
		Me.LabelZone.Name = "LabelZone"
		Me.LabelZone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelZone.Size = New System.Drawing.Size(289, 16)
		Me.LabelZone.TabIndex = 78
		Me.LabelZone.Text = "Choix de la zone de gauche à l'ouverture"
		Me.LabelZone.Visible = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(253, 357)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(201, 17)
		Me.Label2.TabIndex = 79
		Me.Label2.Text = "Choix du résumé à l'ouverture"
		'
		'Check7
		'
		Me.Check7.BackColor = System.Drawing.Color.Transparent
		Me.Check7.Checked = True
		Me.Check7.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check7.Location = New System.Drawing.Point(14, 21)
		Me.Check7.Name = "Check7"
		Me.Check7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check7.Size = New System.Drawing.Size(506, 21)
		Me.Check7.TabIndex = 0
		Me.Check7.Text = "Activer la zone de message.                      de la zone de message."
		Me.Check7.UseVisualStyleBackColor = False
		'
		'SSFrame1
		'
		Me.SSFrame1.BackColor = System.Drawing.Color.Transparent
		Me.SSFrame1.Controls.Add(Me.Label4)
		Me.SSFrame1.Controls.Add(Me._RichTextBox_2)
		Me.SSFrame1.Controls.Add(Me._Checkformat_2)
		Me.SSFrame1.Controls.Add(Me.SSCommand6)
		Me.SSFrame1.Controls.Add(Me.SSCommand4)
		Me.SSFrame1.Controls.Add(Me.SSCommand2)
		Me.SSFrame1.Controls.Add(Me.SSCommand_police)
		Me.SSFrame1.Controls.Add(Me.sCommand1)
		Me.SSFrame1.Controls.Add(Me.SSCommand5)
		Me.SSFrame1.Controls.Add(Me.SSCommand1)
		Me.SSFrame1.Controls.Add(Me.SSCommand7)
		Me.SSFrame1.Location = New System.Drawing.Point(14, 93)
		Me.SSFrame1.Name = "SSFrame1"
		Me.SSFrame1.Size = New System.Drawing.Size(624, 124)
		Me.SSFrame1.TabIndex = 50
		Me.SSFrame1.TabStop = False
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
		Me.Label4.ForeColor = System.Drawing.Color.Navy
		Me.Label4.Location = New System.Drawing.Point(6, 9)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(56, 16)
		Me.Label4.TabIndex = 16
		Me.Label4.Text = "Format"
		'
		'_RichTextBox_2
		'
		Me._RichTextBox_2.BackColor = System.Drawing.Color.White
		Me._RichTextBox_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._RichTextBox_2.HideSelection = False
		Me.RichTextBox.SetIndex(Me._RichTextBox_2, CType(2, Short))
		Me._RichTextBox_2.Location = New System.Drawing.Point(319, 47)
		Me._RichTextBox_2.Multiline = False
		Me._RichTextBox_2.Name = "_RichTextBox_2"
		Me._RichTextBox_2.ReadOnly = True
		Me._RichTextBox_2.Size = New System.Drawing.Size(277, 58)
		Me._RichTextBox_2.TabIndex = 15
		Me._RichTextBox_2.Text = ""
		'
		'_Checkformat_2
		'
		Me._Checkformat_2.AutoSize = True
		Me._Checkformat_2.BackColor = System.Drawing.Color.Transparent
		Me._Checkformat_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Checkformat_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Checkformat.SetIndex(Me._Checkformat_2, CType(2, Short))
		Me._Checkformat_2.Location = New System.Drawing.Point(22, 47)
		Me._Checkformat_2.Name = "_Checkformat_2"
		Me._Checkformat_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Checkformat_2.Size = New System.Drawing.Size(277, 20)
		Me._Checkformat_2.TabIndex = 14
		Me._Checkformat_2.Text = "Cochez pour utiliser ce format type           >>"
		Me._Checkformat_2.UseVisualStyleBackColor = False
		'
		'SSCommand6
		'
		Me.SSCommand6.Image = CType(resources.GetObject("SSCommand6.Image"), System.Drawing.Image)
		Me.SSCommand6.Location = New System.Drawing.Point(528, 21)
		Me.SSCommand6.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand6.Name = "SSCommand6"
		Me.SSCommand6.Size = New System.Drawing.Size(19, 20)
		Me.SSCommand6.TabIndex = 9
		Me.SSCommand6.UseVisualStyleBackColor = True
		'
		'SSCommand4
		'
		Me.SSCommand4.Image = CType(resources.GetObject("SSCommand4.Image"), System.Drawing.Image)
		Me.SSCommand4.Location = New System.Drawing.Point(508, 21)
		Me.SSCommand4.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand4.Name = "SSCommand4"
		Me.SSCommand4.Size = New System.Drawing.Size(19, 20)
		Me.SSCommand4.TabIndex = 8
		Me.SSCommand4.UseVisualStyleBackColor = True
		'
		'SSCommand2
		'
		Me.SSCommand2.Image = CType(resources.GetObject("SSCommand2.Image"), System.Drawing.Image)
		Me.SSCommand2.Location = New System.Drawing.Point(488, 21)
		Me.SSCommand2.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand2.Name = "SSCommand2"
		Me.SSCommand2.Size = New System.Drawing.Size(19, 20)
		Me.SSCommand2.TabIndex = 7
		Me.SSCommand2.UseVisualStyleBackColor = True
		'
		'SSCommand_police
		'
		Me.SSCommand_police.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.SSCommand_police.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSCommand_police.ForeColor = System.Drawing.Color.Black
		Me.SSCommand_police.Location = New System.Drawing.Point(369, 21)
		Me.SSCommand_police.Name = "SSCommand_police"
		Me.SSCommand_police.Size = New System.Drawing.Size(19, 20)
		Me.SSCommand_police.TabIndex = 2
		Me.SSCommand_police.Text = "A"
		Me.SSCommand_police.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'sCommand1
		'
		Me.sCommand1.Image = My.Resources.Resources.palette
		Me.sCommand1.Location = New System.Drawing.Point(389, 21)
		Me.sCommand1.Margin = New System.Windows.Forms.Padding(0)
		Me.sCommand1.Name = "sCommand1"
		Me.sCommand1.Size = New System.Drawing.Size(19, 20)
		Me.sCommand1.TabIndex = 3
		'
		'SSCommand5
		'
		Me.SSCommand5.Image = CType(resources.GetObject("SSCommand5.Image"), System.Drawing.Image)
		Me.SSCommand5.Location = New System.Drawing.Point(459, 21)
		Me.SSCommand5.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand5.Name = "SSCommand5"
		Me.SSCommand5.Size = New System.Drawing.Size(19, 20)
		Me.SSCommand5.TabIndex = 6
		Me.SSCommand5.UseVisualStyleBackColor = True
		'
		'SSCommand1
		'
		Me.SSCommand1.Image = CType(resources.GetObject("SSCommand1.Image"), System.Drawing.Image)
		Me.SSCommand1.Location = New System.Drawing.Point(439, 21)
		Me.SSCommand1.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand1.Name = "SSCommand1"
		Me.SSCommand1.Size = New System.Drawing.Size(19, 20)
		Me.SSCommand1.TabIndex = 5
		Me.SSCommand1.UseVisualStyleBackColor = True
		'
		'SSCommand7
		'
		Me.SSCommand7.Image = CType(resources.GetObject("SSCommand7.Image"), System.Drawing.Image)
		Me.SSCommand7.Location = New System.Drawing.Point(419, 21)
		Me.SSCommand7.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand7.Name = "SSCommand7"
		Me.SSCommand7.Size = New System.Drawing.Size(19, 20)
		Me.SSCommand7.TabIndex = 4
		Me.SSCommand7.UseVisualStyleBackColor = True
		'
		'Check5
		'
		Me.Check5.BackColor = System.Drawing.Color.Transparent
		Me.Check5.Checked = True
		Me.Check5.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check5.Location = New System.Drawing.Point(14, 48)
		Me.Check5.Name = "Check5"
		Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check5.Size = New System.Drawing.Size(615, 39)
		Me.Check5.TabIndex = 55
		Me.Check5.Text = "Ouvrir les pieces jointes directement sur double click.  (document IxraNix de typ" &
    "e certif, courrier ...) "
		Me.Check5.UseVisualStyleBackColor = False
		'
		'CheckChrono
		'
		Me.CheckChrono.AutoSize = True
		Me.CheckChrono.BackColor = System.Drawing.Color.Transparent
		Me.CheckChrono.Checked = True
		Me.CheckChrono.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckChrono.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckChrono.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckChrono.Location = New System.Drawing.Point(14, 242)
		Me.CheckChrono.Name = "CheckChrono"
		Me.CheckChrono.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckChrono.Size = New System.Drawing.Size(346, 20)
		Me.CheckChrono.TabIndex = 74
		Me.CheckChrono.Text = "Activer le chronomètre à l'ouverture de la consultation."
		Me.CheckChrono.UseVisualStyleBackColor = False
		Me.CheckChrono.Visible = False
		'
		'CheckMemoChrono
		'
		Me.CheckMemoChrono.AutoSize = True
		Me.CheckMemoChrono.BackColor = System.Drawing.Color.Transparent
		Me.CheckMemoChrono.Checked = True
		Me.CheckMemoChrono.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckMemoChrono.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckMemoChrono.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckMemoChrono.Location = New System.Drawing.Point(37, 268)
		Me.CheckMemoChrono.Name = "CheckMemoChrono"
		Me.CheckMemoChrono.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckMemoChrono.Size = New System.Drawing.Size(257, 20)
		Me.CheckMemoChrono.TabIndex = 75
		Me.CheckMemoChrono.Text = "Enregistrer la durée de la consultation :"
		Me.CheckMemoChrono.UseVisualStyleBackColor = False
		Me.CheckMemoChrono.Visible = False
		'
		'ComboZone
		'
		Me.ComboZone.BackColor = System.Drawing.SystemColors.Window
		Me.ComboZone.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboZone.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboZone.Location = New System.Drawing.Point(14, 313)
		Me.ComboZone.Name = "ComboZone"
		Me.ComboZone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboZone.Size = New System.Drawing.Size(237, 24)
		Me.ComboZone.TabIndex = 76
		Me.ComboZone.Text = "ComboZone"
		Me.ComboZone.Visible = False
		'
		'Comboresume
		'
		Me.Comboresume.BackColor = System.Drawing.SystemColors.Window
		Me.Comboresume.Cursor = System.Windows.Forms.Cursors.Default
		Me.Comboresume.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Comboresume.Location = New System.Drawing.Point(14, 350)
		Me.Comboresume.Name = "Comboresume"
		Me.Comboresume.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Comboresume.Size = New System.Drawing.Size(237, 24)
		Me.Comboresume.TabIndex = 77
		Me.Comboresume.Text = "Comboresume"
		'
		'_Optionmemo_1
		'
		Me._Optionmemo_1.AutoSize = True
		Me._Optionmemo_1.BackColor = System.Drawing.Color.Transparent
		Me._Optionmemo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optionmemo_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Optionmemo.SetIndex(Me._Optionmemo_1, CType(1, Short))
		Me._Optionmemo_1.Location = New System.Drawing.Point(396, 268)
		Me._Optionmemo_1.Name = "_Optionmemo_1"
		Me._Optionmemo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optionmemo_1.Size = New System.Drawing.Size(72, 20)
		Me._Optionmemo_1.TabIndex = 80
		Me._Optionmemo_1.TabStop = True
		Me._Optionmemo_1.Text = "En pied"
		Me._Optionmemo_1.UseVisualStyleBackColor = False
		Me._Optionmemo_1.Visible = False
		'
		'_Optionmemo_0
		'
		Me._Optionmemo_0.AutoSize = True
		Me._Optionmemo_0.BackColor = System.Drawing.Color.Transparent
		Me._Optionmemo_0.Checked = True
		Me._Optionmemo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optionmemo_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Optionmemo.SetIndex(Me._Optionmemo_0, CType(0, Short))
		Me._Optionmemo_0.Location = New System.Drawing.Point(294, 268)
		Me._Optionmemo_0.Name = "_Optionmemo_0"
		Me._Optionmemo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optionmemo_0.Size = New System.Drawing.Size(86, 20)
		Me._Optionmemo_0.TabIndex = 81
		Me._Optionmemo_0.TabStop = True
		Me._Optionmemo_0.Text = "En en-tête"
		Me._Optionmemo_0.UseVisualStyleBackColor = False
		Me._Optionmemo_0.Visible = False
		'
		'_SSTab3_TabPage1
		'
		Me._SSTab3_TabPage1.BackColor = System.Drawing.Color.White
		Me._SSTab3_TabPage1.Controls.Add(Me.Check8)
		Me._SSTab3_TabPage1.Controls.Add(Me.SSPanel1)
		Me._SSTab3_TabPage1.Controls.Add(Me.SSPanel14)
		Me._SSTab3_TabPage1.Controls.Add(Me.Check17)
		Me._SSTab3_TabPage1.Controls.Add(Me.Check4)
		Me._SSTab3_TabPage1.Controls.Add(Me.Check10)
		Me._SSTab3_TabPage1.Controls.Add(Me.Check14)
		Me._SSTab3_TabPage1.Controls.Add(Me.CheckPrixActe)
		Me._SSTab3_TabPage1.Controls.Add(Me.Check1)
		Me._SSTab3_TabPage1.Controls.Add(Me.Check2)
		Me._SSTab3_TabPage1.Controls.Add(Me.Check3)
		Me._SSTab3_TabPage1.Controls.Add(Me.SSPanel_choix_ordo)
		Me._SSTab3_TabPage1.ImageIndex = 1
		Me._SSTab3_TabPage1.Location = New System.Drawing.Point(4, 29)
		Me._SSTab3_TabPage1.Margin = New System.Windows.Forms.Padding(0)
		Me._SSTab3_TabPage1.Name = "_SSTab3_TabPage1"
		Me._SSTab3_TabPage1.Size = New System.Drawing.Size(659, 433)
		Me._SSTab3_TabPage1.TabIndex = 1
		Me._SSTab3_TabPage1.Text = "Anciennes(s) consultation(s)"
		'
		'SSPanel1
		'
		Me.SSPanel1.Controls.Add(Me.Checkicosep)
		Me.SSPanel1.Controls.Add(Me.SSCommand3)
		Me.SSPanel1.Controls.Add(Me.SSCommand8)
		Me.SSPanel1.Controls.Add(Me.SSCommand9)
		Me.SSPanel1.Controls.Add(Me.SSCommand10)
		Me.SSPanel1.Controls.Add(Me.SSCommand11)
		Me.SSPanel1.Controls.Add(Me.SSCommand12)
		Me.SSPanel1.Controls.Add(Me.SSCommand13)
		Me.SSPanel1.Controls.Add(Me.SSCommand14)
		Me.SSPanel1.Controls.Add(Me.Checkformatsep)
		Me.SSPanel1.Controls.Add(Me.RichTextBoxsep)
		Me.SSPanel1.Controls.Add(Me.btspacemoin)
		Me.SSPanel1.Controls.Add(Me.btspaceplus)
		Me.SSPanel1.Controls.Add(Me.Image1)
		Me.SSPanel1.Controls.Add(Me.Label1)
		Me.SSPanel1.Controls.Add(Me.Label5)
		Me.SSPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
		Me.SSPanel1.ForeColor = System.Drawing.Color.Navy
		Me.SSPanel1.Location = New System.Drawing.Point(14, 170)
		Me.SSPanel1.Margin = New System.Windows.Forms.Padding(0)
		Me.SSPanel1.Name = "SSPanel1"
		Me.SSPanel1.Padding = New System.Windows.Forms.Padding(0)
		Me.SSPanel1.Size = New System.Drawing.Size(643, 83)
		Me.SSPanel1.TabIndex = 56
		Me.SSPanel1.TabStop = False
		Me.SSPanel1.Text = " Format du séparateur "
		'
		'Checkicosep
		'
		Me.Checkicosep.AutoSize = True
		Me.Checkicosep.BackColor = System.Drawing.Color.Transparent
		Me.Checkicosep.Cursor = System.Windows.Forms.Cursors.Default
		Me.Checkicosep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me.Checkicosep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Checkicosep.Location = New System.Drawing.Point(2, 54)
		Me.Checkicosep.Margin = New System.Windows.Forms.Padding(0)
		Me.Checkicosep.Name = "Checkicosep"
		Me.Checkicosep.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Checkicosep.Size = New System.Drawing.Size(94, 20)
		Me.Checkicosep.TabIndex = 70
		Me.Checkicosep.Text = "Avec icône"
		Me.Checkicosep.UseVisualStyleBackColor = False
		'
		'SSCommand3
		'
		Me.SSCommand3.BackColor = System.Drawing.Color.Transparent
		Me.SSCommand3.Image = CType(resources.GetObject("SSCommand3.Image"), System.Drawing.Image)
		Me.SSCommand3.Location = New System.Drawing.Point(478, 22)
		Me.SSCommand3.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand3.Name = "SSCommand3"
		Me.SSCommand3.Size = New System.Drawing.Size(20, 20)
		Me.SSCommand3.TabIndex = 57
		Me.SSCommand3.UseVisualStyleBackColor = False
		'
		'SSCommand8
		'
		Me.SSCommand8.BackColor = System.Drawing.Color.Transparent
		Me.SSCommand8.Image = CType(resources.GetObject("SSCommand8.Image"), System.Drawing.Image)
		Me.SSCommand8.Location = New System.Drawing.Point(458, 22)
		Me.SSCommand8.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand8.Name = "SSCommand8"
		Me.SSCommand8.Size = New System.Drawing.Size(20, 20)
		Me.SSCommand8.TabIndex = 58
		Me.SSCommand8.UseVisualStyleBackColor = False
		'
		'SSCommand9
		'
		Me.SSCommand9.BackColor = System.Drawing.Color.Transparent
		Me.SSCommand9.Image = CType(resources.GetObject("SSCommand9.Image"), System.Drawing.Image)
		Me.SSCommand9.Location = New System.Drawing.Point(438, 22)
		Me.SSCommand9.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand9.Name = "SSCommand9"
		Me.SSCommand9.Size = New System.Drawing.Size(20, 20)
		Me.SSCommand9.TabIndex = 59
		Me.SSCommand9.UseVisualStyleBackColor = False
		'
		'SSCommand10
		'
		Me.SSCommand10.BackColor = System.Drawing.Color.Transparent
		Me.SSCommand10.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.SSCommand10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
		Me.SSCommand10.Location = New System.Drawing.Point(321, 22)
		Me.SSCommand10.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand10.Name = "SSCommand10"
		Me.SSCommand10.Size = New System.Drawing.Size(20, 20)
		Me.SSCommand10.TabIndex = 60
		Me.SSCommand10.Text = "A"
		Me.SSCommand10.UseVisualStyleBackColor = False
		'
		'SSCommand11
		'
		Me.SSCommand11.BackColor = System.Drawing.Color.Transparent
		Me.SSCommand11.Image = My.Resources.Resources.palette
		Me.SSCommand11.Location = New System.Drawing.Point(341, 22)
		Me.SSCommand11.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand11.Name = "SSCommand11"
		Me.SSCommand11.Size = New System.Drawing.Size(20, 20)
		Me.SSCommand11.TabIndex = 61
		Me.SSCommand11.UseVisualStyleBackColor = False
		'
		'SSCommand12
		'
		Me.SSCommand12.BackColor = System.Drawing.Color.Transparent
		Me.SSCommand12.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.SSCommand12.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSCommand12.Location = New System.Drawing.Point(409, 22)
		Me.SSCommand12.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand12.Name = "SSCommand12"
		Me.SSCommand12.Size = New System.Drawing.Size(20, 20)
		Me.SSCommand12.TabIndex = 62
		Me.SSCommand12.Text = "I"
		Me.SSCommand12.UseVisualStyleBackColor = False
		'
		'SSCommand13
		'
		Me.SSCommand13.BackColor = System.Drawing.Color.Transparent
		Me.SSCommand13.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.SSCommand13.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSCommand13.Location = New System.Drawing.Point(389, 22)
		Me.SSCommand13.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand13.Name = "SSCommand13"
		Me.SSCommand13.Size = New System.Drawing.Size(20, 20)
		Me.SSCommand13.TabIndex = 63
		Me.SSCommand13.Text = "S"
		Me.SSCommand13.UseVisualStyleBackColor = False
		'
		'SSCommand14
		'
		Me.SSCommand14.BackColor = System.Drawing.Color.Transparent
		Me.SSCommand14.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.SSCommand14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSCommand14.Location = New System.Drawing.Point(369, 22)
		Me.SSCommand14.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand14.Name = "SSCommand14"
		Me.SSCommand14.Size = New System.Drawing.Size(20, 20)
		Me.SSCommand14.TabIndex = 64
		Me.SSCommand14.Text = "G"
		Me.SSCommand14.UseVisualStyleBackColor = False
		'
		'Checkformatsep
		'
		Me.Checkformatsep.AutoSize = True
		Me.Checkformatsep.BackColor = System.Drawing.Color.Transparent
		Me.Checkformatsep.Cursor = System.Windows.Forms.Cursors.Default
		Me.Checkformatsep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me.Checkformatsep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Checkformatsep.Location = New System.Drawing.Point(2, 20)
		Me.Checkformatsep.Margin = New System.Windows.Forms.Padding(0)
		Me.Checkformatsep.Name = "Checkformatsep"
		Me.Checkformatsep.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Checkformatsep.Size = New System.Drawing.Size(277, 20)
		Me.Checkformatsep.TabIndex = 65
		Me.Checkformatsep.Text = "Cochez pour utiliser le format type suivant :"
		Me.Checkformatsep.UseVisualStyleBackColor = False
		'
		'RichTextBoxsep
		'
		Me.RichTextBoxsep.BackColor = System.Drawing.Color.Azure
		Me.RichTextBoxsep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.RichTextBoxsep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me.RichTextBoxsep.HideSelection = False
		Me.RichTextBoxsep.Location = New System.Drawing.Point(122, 49)
		Me.RichTextBoxsep.Margin = New System.Windows.Forms.Padding(0)
		Me.RichTextBoxsep.Multiline = False
		Me.RichTextBoxsep.Name = "RichTextBoxsep"
		Me.RichTextBoxsep.ReadOnly = True
		Me.RichTextBoxsep.Size = New System.Drawing.Size(510, 25)
		Me.RichTextBoxsep.TabIndex = 66
		Me.RichTextBoxsep.Text = ""
		'
		'btspacemoin
		'
		Me.btspacemoin.BackColor = System.Drawing.Color.Transparent
		Me.btspacemoin.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btspacemoin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
		Me.btspacemoin.Location = New System.Drawing.Point(544, 22)
		Me.btspacemoin.Margin = New System.Windows.Forms.Padding(0)
		Me.btspacemoin.Name = "btspacemoin"
		Me.btspacemoin.Size = New System.Drawing.Size(35, 20)
		Me.btspacemoin.TabIndex = 68
		Me.btspacemoin.Text = "> <"
		Me.btspacemoin.UseVisualStyleBackColor = False
		'
		'btspaceplus
		'
		Me.btspaceplus.BackColor = System.Drawing.Color.Transparent
		Me.btspaceplus.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btspaceplus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
		Me.btspaceplus.Location = New System.Drawing.Point(505, 22)
		Me.btspaceplus.Margin = New System.Windows.Forms.Padding(0)
		Me.btspaceplus.Name = "btspaceplus"
		Me.btspaceplus.Size = New System.Drawing.Size(35, 20)
		Me.btspaceplus.TabIndex = 69
		Me.btspaceplus.Text = "< >"
		Me.btspaceplus.UseVisualStyleBackColor = False
		'
		'Image1
		'
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Image = My.Resources.Resources.ico_cons_sepa
		Me.Image1.Location = New System.Drawing.Point(97, 49)
		Me.Image1.Margin = New System.Windows.Forms.Padding(0)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(25, 25)
		Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image1.TabIndex = 71
		Me.Image1.TabStop = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.White
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(176, 4)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(78, 19)
		Me.Label1.TabIndex = 67
		Me.Label1.Text = "Label1"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.Visible = False
		'
		'Label5
		'
		Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label5.ForeColor = System.Drawing.Color.Black
		Me.Label5.Location = New System.Drawing.Point(122, 52)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(510, 21)
		Me.Label5.TabIndex = 72
		Me.Label5.Text = "Consultation du jj/mm/aaaa"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'SSPanel14
		'
		Me.SSPanel14.Controls.Add(Me.Check6)
		Me.SSPanel14.Controls.Add(Me.Text37)
		Me.SSPanel14.Controls.Add(Me._Option23_1)
		Me.SSPanel14.Controls.Add(Me._Option23_0)
		Me.SSPanel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSPanel14.ForeColor = System.Drawing.Color.Navy
		Me.SSPanel14.Location = New System.Drawing.Point(14, 98)
		Me.SSPanel14.Margin = New System.Windows.Forms.Padding(0)
		Me.SSPanel14.Name = "SSPanel14"
		Me.SSPanel14.Padding = New System.Windows.Forms.Padding(0)
		Me.SSPanel14.Size = New System.Drawing.Size(643, 67)
		Me.SSPanel14.TabIndex = 52
		Me.SSPanel14.TabStop = False
		Me.SSPanel14.Text = " Etendue du chargement"
		'
		'Text37
		'
		Me.Text37.AcceptsReturn = True
		Me.Text37.BackColor = System.Drawing.Color.Azure
		Me.Text37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text37.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text37.Enabled = False
		Me.Text37.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text37.Location = New System.Drawing.Point(161, 31)
		Me.Text37.Margin = New System.Windows.Forms.Padding(0)
		Me.Text37.MaxLength = 0
		Me.Text37.Name = "Text37"
		Me.Text37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text37.Size = New System.Drawing.Size(33, 22)
		Me.Text37.TabIndex = 23
		Me.Text37.Text = "10"
		Me.Text37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Option23_1
		'
		Me._Option23_1.BackColor = System.Drawing.Color.Transparent
		Me._Option23_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option23_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option23_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option23.SetIndex(Me._Option23_1, CType(1, Short))
		Me._Option23_1.Location = New System.Drawing.Point(111, 31)
		Me._Option23_1.Name = "_Option23_1"
		Me._Option23_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option23_1.Size = New System.Drawing.Size(177, 21)
		Me._Option23_1.TabIndex = 22
		Me._Option23_1.TabStop = True
		Me._Option23_1.Text = "Les                 dernières"
		Me._Option23_1.UseVisualStyleBackColor = False
		'
		'_Option23_0
		'
		Me._Option23_0.BackColor = System.Drawing.Color.Transparent
		Me._Option23_0.Checked = True
		Me._Option23_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option23_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option23_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option23.SetIndex(Me._Option23_0, CType(0, Short))
		Me._Option23_0.Location = New System.Drawing.Point(30, 33)
		Me._Option23_0.Name = "_Option23_0"
		Me._Option23_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option23_0.Size = New System.Drawing.Size(83, 18)
		Me._Option23_0.TabIndex = 21
		Me._Option23_0.TabStop = True
		Me._Option23_0.Text = "Toutes"
		Me._Option23_0.UseVisualStyleBackColor = False
		'
		'Check17
		'
		Me.Check17.AutoSize = True
		Me.Check17.BackColor = System.Drawing.Color.Transparent
		Me.Check17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check17.Location = New System.Drawing.Point(14, 57)
		Me.Check17.Margin = New System.Windows.Forms.Padding(0)
		Me.Check17.Name = "Check17"
		Me.Check17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check17.Size = New System.Drawing.Size(533, 20)
		Me.Check17.TabIndex = 18
		Me.Check17.Text = "Charger à l'ouverture les consultations précédentes bout à bout dans la zone de t" &
    "exte."
		Me.Check17.UseVisualStyleBackColor = False
		'
		'Check4
		'
		Me.Check4.AutoSize = True
		Me.Check4.BackColor = System.Drawing.Color.Transparent
		Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check4.Location = New System.Drawing.Point(14, 348)
		Me.Check4.Margin = New System.Windows.Forms.Padding(0)
		Me.Check4.Name = "Check4"
		Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check4.Size = New System.Drawing.Size(424, 20)
		Me.Check4.TabIndex = 28
		Me.Check4.Text = "Afficher à l'ouverture l'ordonnance avec la consultation précédente."
		Me.Check4.UseVisualStyleBackColor = False
		'
		'Check10
		'
		Me.Check10.AutoSize = True
		Me.Check10.BackColor = System.Drawing.Color.Transparent
		Me.Check10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check10.Location = New System.Drawing.Point(14, 290)
		Me.Check10.Margin = New System.Windows.Forms.Padding(0)
		Me.Check10.Name = "Check10"
		Me.Check10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check10.Size = New System.Drawing.Size(151, 20)
		Me.Check10.TabIndex = 26
		Me.Check10.Text = "Afficher le consultant."
		Me.Check10.UseVisualStyleBackColor = False
		'
		'Check14
		'
		Me.Check14.AutoSize = True
		Me.Check14.BackColor = System.Drawing.Color.Transparent
		Me.Check14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check14.Location = New System.Drawing.Point(14, 262)
		Me.Check14.Margin = New System.Windows.Forms.Padding(0)
		Me.Check14.Name = "Check14"
		Me.Check14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check14.Size = New System.Drawing.Size(620, 20)
		Me.Check14.TabIndex = 25
		Me.Check14.Text = "Ne pas proposer de supprimer la consultation précédente lors de son renouvellemen" &
    "t. (texte simple)"
		Me.Check14.UseVisualStyleBackColor = False
		'
		'CheckPrixActe
		'
		Me.CheckPrixActe.AutoSize = True
		Me.CheckPrixActe.BackColor = System.Drawing.Color.Transparent
		Me.CheckPrixActe.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPrixActe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckPrixActe.Location = New System.Drawing.Point(14, 320)
		Me.CheckPrixActe.Margin = New System.Windows.Forms.Padding(0)
		Me.CheckPrixActe.Name = "CheckPrixActe"
		Me.CheckPrixActe.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPrixActe.Size = New System.Drawing.Size(161, 20)
		Me.CheckPrixActe.TabIndex = 27
		Me.CheckPrixActe.Text = "Afficher le prix et l'acte."
		Me.CheckPrixActe.UseVisualStyleBackColor = False
		'
		'Check1
		'
		Me.Check1.AutoSize = True
		Me.Check1.BackColor = System.Drawing.Color.Transparent
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check1.Location = New System.Drawing.Point(14, 10)
		Me.Check1.Margin = New System.Windows.Forms.Padding(0)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(359, 20)
		Me.Check1.TabIndex = 16
		Me.Check1.Text = "Charger uniquement les consultations pour le consultant."
		Me.Check1.UseVisualStyleBackColor = False
		'
		'Check2
		'
		Me.Check2.AutoSize = True
		Me.Check2.BackColor = System.Drawing.Color.Transparent
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Enabled = False
		Me.Check2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Check2.Location = New System.Drawing.Point(44, 30)
		Me.Check2.Margin = New System.Windows.Forms.Padding(0)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(258, 20)
		Me.Check2.TabIndex = 17
		Me.Check2.Text = "Avec les consultations sans consultant."
		Me.Check2.UseVisualStyleBackColor = False
		'
		'SSPanel_choix_ordo
		'
		Me.SSPanel_choix_ordo.AutoSize = True
		Me.SSPanel_choix_ordo.Controls.Add(Me.Text_deja)
		Me.SSPanel_choix_ordo.Controls.Add(Me._Optionordo_2)
		Me.SSPanel_choix_ordo.Controls.Add(Me._Optionordo_1)
		Me.SSPanel_choix_ordo.Controls.Add(Me._Optionordo_0)
		Me.SSPanel_choix_ordo.Controls.Add(Me.Label3)
		Me.SSPanel_choix_ordo.Location = New System.Drawing.Point(26, 369)
		Me.SSPanel_choix_ordo.Name = "SSPanel_choix_ordo"
		Me.SSPanel_choix_ordo.Size = New System.Drawing.Size(630, 51)
		Me.SSPanel_choix_ordo.TabIndex = 82
		Me.SSPanel_choix_ordo.Visible = False
		'
		'Text_deja
		'
		Me.Text_deja.AcceptsReturn = True
		Me.Text_deja.BackColor = System.Drawing.Color.Azure
		Me.Text_deja.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text_deja.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text_deja.Enabled = False
		Me.Text_deja.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text_deja.Location = New System.Drawing.Point(512, 26)
		Me.Text_deja.MaxLength = 0
		Me.Text_deja.Name = "Text_deja"
		Me.Text_deja.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text_deja.Size = New System.Drawing.Size(111, 22)
		Me.Text_deja.TabIndex = 32
		Me.Text_deja.Text = "(Déjà présentée)"
		'
		'_Optionordo_2
		'
		Me._Optionordo_2.AutoSize = True
		Me._Optionordo_2.BackColor = System.Drawing.Color.Transparent
		Me._Optionordo_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optionordo_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Optionordo.SetIndex(Me._Optionordo_2, CType(2, Short))
		Me._Optionordo_2.Location = New System.Drawing.Point(274, 28)
		Me._Optionordo_2.Margin = New System.Windows.Forms.Padding(0)
		Me._Optionordo_2.Name = "_Optionordo_2"
		Me._Optionordo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optionordo_2.Size = New System.Drawing.Size(239, 20)
		Me._Optionordo_2.TabIndex = 31
		Me._Optionordo_2.TabStop = True
		Me._Optionordo_2.Text = "Indiquer si déjà présentée - Ajouter :"
		Me._Optionordo_2.UseVisualStyleBackColor = False
		'
		'_Optionordo_1
		'
		Me._Optionordo_1.AutoSize = True
		Me._Optionordo_1.BackColor = System.Drawing.Color.Transparent
		Me._Optionordo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optionordo_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Optionordo.SetIndex(Me._Optionordo_1, CType(1, Short))
		Me._Optionordo_1.Location = New System.Drawing.Point(141, 28)
		Me._Optionordo_1.Margin = New System.Windows.Forms.Padding(0)
		Me._Optionordo_1.Name = "_Optionordo_1"
		Me._Optionordo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optionordo_1.Size = New System.Drawing.Size(111, 20)
		Me._Optionordo_1.TabIndex = 30
		Me._Optionordo_1.TabStop = True
		Me._Optionordo_1.Text = "Une seule fois"
		Me._Optionordo_1.UseVisualStyleBackColor = False
		'
		'_Optionordo_0
		'
		Me._Optionordo_0.AutoSize = True
		Me._Optionordo_0.BackColor = System.Drawing.Color.Transparent
		Me._Optionordo_0.Checked = True
		Me._Optionordo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optionordo_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Optionordo.SetIndex(Me._Optionordo_0, CType(0, Short))
		Me._Optionordo_0.Location = New System.Drawing.Point(5, 28)
		Me._Optionordo_0.Margin = New System.Windows.Forms.Padding(0)
		Me._Optionordo_0.Name = "_Optionordo_0"
		Me._Optionordo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optionordo_0.Size = New System.Drawing.Size(107, 20)
		Me._Optionordo_0.TabIndex = 29
		Me._Optionordo_0.TabStop = True
		Me._Optionordo_0.Text = "A chaque fois"
		Me._Optionordo_0.UseVisualStyleBackColor = False
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label3.Location = New System.Drawing.Point(5, 6)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(495, 17)
		Me.Label3.TabIndex = 83
		Me.Label3.Text = "Si plusieurs consultations à une même date afficher l'ordonnance :"
		'
		'_SSTab3_TabPage2
		'
		Me._SSTab3_TabPage2.BackColor = System.Drawing.Color.White
		Me._SSTab3_TabPage2.Controls.Add(Me.Label17)
		Me._SSTab3_TabPage2.Controls.Add(Me.btsupprimer)
		Me._SSTab3_TabPage2.Controls.Add(Me.SSPanel2)
		Me._SSTab3_TabPage2.Controls.Add(Me._CheckAante_1)
		Me._SSTab3_TabPage2.Controls.Add(Me._CheckAante_0)
		Me._SSTab3_TabPage2.Controls.Add(Me.CheckAantefocus)
		Me._SSTab3_TabPage2.Controls.Add(Me.Checkrester)
		Me._SSTab3_TabPage2.ImageIndex = 2
		Me._SSTab3_TabPage2.Location = New System.Drawing.Point(4, 29)
		Me._SSTab3_TabPage2.Name = "_SSTab3_TabPage2"
		Me._SSTab3_TabPage2.Size = New System.Drawing.Size(659, 433)
		Me._SSTab3_TabPage2.TabIndex = 2
		Me._SSTab3_TabPage2.Text = "Zones antécédents"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me.Label17.ForeColor = System.Drawing.Color.Firebrick
		Me.Label17.Location = New System.Drawing.Point(69, 109)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(561, 20)
		Me.Label17.TabIndex = 74
		Me.Label17.Text = "Avant de modifier les options suivantes assurez vous d'avoir fermé l'écran consul" &
    "tation."
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'btsupprimer
		'
		Me.btsupprimer.BackColor = System.Drawing.Color.IndianRed
		Me.btsupprimer.FlatAppearance.BorderSize = 0
		Me.btsupprimer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
		Me.btsupprimer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
		Me.btsupprimer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btsupprimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
		Me.btsupprimer.ForeColor = System.Drawing.Color.White
		Me.btsupprimer.Location = New System.Drawing.Point(163, 379)
		Me.btsupprimer.Name = "btsupprimer"
		Me.btsupprimer.Size = New System.Drawing.Size(363, 33)
		Me.btsupprimer.TabIndex = 71
		Me.btsupprimer.Text = "Réinitialiser la taille des zones"
		Me.btsupprimer.UseVisualStyleBackColor = False
		'
		'SSPanel2
		'
		Me.SSPanel2.Controls.Add(Me._Checkante_6)
		Me.SSPanel2.Controls.Add(Me._Checkante_5)
		Me.SSPanel2.Controls.Add(Me._Checkante_4)
		Me.SSPanel2.Controls.Add(Me._Checkante_3)
		Me.SSPanel2.Controls.Add(Me._Checkante_2)
		Me.SSPanel2.Controls.Add(Me._Checkante_1)
		Me.SSPanel2.Controls.Add(Me._Checkante_0)
		Me.SSPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
		Me.SSPanel2.ForeColor = System.Drawing.Color.Navy
		Me.SSPanel2.Location = New System.Drawing.Point(20, 129)
		Me.SSPanel2.Margin = New System.Windows.Forms.Padding(0)
		Me.SSPanel2.Name = "SSPanel2"
		Me.SSPanel2.Size = New System.Drawing.Size(625, 230)
		Me.SSPanel2.TabIndex = 53
		Me.SSPanel2.TabStop = False
		Me.SSPanel2.Text = " Antécédents affichés"
		'
		'_Checkante_6
		'
		Me._Checkante_6.AutoSize = True
		Me._Checkante_6.BackColor = System.Drawing.Color.White
		Me._Checkante_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me._Checkante_6.Location = New System.Drawing.Point(31, 199)
		Me._Checkante_6.Margin = New System.Windows.Forms.Padding(0)
		Me._Checkante_6.Name = "_Checkante_6"
		Me._Checkante_6.Size = New System.Drawing.Size(15, 14)
		Me._Checkante_6.TabIndex = 41
		Me._Checkante_6.UseVisualStyleBackColor = False
		'
		'_Checkante_5
		'
		Me._Checkante_5.AutoSize = True
		Me._Checkante_5.BackColor = System.Drawing.Color.White
		Me._Checkante_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me._Checkante_5.Location = New System.Drawing.Point(31, 173)
		Me._Checkante_5.Margin = New System.Windows.Forms.Padding(0)
		Me._Checkante_5.Name = "_Checkante_5"
		Me._Checkante_5.Size = New System.Drawing.Size(15, 14)
		Me._Checkante_5.TabIndex = 40
		Me._Checkante_5.UseVisualStyleBackColor = False
		'
		'_Checkante_4
		'
		Me._Checkante_4.AutoSize = True
		Me._Checkante_4.BackColor = System.Drawing.Color.White
		Me._Checkante_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me._Checkante_4.Location = New System.Drawing.Point(31, 143)
		Me._Checkante_4.Margin = New System.Windows.Forms.Padding(0)
		Me._Checkante_4.Name = "_Checkante_4"
		Me._Checkante_4.Size = New System.Drawing.Size(15, 14)
		Me._Checkante_4.TabIndex = 39
		Me._Checkante_4.UseVisualStyleBackColor = False
		'
		'_Checkante_3
		'
		Me._Checkante_3.AutoSize = True
		Me._Checkante_3.BackColor = System.Drawing.Color.White
		Me._Checkante_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me._Checkante_3.Location = New System.Drawing.Point(31, 114)
		Me._Checkante_3.Margin = New System.Windows.Forms.Padding(0)
		Me._Checkante_3.Name = "_Checkante_3"
		Me._Checkante_3.Size = New System.Drawing.Size(15, 14)
		Me._Checkante_3.TabIndex = 38
		Me._Checkante_3.UseVisualStyleBackColor = False
		'
		'_Checkante_2
		'
		Me._Checkante_2.AutoSize = True
		Me._Checkante_2.BackColor = System.Drawing.Color.White
		Me._Checkante_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me._Checkante_2.Location = New System.Drawing.Point(31, 87)
		Me._Checkante_2.Margin = New System.Windows.Forms.Padding(0)
		Me._Checkante_2.Name = "_Checkante_2"
		Me._Checkante_2.Size = New System.Drawing.Size(15, 14)
		Me._Checkante_2.TabIndex = 37
		Me._Checkante_2.UseVisualStyleBackColor = False
		'
		'_Checkante_1
		'
		Me._Checkante_1.AutoSize = True
		Me._Checkante_1.BackColor = System.Drawing.Color.White
		Me._Checkante_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me._Checkante_1.Location = New System.Drawing.Point(31, 61)
		Me._Checkante_1.Margin = New System.Windows.Forms.Padding(0)
		Me._Checkante_1.Name = "_Checkante_1"
		Me._Checkante_1.Size = New System.Drawing.Size(15, 14)
		Me._Checkante_1.TabIndex = 36
		Me._Checkante_1.UseVisualStyleBackColor = False
		'
		'_Checkante_0
		'
		Me._Checkante_0.AutoSize = True
		Me._Checkante_0.BackColor = System.Drawing.Color.White
		Me._Checkante_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me._Checkante_0.Location = New System.Drawing.Point(31, 33)
		Me._Checkante_0.Margin = New System.Windows.Forms.Padding(0)
		Me._Checkante_0.Name = "_Checkante_0"
		Me._Checkante_0.Size = New System.Drawing.Size(15, 14)
		Me._Checkante_0.TabIndex = 35
		Me._Checkante_0.UseVisualStyleBackColor = False
		'
		'_CheckAante_1
		'
		Me._CheckAante_1.AutoSize = True
		Me._CheckAante_1.BackColor = System.Drawing.Color.White
		Me._CheckAante_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckAante_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._CheckAante_1.Location = New System.Drawing.Point(20, 38)
		Me._CheckAante_1.Margin = New System.Windows.Forms.Padding(0)
		Me._CheckAante_1.Name = "_CheckAante_1"
		Me._CheckAante_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckAante_1.Size = New System.Drawing.Size(493, 20)
		Me._CheckAante_1.TabIndex = 34
		Me._CheckAante_1.Text = "Enregistrer automatiquement les antécédents. (sans message de confirmation)"
		Me._CheckAante_1.UseVisualStyleBackColor = False
		'
		'_CheckAante_0
		'
		Me._CheckAante_0.AutoSize = True
		Me._CheckAante_0.BackColor = System.Drawing.Color.White
		Me._CheckAante_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckAante_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._CheckAante_0.Location = New System.Drawing.Point(20, 15)
		Me._CheckAante_0.Margin = New System.Windows.Forms.Padding(0)
		Me._CheckAante_0.Name = "_CheckAante_0"
		Me._CheckAante_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckAante_0.Size = New System.Drawing.Size(355, 20)
		Me._CheckAante_0.TabIndex = 33
		Me._CheckAante_0.Text = "Afficher les antécédents à l'ouverture de la consultation."
		Me._CheckAante_0.UseVisualStyleBackColor = False
		'
		'CheckAantefocus
		'
		Me.CheckAantefocus.AutoSize = True
		Me.CheckAantefocus.BackColor = System.Drawing.Color.White
		Me.CheckAantefocus.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckAantefocus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckAantefocus.Location = New System.Drawing.Point(20, 61)
		Me.CheckAantefocus.Margin = New System.Windows.Forms.Padding(0)
		Me.CheckAantefocus.Name = "CheckAantefocus"
		Me.CheckAantefocus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckAantefocus.Size = New System.Drawing.Size(309, 20)
		Me.CheckAantefocus.TabIndex = 72
		Me.CheckAantefocus.Text = "Maximiser les zones antécédents sur activation."
		Me.CheckAantefocus.UseVisualStyleBackColor = False
		'
		'Checkrester
		'
		Me.Checkrester.AutoSize = True
		Me.Checkrester.BackColor = System.Drawing.Color.White
		Me.Checkrester.Cursor = System.Windows.Forms.Cursors.Default
		Me.Checkrester.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Checkrester.Location = New System.Drawing.Point(20, 84)
		Me.Checkrester.Margin = New System.Windows.Forms.Padding(0)
		Me.Checkrester.Name = "Checkrester"
		Me.Checkrester.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Checkrester.Size = New System.Drawing.Size(391, 20)
		Me.Checkrester.TabIndex = 73
		Me.Checkrester.Text = "Rester sur la zone de saisie après avoir choisi un antécédent."
		Me.Checkrester.UseVisualStyleBackColor = False
		Me.Checkrester.Visible = False
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		If Me.ImageList1.Images.Count = 0 Then For i As Integer = 1 To 3 : Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, "consult_new_16-16.bmp")
		Me.ImageList1.Images.SetKeyName(1, "consult_old_16-16.bmp")
		Me.ImageList1.Images.SetKeyName(2, "ante_16-16.bmp")
		'
		'formparamConsult
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(670, 500)
		Me.Controls.Add(Me._picOptions_3)
		Me.Controls.Add(Me._picOptions_2)
		Me.Controls.Add(Me._picOptions_1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.btOK)
		Me.Controls.Add(Me.SSTab3)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(484, 376)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "formparamConsult"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Configuration consultation"
		Me.TopMost = True
		Me._picOptions_3.ResumeLayout(False)
		Me._picOptions_2.ResumeLayout(False)
		Me._picOptions_1.ResumeLayout(False)
		Me.SSTab3.ResumeLayout(False)
		Me._SSTab3_TabPage0.ResumeLayout(False)
		Me._SSTab3_TabPage0.PerformLayout()
		Me.SSFrame1.ResumeLayout(False)
		Me.SSFrame1.PerformLayout()
		Me._SSTab3_TabPage1.ResumeLayout(False)
		Me._SSTab3_TabPage1.PerformLayout()
		Me.SSPanel1.ResumeLayout(False)
		Me.SSPanel1.PerformLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSPanel14.ResumeLayout(False)
		Me.SSPanel14.PerformLayout()
		Me.SSPanel_choix_ordo.ResumeLayout(False)
		Me.SSPanel_choix_ordo.PerformLayout()
		Me._SSTab3_TabPage2.ResumeLayout(False)
		Me._SSTab3_TabPage2.PerformLayout()
		Me.SSPanel2.ResumeLayout(False)
		Me.SSPanel2.PerformLayout()
		CType(Me.Checkformat, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option23, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Optionmemo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Optionordo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RichTextBox, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picOptions, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
