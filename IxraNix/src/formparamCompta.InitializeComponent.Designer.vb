Partial Class formparamCompta
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formparamCompta))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Checkfisim32 = New System.Windows.Forms.CheckBox()
        Me.btparcourir1 = New System.Windows.Forms.Button()
        Me.BT_reinit = New System.Windows.Forms.Button()
        Me.btparcourirccam = New System.Windows.Forms.Button()
        Me.Checkccam = New System.Windows.Forms.CheckBox()
        Me.Check_gere_DE = New System.Windows.Forms.CheckBox()
        Me.btpar = New System.Windows.Forms.Button()
        Me.CheckBoxBoutons = New System.Windows.Forms.CheckBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me._Option4_1 = New System.Windows.Forms.RadioButton()
        Me._Option4_0 = New System.Windows.Forms.RadioButton()
        Me.panelpathcompta = New System.Windows.Forms.Panel()
        Me.filecompta = New System.Windows.Forms.TextBox()
        Me.titrecompta = New System.Windows.Forms.TextBox()
        Me._Option1_2 = New System.Windows.Forms.RadioButton()
        Me._Option1_1 = New System.Windows.Forms.RadioButton()
        Me._Option1_0 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me.panelccam = New System.Windows.Forms.Panel()
        Me.ComboMode = New System.Windows.Forms.ComboBox()
        Me.LabelMode = New System.Windows.Forms.Label()
        Me.fileccam = New System.Windows.Forms.TextBox()
        Me.Combotype = New System.Windows.Forms.ComboBox()
        Me.numccam = New System.Windows.Forms.TextBox()
        Me.Labeltype = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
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
        Me._SSTab3_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me._Label12_9 = New System.Windows.Forms.Label()
        Me._SSTab3_TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtTeuro = New System.Windows.Forms.TextBox()
        Me.Checkeuro = New System.Windows.Forms.CheckBox()
        Me.Textsml = New System.Windows.Forms.TextBox()
        Me.Textsm = New System.Windows.Forms.TextBox()
        Me.Check_actes_euro = New System.Windows.Forms.CheckBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Check_eurodef = New System.Windows.Forms.CheckBox()
        Me.Checkfranc = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._SSTab3_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Text18 = New System.Windows.Forms.TextBox()
        Me.BTmodifbm = New System.Windows.Forms.Button()
        Me.BTannulebm = New System.Windows.Forms.Button()
        Me.Text23 = New System.Windows.Forms.TextBox()
        Me.BTenregistrebm = New System.Windows.Forms.Button()
        Me.BTsupprimbm = New System.Windows.Forms.Button()
        Me.BTnouvbm = New System.Windows.Forms.Button()
        Me.Text22 = New System.Windows.Forms.TextBox()
        Me.Text21 = New System.Windows.Forms.TextBox()
        Me.Text20 = New System.Windows.Forms.TextBox()
        Me.Text19 = New System.Windows.Forms.TextBox()
        Me.Text17 = New System.Windows.Forms.TextBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Text16 = New System.Windows.Forms.TextBox()
        Me._Label12_5 = New System.Windows.Forms.Label()
        Me._Label12_0 = New System.Windows.Forms.Label()
        Me._Label12_4 = New System.Windows.Forms.Label()
        Me._Label12_6 = New System.Windows.Forms.Label()
        Me._Label12_7 = New System.Windows.Forms.Label()
        Me._SSTab3_TabPage4 = New System.Windows.Forms.TabPage()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.Text33 = New System.Windows.Forms.TextBox()
        Me.Text32 = New System.Windows.Forms.TextBox()
        Me.btn = New System.Windows.Forms.Button()
        Me.bts = New System.Windows.Forms.Button()
        Me.bte = New System.Windows.Forms.Button()
        Me.bta = New System.Windows.Forms.Button()
        Me.btm = New System.Windows.Forms.Button()
        Me._Label12_19 = New System.Windows.Forms.Label()
        Me._Label12_3 = New System.Windows.Forms.Label()
        Me._SSTab3_TabPage5 = New System.Windows.Forms.TabPage()
        Me.ComboZoom = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Checkpaysage = New System.Windows.Forms.CheckBox()
        Me.Checkprintetat = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label12 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Option1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Option4 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optionfse = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.panelpathcompta.SuspendLayout()
        Me.panelccam.SuspendLayout()
        Me._picOptions_3.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me.SSTab3.SuspendLayout()
        Me._SSTab3_TabPage0.SuspendLayout()
        Me._SSTab3_TabPage1.SuspendLayout()
        Me._SSTab3_TabPage2.SuspendLayout()
        Me._SSTab3_TabPage3.SuspendLayout()
        Me._SSTab3_TabPage4.SuspendLayout()
        Me._SSTab3_TabPage5.SuspendLayout()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Option4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionfse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Checkfisim32
        '
        Me.Checkfisim32.AutoSize = True
        Me.Checkfisim32.BackColor = System.Drawing.Color.White
        Me.Checkfisim32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkfisim32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Checkfisim32.Location = New System.Drawing.Point(7, 84)
        Me.Checkfisim32.Margin = New System.Windows.Forms.Padding(0)
        Me.Checkfisim32.Name = "Checkfisim32"
        Me.Checkfisim32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkfisim32.Size = New System.Drawing.Size(374, 20)
        Me.Checkfisim32.TabIndex = 73
        Me.Checkfisim32.Text = "Ajouter le fichier de configuration de IxraNix en paramètre"
        Me.ToolTip1.SetToolTip(Me.Checkfisim32, " (fisim32.ini)")
        Me.Checkfisim32.UseVisualStyleBackColor = False
        '
        'btparcourir1
        '
        Me.btparcourir1.BackColor = System.Drawing.Color.Transparent
        Me.btparcourir1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btparcourir1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btparcourir1.Image = CType(resources.GetObject("btparcourir1.Image"), System.Drawing.Image)
        Me.btparcourir1.Location = New System.Drawing.Point(553, -1)
        Me.btparcourir1.Name = "btparcourir1"
        Me.btparcourir1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btparcourir1.Size = New System.Drawing.Size(24, 24)
        Me.btparcourir1.TabIndex = 71
        Me.btparcourir1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btparcourir1, "recherche le chemin du fichier de lien banques")
        Me.btparcourir1.UseVisualStyleBackColor = False
        '
        'BT_reinit
        '
        Me.BT_reinit.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BT_reinit.Cursor = System.Windows.Forms.Cursors.Default
        Me.BT_reinit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BT_reinit.FlatAppearance.BorderSize = 0
        Me.BT_reinit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.BT_reinit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.BT_reinit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BT_reinit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.BT_reinit.ForeColor = System.Drawing.Color.White
        Me.BT_reinit.Location = New System.Drawing.Point(312, 142)
        Me.BT_reinit.Name = "BT_reinit"
        Me.BT_reinit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BT_reinit.Size = New System.Drawing.Size(113, 24)
        Me.BT_reinit.TabIndex = 84
        Me.BT_reinit.Text = "Réinitialiser"
        Me.ToolTip1.SetToolTip(Me.BT_reinit, "réinitialiser le praticien")
        Me.BT_reinit.UseVisualStyleBackColor = False
        '
        'btparcourirccam
        '
        Me.btparcourirccam.BackColor = System.Drawing.Color.Transparent
        Me.btparcourirccam.Cursor = System.Windows.Forms.Cursors.Default
        Me.btparcourirccam.Enabled = False
        Me.btparcourirccam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btparcourirccam.Image = CType(resources.GetObject("btparcourirccam.Image"), System.Drawing.Image)
        Me.btparcourirccam.Location = New System.Drawing.Point(552, 116)
        Me.btparcourirccam.Margin = New System.Windows.Forms.Padding(0)
        Me.btparcourirccam.Name = "btparcourirccam"
        Me.btparcourirccam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btparcourirccam.Size = New System.Drawing.Size(24, 24)
        Me.btparcourirccam.TabIndex = 82
        Me.btparcourirccam.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btparcourirccam, "recherche le chemin du fichier de lien banques")
        Me.btparcourirccam.UseVisualStyleBackColor = False
        '
        'Checkccam
        '
        Me.Checkccam.AutoSize = True
        Me.Checkccam.BackColor = System.Drawing.Color.Transparent
        Me.Checkccam.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkccam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Checkccam.Location = New System.Drawing.Point(8, 88)
        Me.Checkccam.Name = "Checkccam"
        Me.Checkccam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkccam.Size = New System.Drawing.Size(171, 20)
        Me.Checkccam.TabIndex = 80
        Me.Checkccam.Text = "Activer l'assistant CCAM"
        Me.ToolTip1.SetToolTip(Me.Checkccam, " (fisim32.ini)")
        Me.Checkccam.UseVisualStyleBackColor = False
        '
        'Check_gere_DE
        '
        Me.Check_gere_DE.AutoSize = True
        Me.Check_gere_DE.BackColor = System.Drawing.Color.Transparent
        Me.Check_gere_DE.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_gere_DE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check_gere_DE.Location = New System.Drawing.Point(20, 68)
        Me.Check_gere_DE.Name = "Check_gere_DE"
        Me.Check_gere_DE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_gere_DE.Size = New System.Drawing.Size(266, 21)
        Me.Check_gere_DE.TabIndex = 59
        Me.Check_gere_DE.Text = "Gérer les 'DE' (actes avec dépassement)"
        Me.ToolTip1.SetToolTip(Me.Check_gere_DE, "ex: CDE imprime C et coche la case dépassement")
        Me.Check_gere_DE.UseCompatibleTextRendering = True
        Me.Check_gere_DE.UseVisualStyleBackColor = False
        '
        'btpar
        '
        Me.btpar.BackColor = System.Drawing.Color.Transparent
        Me.btpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.btpar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btpar.Image = CType(resources.GetObject("btpar.Image"), System.Drawing.Image)
        Me.btpar.Location = New System.Drawing.Point(590, 106)
        Me.btpar.Name = "btpar"
        Me.btpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btpar.Size = New System.Drawing.Size(22, 22)
        Me.btpar.TabIndex = 62
        Me.btpar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btpar, "Parcourir...")
        Me.btpar.UseVisualStyleBackColor = False
        '
        'CheckBoxBoutons
        '
        Me.CheckBoxBoutons.AutoSize = True
        Me.CheckBoxBoutons.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxBoutons.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBoxBoutons.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CheckBoxBoutons.Location = New System.Drawing.Point(9, 0)
        Me.CheckBoxBoutons.Name = "CheckBoxBoutons"
        Me.CheckBoxBoutons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxBoutons.Size = New System.Drawing.Size(299, 20)
        Me.CheckBoxBoutons.TabIndex = 78
        Me.CheckBoxBoutons.Text = "Boutons de commandes en haut de la fenêtre."
        Me.ToolTip1.SetToolTip(Me.CheckBoxBoutons, " (fisim32.ini)")
        Me.CheckBoxBoutons.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Enabled = False
        Me.Command1.FlatAppearance.BorderSize = 0
        Me.Command1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.Command1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Command1.ForeColor = System.Drawing.Color.White
        Me.Command1.Location = New System.Drawing.Point(321, 254)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(132, 24)
        Me.Command1.TabIndex = 79
        Me.Command1.Text = "Configuration..."
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_Option4_1
        '
        Me._Option4_1.AutoSize = True
        Me._Option4_1.BackColor = System.Drawing.Color.White
        Me._Option4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option4_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option4.SetIndex(Me._Option4_1, CType(1, Short))
        Me._Option4_1.Location = New System.Drawing.Point(15, 256)
        Me._Option4_1.Name = "_Option4_1"
        Me._Option4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option4_1.Size = New System.Drawing.Size(300, 20)
        Me._Option4_1.TabIndex = 78
        Me._Option4_1.TabStop = True
        Me._Option4_1.Text = "Utiliser un autre logiciel de comptabilité"
        Me._Option4_1.UseVisualStyleBackColor = False
        '
        '_Option4_0
        '
        Me._Option4_0.AutoSize = True
        Me._Option4_0.BackColor = System.Drawing.Color.White
        Me._Option4_0.Checked = True
        Me._Option4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option4_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option4_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option4.SetIndex(Me._Option4_0, CType(0, Short))
        Me._Option4_0.Location = New System.Drawing.Point(15, 16)
        Me._Option4_0.Name = "_Option4_0"
        Me._Option4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option4_0.Size = New System.Drawing.Size(293, 20)
        Me._Option4_0.TabIndex = 77
        Me._Option4_0.TabStop = True
        Me._Option4_0.Text = "Utiliser la comptabilisation de IxraNix"
        Me._Option4_0.UseVisualStyleBackColor = False
        '
        'panelpathcompta
        '
        Me.panelpathcompta.BackColor = System.Drawing.Color.Transparent
        Me.panelpathcompta.Controls.Add(Me.Checkfisim32)
        Me.panelpathcompta.Controls.Add(Me.filecompta)
        Me.panelpathcompta.Controls.Add(Me.btparcourir1)
        Me.panelpathcompta.Controls.Add(Me.titrecompta)
        Me.panelpathcompta.Controls.Add(Me._Option1_2)
        Me.panelpathcompta.Controls.Add(Me._Option1_1)
        Me.panelpathcompta.Controls.Add(Me._Option1_0)
        Me.panelpathcompta.Controls.Add(Me.Label3)
        Me.panelpathcompta.Controls.Add(Me.Label1)
        Me.panelpathcompta.Controls.Add(Me._Label2_0)
        Me.panelpathcompta.Location = New System.Drawing.Point(29, 284)
        Me.panelpathcompta.Name = "panelpathcompta"
        Me.panelpathcompta.Size = New System.Drawing.Size(576, 110)
        Me.panelpathcompta.TabIndex = 66
        Me.panelpathcompta.Visible = False
        '
        'filecompta
        '
        Me.filecompta.AcceptsReturn = True
        Me.filecompta.BackColor = System.Drawing.Color.Azure
        Me.filecompta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.filecompta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.filecompta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filecompta.Location = New System.Drawing.Point(262, 0)
        Me.filecompta.Margin = New System.Windows.Forms.Padding(0)
        Me.filecompta.MaxLength = 0
        Me.filecompta.Name = "filecompta"
        Me.filecompta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.filecompta.Size = New System.Drawing.Size(294, 22)
        Me.filecompta.TabIndex = 72
        '
        'titrecompta
        '
        Me.titrecompta.AcceptsReturn = True
        Me.titrecompta.BackColor = System.Drawing.Color.Azure
        Me.titrecompta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.titrecompta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.titrecompta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.titrecompta.Location = New System.Drawing.Point(274, 26)
        Me.titrecompta.Margin = New System.Windows.Forms.Padding(0)
        Me.titrecompta.MaxLength = 0
        Me.titrecompta.Name = "titrecompta"
        Me.titrecompta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.titrecompta.Size = New System.Drawing.Size(302, 22)
        Me.titrecompta.TabIndex = 70
        '
        '_Option1_2
        '
        Me._Option1_2.AutoSize = True
        Me._Option1_2.BackColor = System.Drawing.Color.White
        Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option1.SetIndex(Me._Option1_2, CType(2, Short))
        Me._Option1_2.Location = New System.Drawing.Point(293, 58)
        Me._Option1_2.Margin = New System.Windows.Forms.Padding(0)
        Me._Option1_2.Name = "_Option1_2"
        Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_2.Size = New System.Drawing.Size(83, 20)
        Me._Option1_2.TabIndex = 69
        Me._Option1_2.TabStop = True
        Me._Option1_2.Text = "Maximisé"
        Me._Option1_2.UseVisualStyleBackColor = False
        '
        '_Option1_1
        '
        Me._Option1_1.AutoSize = True
        Me._Option1_1.BackColor = System.Drawing.Color.White
        Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option1.SetIndex(Me._Option1_1, CType(1, Short))
        Me._Option1_1.Location = New System.Drawing.Point(210, 58)
        Me._Option1_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_1.Size = New System.Drawing.Size(79, 20)
        Me._Option1_1.TabIndex = 68
        Me._Option1_1.TabStop = True
        Me._Option1_1.Text = "Minimisé"
        Me._Option1_1.UseVisualStyleBackColor = False
        '
        '_Option1_0
        '
        Me._Option1_0.AutoSize = True
        Me._Option1_0.BackColor = System.Drawing.Color.White
        Me._Option1_0.Checked = True
        Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option1.SetIndex(Me._Option1_0, CType(0, Short))
        Me._Option1_0.Location = New System.Drawing.Point(135, 58)
        Me._Option1_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_0.Size = New System.Drawing.Size(70, 20)
        Me._Option1_0.TabIndex = 67
        Me._Option1_0.TabStop = True
        Me._Option1_0.Text = "Normal"
        Me._Option1_0.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(6, 3)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(256, 16)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Chemin du fichier de comptabilité à utiliser"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(5, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(271, 16)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "Titre de la fenêtre du logiciel de comptabilité"
        '
        '_Label2_0
        '
        Me._Label2_0.AutoSize = True
        Me._Label2_0.BackColor = System.Drawing.Color.Transparent
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
        Me._Label2_0.Location = New System.Drawing.Point(6, 57)
        Me._Label2_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(128, 16)
        Me._Label2_0.TabIndex = 74
        Me._Label2_0.Text = "Ouvrir la fenêtre  en :"
        '
        'panelccam
        '
        Me.panelccam.AutoSize = True
        Me.panelccam.BackColor = System.Drawing.Color.Transparent
        Me.panelccam.Controls.Add(Me.ComboMode)
        Me.panelccam.Controls.Add(Me.LabelMode)
        Me.panelccam.Controls.Add(Me.CheckBoxBoutons)
        Me.panelccam.Controls.Add(Me.fileccam)
        Me.panelccam.Controls.Add(Me.Combotype)
        Me.panelccam.Controls.Add(Me.BT_reinit)
        Me.panelccam.Controls.Add(Me.numccam)
        Me.panelccam.Controls.Add(Me.btparcourirccam)
        Me.panelccam.Controls.Add(Me.Checkccam)
        Me.panelccam.Controls.Add(Me.Labeltype)
        Me.panelccam.Controls.Add(Me.Label5)
        Me.panelccam.Controls.Add(Me.Label4)
        Me.panelccam.Location = New System.Drawing.Point(28, 43)
        Me.panelccam.Margin = New System.Windows.Forms.Padding(0)
        Me.panelccam.Name = "panelccam"
        Me.panelccam.Size = New System.Drawing.Size(577, 187)
        Me.panelccam.TabIndex = 80
        '
        'ComboMode
        '
        Me.ComboMode.BackColor = System.Drawing.Color.Azure
        Me.ComboMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMode.Items.AddRange(New Object() {"Espèces", "Chèque", "C.B.", "Autre"})
        Me.ComboMode.Location = New System.Drawing.Point(210, 54)
        Me.ComboMode.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboMode.Name = "ComboMode"
        Me.ComboMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboMode.Size = New System.Drawing.Size(159, 24)
        Me.ComboMode.TabIndex = 80
        Me.ComboMode.Visible = False
        '
        'LabelMode
        '
        Me.LabelMode.AutoSize = True
        Me.LabelMode.BackColor = System.Drawing.Color.Transparent
        Me.LabelMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelMode.Location = New System.Drawing.Point(6, 60)
        Me.LabelMode.Name = "LabelMode"
        Me.LabelMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMode.Size = New System.Drawing.Size(204, 16)
        Me.LabelMode.TabIndex = 91
        Me.LabelMode.Text = "Mode de réglement à l'ouverture "
        Me.LabelMode.UseMnemonic = False
        Me.LabelMode.Visible = False
        '
        'fileccam
        '
        Me.fileccam.AcceptsReturn = True
        Me.fileccam.BackColor = System.Drawing.Color.Azure
        Me.fileccam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fileccam.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.fileccam.Enabled = False
        Me.fileccam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fileccam.Location = New System.Drawing.Point(210, 117)
        Me.fileccam.Margin = New System.Windows.Forms.Padding(0)
        Me.fileccam.MaxLength = 0
        Me.fileccam.Name = "fileccam"
        Me.fileccam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fileccam.Size = New System.Drawing.Size(345, 22)
        Me.fileccam.TabIndex = 81
        '
        'Combotype
        '
        Me.Combotype.BackColor = System.Drawing.Color.Azure
        Me.Combotype.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combotype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combotype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combotype.Location = New System.Drawing.Point(210, 26)
        Me.Combotype.Name = "Combotype"
        Me.Combotype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combotype.Size = New System.Drawing.Size(159, 24)
        Me.Combotype.TabIndex = 79
        Me.Combotype.Visible = False
        '
        'numccam
        '
        Me.numccam.AcceptsReturn = True
        Me.numccam.BackColor = System.Drawing.SystemColors.Info
        Me.numccam.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.numccam.Enabled = False
        Me.numccam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.numccam.Location = New System.Drawing.Point(264, 142)
        Me.numccam.Margin = New System.Windows.Forms.Padding(0)
        Me.numccam.MaxLength = 0
        Me.numccam.Name = "numccam"
        Me.numccam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.numccam.Size = New System.Drawing.Size(40, 22)
        Me.numccam.TabIndex = 83
        Me.numccam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labeltype
        '
        Me.Labeltype.AutoSize = True
        Me.Labeltype.BackColor = System.Drawing.Color.Transparent
        Me.Labeltype.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeltype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Labeltype.Location = New System.Drawing.Point(6, 32)
        Me.Labeltype.Name = "Labeltype"
        Me.Labeltype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeltype.Size = New System.Drawing.Size(201, 16)
        Me.Labeltype.TabIndex = 89
        Me.Labeltype.Text = "Type de réglement à l'ouverture "
        Me.Labeltype.UseMnemonic = False
        Me.Labeltype.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Enabled = False
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(5, 148)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(259, 16)
        Me.Label5.TabIndex = 88
        Me.Label5.Text = "Numéro de praticien dans assistant CCAM"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Enabled = False
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(4, 120)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(206, 16)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "Chemin du fichier assistant CCAM"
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
        Me._picOptions_3.TabIndex = 12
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
        Me.fraSample4.TabIndex = 15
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
        Me._picOptions_2.TabIndex = 11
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
        Me.fraSample3.TabIndex = 14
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
        Me._picOptions_1.TabIndex = 9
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
        Me.fraSample2.TabIndex = 13
        Me.fraSample2.TabStop = False
        Me.fraSample2.Text = "Exemple 2"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(496, 441)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(144, 28)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Annuler"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'btOK
        '
        Me.btOK.BackColor = System.Drawing.Color.Transparent
        Me.btOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btOK.Location = New System.Drawing.Point(346, 441)
        Me.btOK.Margin = New System.Windows.Forms.Padding(0)
        Me.btOK.Name = "btOK"
        Me.btOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btOK.Size = New System.Drawing.Size(144, 28)
        Me.btOK.TabIndex = 8
        Me.btOK.Tag = "false"
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = False
        '
        'SSTab3
        '
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage0)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage1)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage2)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage3)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage4)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage5)
        Me.SSTab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.SSTab3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SSTab3.ImageList = Me.ImageList1
        Me.SSTab3.ItemSize = New System.Drawing.Size(42, 25)
        Me.SSTab3.Location = New System.Drawing.Point(0, 0)
        Me.SSTab3.Name = "SSTab3"
        Me.SSTab3.SelectedIndex = 2
        Me.SSTab3.Size = New System.Drawing.Size(643, 438)
        Me.SSTab3.TabIndex = 16
        '
        '_SSTab3_TabPage0
        '
        Me._SSTab3_TabPage0.BackColor = System.Drawing.Color.White
        Me._SSTab3_TabPage0.Controls.Add(Me.panelpathcompta)
        Me._SSTab3_TabPage0.Controls.Add(Me._Option4_0)
        Me._SSTab3_TabPage0.Controls.Add(Me._Option4_1)
        Me._SSTab3_TabPage0.Controls.Add(Me.panelccam)
        Me._SSTab3_TabPage0.Controls.Add(Me.Command1)
        Me._SSTab3_TabPage0.ImageIndex = 0
        Me._SSTab3_TabPage0.Location = New System.Drawing.Point(4, 29)
        Me._SSTab3_TabPage0.Name = "_SSTab3_TabPage0"
        Me._SSTab3_TabPage0.Size = New System.Drawing.Size(635, 405)
        Me._SSTab3_TabPage0.TabIndex = 0
        Me._SSTab3_TabPage0.Text = "Général"
        '
        '_SSTab3_TabPage1
        '
        Me._SSTab3_TabPage1.BackColor = System.Drawing.Color.White
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_gere_DE)
        Me._SSTab3_TabPage1.Controls.Add(Me.Text2)
        Me._SSTab3_TabPage1.Controls.Add(Me.btpar)
        Me._SSTab3_TabPage1.Controls.Add(Me.Command3)
        Me._SSTab3_TabPage1.Controls.Add(Me.Text1)
        Me._SSTab3_TabPage1.Controls.Add(Me._Label12_9)
        Me._SSTab3_TabPage1.ImageIndex = 1
        Me._SSTab3_TabPage1.Location = New System.Drawing.Point(4, 29)
        Me._SSTab3_TabPage1.Name = "_SSTab3_TabPage1"
        Me._SSTab3_TabPage1.Size = New System.Drawing.Size(635, 405)
        Me._SSTab3_TabPage1.TabIndex = 1
        Me._SSTab3_TabPage1.Text = "Feuille de soins"
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.Color.Azure
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.Color.Black
        Me.Text2.Location = New System.Drawing.Point(20, 29)
        Me.Text2.MaxLength = 1
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(20, 22)
        Me.Text2.TabIndex = 58
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.DarkSalmon
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.FlatAppearance.BorderSize = 0
        Me.Command3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.Command3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Command3.ForeColor = System.Drawing.Color.White
        Me.Command3.Location = New System.Drawing.Point(20, 107)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(76, 20)
        Me.Command3.TabIndex = 60
        Me.Command3.Text = "Modifier"
        Me.Command3.UseCompatibleTextRendering = True
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.Color.Azure
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(95, 107)
        Me.Text1.Margin = New System.Windows.Forms.Padding(0)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(495, 20)
        Me.Text1.TabIndex = 61
        '
        '_Label12_9
        '
        Me._Label12_9.AutoSize = True
        Me._Label12_9.BackColor = System.Drawing.Color.Transparent
        Me._Label12_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.SetIndex(Me._Label12_9, CType(9, Short))
        Me._Label12_9.Location = New System.Drawing.Point(46, 32)
        Me._Label12_9.Name = "_Label12_9"
        Me._Label12_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_9.Size = New System.Drawing.Size(89, 20)
        Me._Label12_9.TabIndex = 63
        Me._Label12_9.Text = "Code activités"
        Me._Label12_9.UseCompatibleTextRendering = True
        '
        '_SSTab3_TabPage2
        '
        Me._SSTab3_TabPage2.BackColor = System.Drawing.Color.White
        Me._SSTab3_TabPage2.Controls.Add(Me.txtTeuro)
        Me._SSTab3_TabPage2.Controls.Add(Me.Checkeuro)
        Me._SSTab3_TabPage2.Controls.Add(Me.Textsml)
        Me._SSTab3_TabPage2.Controls.Add(Me.Textsm)
        Me._SSTab3_TabPage2.Controls.Add(Me.Check_actes_euro)
        Me._SSTab3_TabPage2.Controls.Add(Me.Command2)
        Me._SSTab3_TabPage2.Controls.Add(Me.Check_eurodef)
        Me._SSTab3_TabPage2.Controls.Add(Me.Checkfranc)
        Me._SSTab3_TabPage2.Controls.Add(Me.Label6)
        Me._SSTab3_TabPage2.ImageIndex = 2
        Me._SSTab3_TabPage2.Location = New System.Drawing.Point(4, 29)
        Me._SSTab3_TabPage2.Name = "_SSTab3_TabPage2"
        Me._SSTab3_TabPage2.Size = New System.Drawing.Size(635, 405)
        Me._SSTab3_TabPage2.TabIndex = 2
        Me._SSTab3_TabPage2.Text = "Devise"
        '
        'txtTeuro
        '
        Me.txtTeuro.AcceptsReturn = True
        Me.txtTeuro.BackColor = System.Drawing.Color.Azure
        Me.txtTeuro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeuro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTeuro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTeuro.Location = New System.Drawing.Point(391, 144)
        Me.txtTeuro.MaxLength = 0
        Me.txtTeuro.Name = "txtTeuro"
        Me.txtTeuro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTeuro.Size = New System.Drawing.Size(53, 22)
        Me.txtTeuro.TabIndex = 50
        '
        'Checkeuro
        '
        Me.Checkeuro.AutoSize = True
        Me.Checkeuro.BackColor = System.Drawing.Color.Transparent
        Me.Checkeuro.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkeuro.Enabled = False
        Me.Checkeuro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Checkeuro.Location = New System.Drawing.Point(91, 146)
        Me.Checkeuro.Name = "Checkeuro"
        Me.Checkeuro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkeuro.Size = New System.Drawing.Size(301, 20)
        Me.Checkeuro.TabIndex = 51
        Me.Checkeuro.Text = "Afficher les zones euros     Taux de conversion"
        Me.Checkeuro.UseVisualStyleBackColor = False
        '
        'Textsml
        '
        Me.Textsml.AcceptsReturn = True
        Me.Textsml.BackColor = System.Drawing.Color.Azure
        Me.Textsml.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Textsml.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textsml.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textsml.Location = New System.Drawing.Point(419, 250)
        Me.Textsml.Margin = New System.Windows.Forms.Padding(0)
        Me.Textsml.MaxLength = 0
        Me.Textsml.Name = "Textsml"
        Me.Textsml.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textsml.Size = New System.Drawing.Size(67, 22)
        Me.Textsml.TabIndex = 52
        '
        'Textsm
        '
        Me.Textsm.AcceptsReturn = True
        Me.Textsm.BackColor = System.Drawing.Color.Azure
        Me.Textsm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Textsm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textsm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textsm.Location = New System.Drawing.Point(331, 250)
        Me.Textsm.Margin = New System.Windows.Forms.Padding(0)
        Me.Textsm.MaxLength = 0
        Me.Textsm.Name = "Textsm"
        Me.Textsm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textsm.Size = New System.Drawing.Size(25, 22)
        Me.Textsm.TabIndex = 53
        '
        'Check_actes_euro
        '
        Me.Check_actes_euro.AutoSize = True
        Me.Check_actes_euro.BackColor = System.Drawing.Color.Transparent
        Me.Check_actes_euro.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_actes_euro.Enabled = False
        Me.Check_actes_euro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check_actes_euro.Location = New System.Drawing.Point(91, 107)
        Me.Check_actes_euro.Name = "Check_actes_euro"
        Me.Check_actes_euro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_actes_euro.Size = New System.Drawing.Size(256, 20)
        Me.Check_actes_euro.TabIndex = 54
        Me.Check_actes_euro.Text = "Montants des actes médicaux en Euro."
        Me.Check_actes_euro.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.LimeGreen
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.FlatAppearance.BorderSize = 0
        Me.Command2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.Command2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.Color.White
        Me.Command2.Location = New System.Drawing.Point(442, 144)
        Me.Command2.Margin = New System.Windows.Forms.Padding(0)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(31, 22)
        Me.Command2.TabIndex = 55
        Me.Command2.Text = "€"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Check_eurodef
        '
        Me.Check_eurodef.AutoSize = True
        Me.Check_eurodef.BackColor = System.Drawing.Color.Transparent
        Me.Check_eurodef.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_eurodef.Enabled = False
        Me.Check_eurodef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check_eurodef.Location = New System.Drawing.Point(91, 217)
        Me.Check_eurodef.Name = "Check_eurodef"
        Me.Check_eurodef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_eurodef.Size = New System.Drawing.Size(296, 20)
        Me.Check_eurodef.TabIndex = 56
        Me.Check_eurodef.Text = "Euro selectionné comme monnaie par defaut."
        Me.Check_eurodef.UseVisualStyleBackColor = False
        '
        'Checkfranc
        '
        Me.Checkfranc.AutoSize = True
        Me.Checkfranc.BackColor = System.Drawing.Color.Transparent
        Me.Checkfranc.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkfranc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Checkfranc.Location = New System.Drawing.Point(91, 181)
        Me.Checkfranc.Name = "Checkfranc"
        Me.Checkfranc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkfranc.Size = New System.Drawing.Size(193, 20)
        Me.Checkfranc.TabIndex = 64
        Me.Checkfranc.Text = "Afficher les zones non euros"
        Me.Checkfranc.UseVisualStyleBackColor = False
        Me.Checkfranc.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(87, 256)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(329, 16)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "Symbole monétaire (hors euro)  abrégé             complet"
        '
        '_SSTab3_TabPage3
        '
        Me._SSTab3_TabPage3.BackColor = System.Drawing.Color.White
        Me._SSTab3_TabPage3.Controls.Add(Me.Text18)
        Me._SSTab3_TabPage3.Controls.Add(Me.BTmodifbm)
        Me._SSTab3_TabPage3.Controls.Add(Me.BTannulebm)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text23)
        Me._SSTab3_TabPage3.Controls.Add(Me.BTenregistrebm)
        Me._SSTab3_TabPage3.Controls.Add(Me.BTsupprimbm)
        Me._SSTab3_TabPage3.Controls.Add(Me.BTnouvbm)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text22)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text21)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text20)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text19)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text17)
        Me._SSTab3_TabPage3.Controls.Add(Me.List1)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text16)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label12_5)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label12_0)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label12_4)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label12_6)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label12_7)
        Me._SSTab3_TabPage3.ImageIndex = 3
        Me._SSTab3_TabPage3.Location = New System.Drawing.Point(4, 29)
        Me._SSTab3_TabPage3.Name = "_SSTab3_TabPage3"
        Me._SSTab3_TabPage3.Size = New System.Drawing.Size(635, 405)
        Me._SSTab3_TabPage3.TabIndex = 3
        Me._SSTab3_TabPage3.Text = "Banques"
        '
        'Text18
        '
        Me.Text18.AcceptsReturn = True
        Me.Text18.BackColor = System.Drawing.Color.Azure
        Me.Text18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text18.Enabled = False
        Me.Text18.ForeColor = System.Drawing.Color.Black
        Me.Text18.Location = New System.Drawing.Point(225, 169)
        Me.Text18.MaxLength = 0
        Me.Text18.Name = "Text18"
        Me.Text18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text18.Size = New System.Drawing.Size(231, 22)
        Me.Text18.TabIndex = 44
        '
        'BTmodifbm
        '
        Me.BTmodifbm.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BTmodifbm.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTmodifbm.FlatAppearance.BorderSize = 0
        Me.BTmodifbm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.BTmodifbm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.BTmodifbm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTmodifbm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.BTmodifbm.ForeColor = System.Drawing.Color.White
        Me.BTmodifbm.Location = New System.Drawing.Point(145, 344)
        Me.BTmodifbm.Margin = New System.Windows.Forms.Padding(0)
        Me.BTmodifbm.Name = "BTmodifbm"
        Me.BTmodifbm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTmodifbm.Size = New System.Drawing.Size(100, 24)
        Me.BTmodifbm.TabIndex = 43
        Me.BTmodifbm.Text = "Modi&fier"
        Me.BTmodifbm.UseVisualStyleBackColor = False
        '
        'BTannulebm
        '
        Me.BTannulebm.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BTannulebm.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTannulebm.FlatAppearance.BorderSize = 0
        Me.BTannulebm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.BTannulebm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.BTannulebm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTannulebm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.BTannulebm.ForeColor = System.Drawing.Color.White
        Me.BTannulebm.Location = New System.Drawing.Point(499, 344)
        Me.BTannulebm.Margin = New System.Windows.Forms.Padding(0)
        Me.BTannulebm.Name = "BTannulebm"
        Me.BTannulebm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTannulebm.Size = New System.Drawing.Size(100, 24)
        Me.BTannulebm.TabIndex = 42
        Me.BTannulebm.Text = "An&nuler"
        Me.BTannulebm.UseVisualStyleBackColor = False
        '
        'Text23
        '
        Me.Text23.AcceptsReturn = True
        Me.Text23.BackColor = System.Drawing.Color.OldLace
        Me.Text23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text23.Enabled = False
        Me.Text23.ForeColor = System.Drawing.Color.Black
        Me.Text23.Location = New System.Drawing.Point(565, 301)
        Me.Text23.MaxLength = 0
        Me.Text23.Name = "Text23"
        Me.Text23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text23.Size = New System.Drawing.Size(31, 22)
        Me.Text23.TabIndex = 41
        '
        'BTenregistrebm
        '
        Me.BTenregistrebm.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BTenregistrebm.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTenregistrebm.FlatAppearance.BorderSize = 0
        Me.BTenregistrebm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.BTenregistrebm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.BTenregistrebm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTenregistrebm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.BTenregistrebm.ForeColor = System.Drawing.Color.White
        Me.BTenregistrebm.Location = New System.Drawing.Point(381, 344)
        Me.BTenregistrebm.Margin = New System.Windows.Forms.Padding(0)
        Me.BTenregistrebm.Name = "BTenregistrebm"
        Me.BTenregistrebm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTenregistrebm.Size = New System.Drawing.Size(100, 24)
        Me.BTenregistrebm.TabIndex = 40
        Me.BTenregistrebm.Text = "Enre&gistrer"
        Me.BTenregistrebm.UseVisualStyleBackColor = False
        '
        'BTsupprimbm
        '
        Me.BTsupprimbm.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BTsupprimbm.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTsupprimbm.FlatAppearance.BorderSize = 0
        Me.BTsupprimbm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.BTsupprimbm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.BTsupprimbm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTsupprimbm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.BTsupprimbm.ForeColor = System.Drawing.Color.White
        Me.BTsupprimbm.Location = New System.Drawing.Point(263, 344)
        Me.BTsupprimbm.Margin = New System.Windows.Forms.Padding(0)
        Me.BTsupprimbm.Name = "BTsupprimbm"
        Me.BTsupprimbm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTsupprimbm.Size = New System.Drawing.Size(100, 24)
        Me.BTsupprimbm.TabIndex = 39
        Me.BTsupprimbm.Text = "&Supprimer"
        Me.BTsupprimbm.UseVisualStyleBackColor = False
        '
        'BTnouvbm
        '
        Me.BTnouvbm.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BTnouvbm.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTnouvbm.FlatAppearance.BorderSize = 0
        Me.BTnouvbm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.BTnouvbm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.BTnouvbm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTnouvbm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.BTnouvbm.ForeColor = System.Drawing.Color.White
        Me.BTnouvbm.Location = New System.Drawing.Point(27, 344)
        Me.BTnouvbm.Margin = New System.Windows.Forms.Padding(0)
        Me.BTnouvbm.Name = "BTnouvbm"
        Me.BTnouvbm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTnouvbm.Size = New System.Drawing.Size(100, 24)
        Me.BTnouvbm.TabIndex = 38
        Me.BTnouvbm.Text = "&Nouveau"
        Me.BTnouvbm.UseVisualStyleBackColor = False
        '
        'Text22
        '
        Me.Text22.AcceptsReturn = True
        Me.Text22.BackColor = System.Drawing.Color.OldLace
        Me.Text22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text22.Enabled = False
        Me.Text22.ForeColor = System.Drawing.Color.Black
        Me.Text22.Location = New System.Drawing.Point(433, 301)
        Me.Text22.MaxLength = 0
        Me.Text22.Name = "Text22"
        Me.Text22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text22.Size = New System.Drawing.Size(126, 22)
        Me.Text22.TabIndex = 37
        '
        'Text21
        '
        Me.Text21.AcceptsReturn = True
        Me.Text21.BackColor = System.Drawing.Color.OldLace
        Me.Text21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text21.Enabled = False
        Me.Text21.ForeColor = System.Drawing.Color.Black
        Me.Text21.Location = New System.Drawing.Point(321, 301)
        Me.Text21.MaxLength = 0
        Me.Text21.Name = "Text21"
        Me.Text21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text21.Size = New System.Drawing.Size(106, 22)
        Me.Text21.TabIndex = 36
        '
        'Text20
        '
        Me.Text20.AcceptsReturn = True
        Me.Text20.BackColor = System.Drawing.Color.OldLace
        Me.Text20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text20.Enabled = False
        Me.Text20.ForeColor = System.Drawing.Color.Black
        Me.Text20.Location = New System.Drawing.Point(225, 301)
        Me.Text20.MaxLength = 0
        Me.Text20.Name = "Text20"
        Me.Text20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text20.Size = New System.Drawing.Size(89, 22)
        Me.Text20.TabIndex = 35
        '
        'Text19
        '
        Me.Text19.AcceptsReturn = True
        Me.Text19.BackColor = System.Drawing.Color.Azure
        Me.Text19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text19.Enabled = False
        Me.Text19.ForeColor = System.Drawing.Color.Black
        Me.Text19.Location = New System.Drawing.Point(225, 221)
        Me.Text19.MaxLength = 0
        Me.Text19.Name = "Text19"
        Me.Text19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text19.Size = New System.Drawing.Size(231, 22)
        Me.Text19.TabIndex = 34
        '
        'Text17
        '
        Me.Text17.AcceptsReturn = True
        Me.Text17.BackColor = System.Drawing.Color.Azure
        Me.Text17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text17.Enabled = False
        Me.Text17.ForeColor = System.Drawing.Color.Black
        Me.Text17.Location = New System.Drawing.Point(225, 111)
        Me.Text17.MaxLength = 0
        Me.Text17.Name = "Text17"
        Me.Text17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text17.Size = New System.Drawing.Size(231, 22)
        Me.Text17.TabIndex = 33
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.Color.Azure
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.ForeColor = System.Drawing.Color.Black
        Me.List1.ItemHeight = 16
        Me.List1.Location = New System.Drawing.Point(27, 31)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(180, 292)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 32
        '
        'Text16
        '
        Me.Text16.AcceptsReturn = True
        Me.Text16.BackColor = System.Drawing.Color.Azure
        Me.Text16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text16.Enabled = False
        Me.Text16.ForeColor = System.Drawing.Color.Black
        Me.Text16.Location = New System.Drawing.Point(225, 59)
        Me.Text16.MaxLength = 0
        Me.Text16.Name = "Text16"
        Me.Text16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text16.Size = New System.Drawing.Size(81, 22)
        Me.Text16.TabIndex = 31
        '
        '_Label12_5
        '
        Me._Label12_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label12_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_5, CType(5, Short))
        Me._Label12_5.Location = New System.Drawing.Point(225, 278)
        Me._Label12_5.Name = "_Label12_5"
        Me._Label12_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_5.Size = New System.Drawing.Size(371, 22)
        Me._Label12_5.TabIndex = 49
        Me._Label12_5.Text = "Code banque         Code guichet              N° de Compte                  Cle "
        '
        '_Label12_0
        '
        Me._Label12_0.BackColor = System.Drawing.Color.Transparent
        Me._Label12_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.SetIndex(Me._Label12_0, CType(0, Short))
        Me._Label12_0.Location = New System.Drawing.Point(222, 41)
        Me._Label12_0.Name = "_Label12_0"
        Me._Label12_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_0.Size = New System.Drawing.Size(124, 15)
        Me._Label12_0.TabIndex = 48
        Me._Label12_0.Text = "N° Compte Comptable "
        '
        '_Label12_4
        '
        Me._Label12_4.BackColor = System.Drawing.Color.Transparent
        Me._Label12_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.SetIndex(Me._Label12_4, CType(4, Short))
        Me._Label12_4.Location = New System.Drawing.Point(222, 94)
        Me._Label12_4.Name = "_Label12_4"
        Me._Label12_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_4.Size = New System.Drawing.Size(124, 15)
        Me._Label12_4.TabIndex = 47
        Me._Label12_4.Text = "Nom du titulaire"
        '
        '_Label12_6
        '
        Me._Label12_6.BackColor = System.Drawing.Color.Transparent
        Me._Label12_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.SetIndex(Me._Label12_6, CType(6, Short))
        Me._Label12_6.Location = New System.Drawing.Point(222, 151)
        Me._Label12_6.Name = "_Label12_6"
        Me._Label12_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_6.Size = New System.Drawing.Size(124, 15)
        Me._Label12_6.TabIndex = 46
        Me._Label12_6.Text = "Nom de la banque"
        '
        '_Label12_7
        '
        Me._Label12_7.BackColor = System.Drawing.Color.Transparent
        Me._Label12_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.SetIndex(Me._Label12_7, CType(7, Short))
        Me._Label12_7.Location = New System.Drawing.Point(222, 204)
        Me._Label12_7.Name = "_Label12_7"
        Me._Label12_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_7.Size = New System.Drawing.Size(124, 15)
        Me._Label12_7.TabIndex = 45
        Me._Label12_7.Text = "Domiciliation"
        '
        '_SSTab3_TabPage4
        '
        Me._SSTab3_TabPage4.BackColor = System.Drawing.Color.White
        Me._SSTab3_TabPage4.Controls.Add(Me.List2)
        Me._SSTab3_TabPage4.Controls.Add(Me.Text33)
        Me._SSTab3_TabPage4.Controls.Add(Me.Text32)
        Me._SSTab3_TabPage4.Controls.Add(Me.btn)
        Me._SSTab3_TabPage4.Controls.Add(Me.bts)
        Me._SSTab3_TabPage4.Controls.Add(Me.bte)
        Me._SSTab3_TabPage4.Controls.Add(Me.bta)
        Me._SSTab3_TabPage4.Controls.Add(Me.btm)
        Me._SSTab3_TabPage4.Controls.Add(Me._Label12_19)
        Me._SSTab3_TabPage4.Controls.Add(Me._Label12_3)
        Me._SSTab3_TabPage4.ImageIndex = 5
        Me._SSTab3_TabPage4.Location = New System.Drawing.Point(4, 29)
        Me._SSTab3_TabPage4.Name = "_SSTab3_TabPage4"
        Me._SSTab3_TabPage4.Size = New System.Drawing.Size(635, 405)
        Me._SSTab3_TabPage4.TabIndex = 4
        Me._SSTab3_TabPage4.Text = "Appareil"
        '
        'List2
        '
        Me.List2.BackColor = System.Drawing.Color.Azure
        Me.List2.Cursor = System.Windows.Forms.Cursors.Default
        Me.List2.ForeColor = System.Drawing.Color.Black
        Me.List2.ItemHeight = 16
        Me.List2.Location = New System.Drawing.Point(27, 31)
        Me.List2.Name = "List2"
        Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List2.Size = New System.Drawing.Size(270, 292)
        Me.List2.Sorted = True
        Me.List2.TabIndex = 28
        '
        'Text33
        '
        Me.Text33.AcceptsReturn = True
        Me.Text33.BackColor = System.Drawing.Color.Azure
        Me.Text33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text33.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text33.Enabled = False
        Me.Text33.ForeColor = System.Drawing.Color.Black
        Me.Text33.Location = New System.Drawing.Point(330, 144)
        Me.Text33.MaxLength = 0
        Me.Text33.Name = "Text33"
        Me.Text33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text33.Size = New System.Drawing.Size(267, 22)
        Me.Text33.TabIndex = 27
        '
        'Text32
        '
        Me.Text32.AcceptsReturn = True
        Me.Text32.BackColor = System.Drawing.Color.Azure
        Me.Text32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text32.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text32.Enabled = False
        Me.Text32.ForeColor = System.Drawing.Color.Black
        Me.Text32.Location = New System.Drawing.Point(330, 58)
        Me.Text32.MaxLength = 0
        Me.Text32.Name = "Text32"
        Me.Text32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text32.Size = New System.Drawing.Size(267, 22)
        Me.Text32.TabIndex = 26
        '
        'btn
        '
        Me.btn.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btn.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn.FlatAppearance.BorderSize = 0
        Me.btn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn.ForeColor = System.Drawing.Color.White
        Me.btn.Location = New System.Drawing.Point(27, 344)
        Me.btn.Margin = New System.Windows.Forms.Padding(0)
        Me.btn.Name = "btn"
        Me.btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn.Size = New System.Drawing.Size(100, 24)
        Me.btn.TabIndex = 25
        Me.btn.Text = "&Nouveau"
        Me.btn.UseVisualStyleBackColor = False
        '
        'bts
        '
        Me.bts.BackColor = System.Drawing.Color.CornflowerBlue
        Me.bts.Cursor = System.Windows.Forms.Cursors.Default
        Me.bts.FlatAppearance.BorderSize = 0
        Me.bts.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.bts.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.bts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bts.ForeColor = System.Drawing.Color.White
        Me.bts.Location = New System.Drawing.Point(263, 344)
        Me.bts.Margin = New System.Windows.Forms.Padding(0)
        Me.bts.Name = "bts"
        Me.bts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bts.Size = New System.Drawing.Size(100, 24)
        Me.bts.TabIndex = 24
        Me.bts.Text = "&Supprimer"
        Me.bts.UseVisualStyleBackColor = False
        '
        'bte
        '
        Me.bte.BackColor = System.Drawing.Color.CornflowerBlue
        Me.bte.Cursor = System.Windows.Forms.Cursors.Default
        Me.bte.FlatAppearance.BorderSize = 0
        Me.bte.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.bte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.bte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bte.ForeColor = System.Drawing.Color.White
        Me.bte.Location = New System.Drawing.Point(381, 344)
        Me.bte.Margin = New System.Windows.Forms.Padding(0)
        Me.bte.Name = "bte"
        Me.bte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bte.Size = New System.Drawing.Size(100, 24)
        Me.bte.TabIndex = 23
        Me.bte.Text = "Enre&gistrer"
        Me.bte.UseVisualStyleBackColor = False
        '
        'bta
        '
        Me.bta.BackColor = System.Drawing.Color.CornflowerBlue
        Me.bta.Cursor = System.Windows.Forms.Cursors.Default
        Me.bta.FlatAppearance.BorderSize = 0
        Me.bta.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.bta.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.bta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bta.ForeColor = System.Drawing.Color.White
        Me.bta.Location = New System.Drawing.Point(499, 344)
        Me.bta.Margin = New System.Windows.Forms.Padding(0)
        Me.bta.Name = "bta"
        Me.bta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bta.Size = New System.Drawing.Size(100, 24)
        Me.bta.TabIndex = 22
        Me.bta.Text = "An&nuler"
        Me.bta.UseVisualStyleBackColor = False
        '
        'btm
        '
        Me.btm.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btm.Cursor = System.Windows.Forms.Cursors.Default
        Me.btm.FlatAppearance.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btm.FlatAppearance.BorderSize = 0
        Me.btm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.btm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.btm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btm.ForeColor = System.Drawing.Color.White
        Me.btm.Location = New System.Drawing.Point(145, 344)
        Me.btm.Margin = New System.Windows.Forms.Padding(0)
        Me.btm.Name = "btm"
        Me.btm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btm.Size = New System.Drawing.Size(100, 24)
        Me.btm.TabIndex = 21
        Me.btm.Text = "Modi&fier"
        Me.btm.UseVisualStyleBackColor = False
        '
        '_Label12_19
        '
        Me._Label12_19.AutoSize = True
        Me._Label12_19.BackColor = System.Drawing.Color.Transparent
        Me._Label12_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.SetIndex(Me._Label12_19, CType(19, Short))
        Me._Label12_19.Location = New System.Drawing.Point(327, 31)
        Me._Label12_19.Name = "_Label12_19"
        Me._Label12_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_19.Size = New System.Drawing.Size(93, 16)
        Me._Label12_19.TabIndex = 30
        Me._Label12_19.Text = "Nom appareil "
        '
        '_Label12_3
        '
        Me._Label12_3.AutoSize = True
        Me._Label12_3.BackColor = System.Drawing.Color.Transparent
        Me._Label12_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.SetIndex(Me._Label12_3, CType(3, Short))
        Me._Label12_3.Location = New System.Drawing.Point(327, 116)
        Me._Label12_3.Name = "_Label12_3"
        Me._Label12_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_3.Size = New System.Drawing.Size(93, 16)
        Me._Label12_3.TabIndex = 29
        Me._Label12_3.Text = "N° d'agrément"
        '
        '_SSTab3_TabPage5
        '
        Me._SSTab3_TabPage5.BackColor = System.Drawing.Color.White
        Me._SSTab3_TabPage5.Controls.Add(Me.ComboZoom)
        Me._SSTab3_TabPage5.Controls.Add(Me.Label7)
        Me._SSTab3_TabPage5.Controls.Add(Me.Checkpaysage)
        Me._SSTab3_TabPage5.Controls.Add(Me.Checkprintetat)
        Me._SSTab3_TabPage5.ImageIndex = 4
        Me._SSTab3_TabPage5.Location = New System.Drawing.Point(4, 29)
        Me._SSTab3_TabPage5.Name = "_SSTab3_TabPage5"
        Me._SSTab3_TabPage5.Size = New System.Drawing.Size(635, 405)
        Me._SSTab3_TabPage5.TabIndex = 5
        Me._SSTab3_TabPage5.Text = "Etats"
        '
        'ComboZoom
        '
        Me.ComboZoom.AutoCompleteCustomSource.AddRange(New String() {"500%", "200%", "150%", "100%", "75%", "50%", "25%", "10%"})
        Me.ComboZoom.CausesValidation = False
        Me.ComboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboZoom.FormattingEnabled = True
        Me.ComboZoom.Items.AddRange(New Object() {"500%", "200%", "150%", "100%", "75%", "50%", "25%", "10%"})
        Me.ComboZoom.Location = New System.Drawing.Point(42, 133)
        Me.ComboZoom.Name = "ComboZoom"
        Me.ComboZoom.Size = New System.Drawing.Size(73, 24)
        Me.ComboZoom.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(121, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(159, 16)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Zoom de prévisualisation"
        '
        'Checkpaysage
        '
        Me.Checkpaysage.BackColor = System.Drawing.Color.Transparent
        Me.Checkpaysage.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkpaysage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Checkpaysage.Location = New System.Drawing.Point(42, 87)
        Me.Checkpaysage.Name = "Checkpaysage"
        Me.Checkpaysage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkpaysage.Size = New System.Drawing.Size(426, 21)
        Me.Checkpaysage.TabIndex = 21
        Me.Checkpaysage.Text = "Impression format paysage (Police plus grande)"
        Me.Checkpaysage.UseVisualStyleBackColor = False
        '
        'Checkprintetat
        '
        Me.Checkprintetat.BackColor = System.Drawing.Color.Transparent
        Me.Checkprintetat.Checked = True
        Me.Checkprintetat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Checkprintetat.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkprintetat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Checkprintetat.Location = New System.Drawing.Point(42, 46)
        Me.Checkprintetat.Name = "Checkprintetat"
        Me.Checkprintetat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkprintetat.Size = New System.Drawing.Size(426, 21)
        Me.Checkprintetat.TabIndex = 20
        Me.Checkprintetat.Text = "Impression sur imprimante définie par défaut"
        Me.Checkprintetat.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "F-param.bmp")
        Me.ImageList1.Images.SetKeyName(1, "fse.gif")
        Me.ImageList1.Images.SetKeyName(2, "devise_16-16.bmp")
        Me.ImageList1.Images.SetKeyName(3, "bank_16-16.bmp")
        Me.ImageList1.Images.SetKeyName(4, "hand_16_t.gif")
        Me.ImageList1.Images.SetKeyName(5, "128.ico")
        '
        'formparamCompta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(644, 473)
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
        Me.Location = New System.Drawing.Point(593, 109)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formparamCompta"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration Comptabilisation"
        Me.TopMost = True
        Me.panelpathcompta.ResumeLayout(False)
        Me.panelpathcompta.PerformLayout()
        Me.panelccam.ResumeLayout(False)
        Me.panelccam.PerformLayout()
        Me._picOptions_3.ResumeLayout(False)
        Me._picOptions_2.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me.SSTab3.ResumeLayout(False)
        Me._SSTab3_TabPage0.ResumeLayout(False)
        Me._SSTab3_TabPage0.PerformLayout()
        Me._SSTab3_TabPage1.ResumeLayout(False)
        Me._SSTab3_TabPage1.PerformLayout()
        Me._SSTab3_TabPage2.ResumeLayout(False)
        Me._SSTab3_TabPage2.PerformLayout()
        Me._SSTab3_TabPage3.ResumeLayout(False)
        Me._SSTab3_TabPage3.PerformLayout()
        Me._SSTab3_TabPage4.ResumeLayout(False)
        Me._SSTab3_TabPage4.PerformLayout()
        Me._SSTab3_TabPage5.ResumeLayout(False)
        Me._SSTab3_TabPage5.PerformLayout()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionfse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
