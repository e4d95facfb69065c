Partial Class Form2
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeMiseEnPageMedtraitDMP()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(3, 164)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(334, 20)
        Me.Label69.TabIndex = 2
        Me.Label69.Text = "Plan de Soins"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvStatutFonctionel
        '
        Me.dgvStatutFonctionel.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvStatutFonctionel.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvStatutFonctionel.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvStatutFonctionel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatutFonctionel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDate, Me.ColLibelle, Me.ColValeur, Me.ColCommentaire})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStatutFonctionel.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvStatutFonctionel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvStatutFonctionel.Location = New System.Drawing.Point(3, 23)
        Me.dgvStatutFonctionel.Name = "dgvStatutFonctionel"
        Me.dgvStatutFonctionel.Size = New System.Drawing.Size(334, 56)
        Me.dgvStatutFonctionel.TabIndex = 3
        '
        'ColDate
        '
        Me.ColDate.HeaderText = "Date"
        Me.ColDate.Name = "ColDate"
        '
        'ColLibelle
        '
        Me.ColLibelle.HeaderText = "Libelle"
        Me.ColLibelle.Name = "ColLibelle"
        '
        'ColValeur
        '
        Me.ColValeur.HeaderText = "Valeur"
        Me.ColValeur.Name = "ColValeur"
        '
        'ColCommentaire
        '
        Me.ColCommentaire.HeaderText = ""
        Me.ColCommentaire.Name = "ColCommentaire"
        '
        'dgvDirectivesAnticipees
        '
        Me.dgvDirectivesAnticipees.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDirectivesAnticipees.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvDirectivesAnticipees.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvDirectivesAnticipees.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDirectivesAnticipees.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDate2, Me.ColLibelle2, Me.ColValeur2, Me.ColCommentaire2})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDirectivesAnticipees.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDirectivesAnticipees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDirectivesAnticipees.Location = New System.Drawing.Point(3, 105)
        Me.dgvDirectivesAnticipees.Name = "dgvDirectivesAnticipees"
        Me.dgvDirectivesAnticipees.Size = New System.Drawing.Size(334, 56)
        Me.dgvDirectivesAnticipees.TabIndex = 4
        '
        'ColDate2
        '
        Me.ColDate2.HeaderText = "Date"
        Me.ColDate2.Name = "ColDate2"
        '
        'ColLibelle2
        '
        Me.ColLibelle2.HeaderText = "Libelle"
        Me.ColLibelle2.Name = "ColLibelle2"
        '
        'ColValeur2
        '
        Me.ColValeur2.HeaderText = "Valeur"
        Me.ColValeur2.Name = "ColValeur2"
        '
        'ColCommentaire2
        '
        Me.ColCommentaire2.HeaderText = ""
        Me.ColCommentaire2.Name = "ColCommentaire2"
        '
        'SSCommand1
        '
        Me.SSCommand1.AutoSize = True
        Me.SSCommand1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCommand1.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand1.FlatAppearance.BorderSize = 0
        Me.SSCommand1.ForeColor = System.Drawing.Color.Black
        Me.SSCommand1.Location = New System.Drawing.Point(0, 0)
        Me.SSCommand1.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(24, 23)
        Me.SSCommand1.TabIndex = 28
        Me.SSCommand1.Text = "&C"
        Me.SSCommand1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.SSCommand1.UseVisualStyleBackColor = False
        '
        'Combomedtrait
        '
        Me.Combomedtrait.BackColor = System.Drawing.SystemColors.Info
        Me.Combomedtrait.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combomedtrait.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combomedtrait.IntegralHeight = False
        Me.Combomedtrait.Location = New System.Drawing.Point(333, 1)
        Me.Combomedtrait.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Combomedtrait.Name = "Combomedtrait"
        Me.Combomedtrait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combomedtrait.Size = New System.Drawing.Size(18, 21)
        Me.Combomedtrait.TabIndex = 30
        '
        'Check3D1
        '
        Me.Check3D1.AutoSize = True
        Me.Check3D1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TLP0_2_1.SetColumnSpan(Me.Check3D1, 5)
        Me.Check3D1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Check3D1.ForeColor = System.Drawing.Color.Navy
        Me.Check3D1.Location = New System.Drawing.Point(260, 251)
        Me.Check3D1.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.Check3D1.Name = "Check3D1"
        Me.Check3D1.Size = New System.Drawing.Size(92, 22)
        Me.Check3D1.TabIndex = 27
        Me.Check3D1.Text = " Option1"
        Me.Check3D1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check3D1.Visible = False
        '
        'telp
        '
        Me.telp.AcceptsReturn = True
        Me.telp.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0_2_1.SetColumnSpan(Me.telp, 5)
        Me.telp.Dock = System.Windows.Forms.DockStyle.Top
        Me.telp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.telp.Location = New System.Drawing.Point(243, 137)
        Me.telp.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.telp.MaxLength = 0
        Me.telp.Name = "telp"
        Me.telp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.telp.Size = New System.Drawing.Size(89, 20)
        Me.telp.TabIndex = 14
        '
        'Combo4
        '
        Me.Combo4.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0_2_1.SetColumnSpan(Me.Combo4, 4)
        Me.Combo4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo4.ItemHeight = 13
        Me.Combo4.Location = New System.Drawing.Point(288, 229)
        Me.Combo4.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo4.Size = New System.Drawing.Size(64, 21)
        Me.Combo4.Sorted = True
        Me.Combo4.TabIndex = 25
        '
        'Panel3D1
        '
        Me.Panel3D1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3D1.BackColor = System.Drawing.Color.Red
        Me.Panel3D1.Controls.Add(Me.Label22)
        Me.Panel3D1.Controls.Add(Me.Label5)
        Me.Panel3D1.Controls.Add(Me._Label9_0)
        Me.Panel3D1.Controls.Add(Me.Label11)
        Me.Panel3D1.Controls.Add(Me.picture2)
        Me.Panel3D1.Controls.Add(Me.Label10)
        Me.Panel3D1.Controls.Add(Me.Label23)
        Me.Panel3D1.Location = New System.Drawing.Point(18, 825)
        Me.Panel3D1.Name = "Panel3D1"
        Me.Panel3D1.Size = New System.Drawing.Size(512, 207)
        Me.Panel3D1.TabIndex = 264
        Me.Panel3D1.Visible = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Info
        Me.Label22.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(98, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(409, 42)
        Me.Label22.TabIndex = 265
        Me.Label22.Text = " Attention vous n'êtes pas en mode Archive"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(102, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(405, 27)
        Me.Label5.TabIndex = 269
        Me.Label5.Text = "ffffff"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label9_0
        '
        Me._Label9_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Label9_0.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label9_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label9_0.Location = New System.Drawing.Point(6, 166)
        Me._Label9_0.Name = "_Label9_0"
        Me._Label9_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_0.Size = New System.Drawing.Size(501, 35)
        Me._Label9_0.TabIndex = 268
        Me._Label9_0.Text = "Veuillez patienter S.V.P. ..."
        Me._Label9_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(101, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(406, 24)
        Me.Label11.TabIndex = 266
        Me.Label11.Text = "demandé ."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picture2
        '
        Me.picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picture2.Image = CType(resources.GetObject("picture2.Image"), System.Drawing.Image)
        Me.picture2.Location = New System.Drawing.Point(6, 6)
        Me.picture2.Name = "picture2"
        Me.picture2.Size = New System.Drawing.Size(92, 161)
        Me.picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picture2.TabIndex = 270
        Me.picture2.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(101, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(394, 40)
        Me.Label10.TabIndex = 267
        Me.Label10.Text = "Suppression définitive du dossier de "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(6, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(501, 195)
        Me.Label23.TabIndex = 273
        '
        'SSCheck4
        '
        Me.SSCheck4.AutoSize = True
        Me.SSCheck4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SSCheck4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck4.ForeColor = System.Drawing.Color.Navy
        Me.SSCheck4.Location = New System.Drawing.Point(105, 0)
        Me.SSCheck4.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.SSCheck4.Name = "SSCheck4"
        Me.SSCheck4.Size = New System.Drawing.Size(247, 21)
        Me.SSCheck4.TabIndex = 32
        Me.SSCheck4.Text = "Convention médecin traitant"
        Me.SSCheck4.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.SSCheck4.Visible = False
        '
        'PictureRisize
        '
        Me.PictureRisize.BackColor = System.Drawing.Color.SeaGreen
        Me.PictureRisize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureRisize.Location = New System.Drawing.Point(1413, 639)
        Me.PictureRisize.Name = "PictureRisize"
        Me.PictureRisize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureRisize.Size = New System.Drawing.Size(27, 24)
        Me.PictureRisize.TabIndex = 303
        Me.PictureRisize.TabStop = False
        Me.PictureRisize.Visible = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.TLP0_2_1.SetColumnSpan(Me.ListView1, 11)
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip_medtrait
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 296)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(350, 42)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 31
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip_medtrait
        '
        Me.ContextMenuStrip_medtrait.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_medtrait.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_modifier, Me.ToolStrip_supprimer, Me.ToolStripSeparator1, Me.ToolStrip_couleur, Me.ToolStrip_medtrait})
        Me.ContextMenuStrip_medtrait.Name = "ContextMenuStrip_medtrait"
        Me.ContextMenuStrip_medtrait.Size = New System.Drawing.Size(166, 114)
        '
        'ToolStrip_modifier
        '
        Me.ToolStrip_modifier.Image = CType(resources.GetObject("ToolStrip_modifier.Image"), System.Drawing.Image)
        Me.ToolStrip_modifier.Name = "ToolStrip_modifier"
        Me.ToolStrip_modifier.Size = New System.Drawing.Size(165, 26)
        Me.ToolStrip_modifier.Text = "Modifier"
        '
        'ToolStrip_supprimer
        '
        Me.ToolStrip_supprimer.Image = CType(resources.GetObject("ToolStrip_supprimer.Image"), System.Drawing.Image)
        Me.ToolStrip_supprimer.Name = "ToolStrip_supprimer"
        Me.ToolStrip_supprimer.Size = New System.Drawing.Size(165, 26)
        Me.ToolStrip_supprimer.Text = "Supprimer"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(162, 6)
        '
        'ToolStrip_couleur
        '
        Me.ToolStrip_couleur.Image = CType(resources.GetObject("ToolStrip_couleur.Image"), System.Drawing.Image)
        Me.ToolStrip_couleur.Name = "ToolStrip_couleur"
        Me.ToolStrip_couleur.Size = New System.Drawing.Size(165, 26)
        Me.ToolStrip_couleur.Text = "Couleur..."
        '
        'ToolStrip_medtrait
        '
        Me.ToolStrip_medtrait.Image = CType(resources.GetObject("ToolStrip_medtrait.Image"), System.Drawing.Image)
        Me.ToolStrip_medtrait.Name = "ToolStrip_medtrait"
        Me.ToolStrip_medtrait.Size = New System.Drawing.Size(165, 26)
        Me.ToolStrip_medtrait.Text = "Médecin traitant"
        '
        'SSCheck_trans
        '
        Me.SSCheck_trans.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.SSCheck_trans.AutoSize = True
        Me.SSCheck_trans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck_trans.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.SSCheck_trans.Image = CType(resources.GetObject("SSCheck_trans.Image"), System.Drawing.Image)
        Me.SSCheck_trans.Location = New System.Drawing.Point(2, 1)
        Me.SSCheck_trans.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.SSCheck_trans.Name = "SSCheck_trans"
        Me.SSCheck_trans.Size = New System.Drawing.Size(70, 24)
        Me.SSCheck_trans.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.SSCheck_trans, "Autorisation de transmettre le dossier médical.")
        '
        'Label_deces
        '
        Me.Label_deces.AutoEllipsis = True
        Me.Label_deces.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_deces.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_deces.ForeColor = System.Drawing.Color.White
        Me.Label_deces.Location = New System.Drawing.Point(128, 0)
        Me.Label_deces.Margin = New System.Windows.Forms.Padding(1, 0, 0, 2)
        Me.Label_deces.Name = "Label_deces"
        Me.Label_deces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_deces.Size = New System.Drawing.Size(57, 21)
        Me.Label_deces.TabIndex = 230
        Me.Label_deces.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_deces.Visible = False
        '
        'Labelcoche
        '
        Me.Labelcoche.AutoSize = True
        Me.Labelcoche.BackColor = System.Drawing.Color.Transparent
        Me.Labelcoche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Labelcoche.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelcoche.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Labelcoche.Location = New System.Drawing.Point(276, 1)
        Me.Labelcoche.Margin = New System.Windows.Forms.Padding(0)
        Me.Labelcoche.Name = "Labelcoche"
        Me.Labelcoche.Size = New System.Drawing.Size(77, 28)
        Me.Labelcoche.TabIndex = 0
        Me.Labelcoche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labelcoche.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoEllipsis = True
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label20.Location = New System.Drawing.Point(71, 0)
        Me.Label20.Margin = New System.Windows.Forms.Padding(1, 0, 0, 2)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(56, 21)
        Me.Label20.TabIndex = 224
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 229)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(72, 22)
        Me.Label1.TabIndex = 223
        Me.Label1.Text = "Sexe"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_SSPanel3_15
        '
        Me._SSPanel3_15.AutoEllipsis = True
        Me._SSPanel3_15.AutoSize = True
        Me._SSPanel3_15.BackColor = System.Drawing.Color.Transparent
        Me.TLP0_2_1.SetColumnSpan(Me._SSPanel3_15, 2)
        Me._SSPanel3_15.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_15.Location = New System.Drawing.Point(260, 1)
        Me._SSPanel3_15.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_15.MinimumSize = New System.Drawing.Size(40, 0)
        Me._SSPanel3_15.Name = "_SSPanel3_15"
        Me._SSPanel3_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_15.Size = New System.Drawing.Size(40, 24)
        Me._SSPanel3_15.TabIndex = 218
        Me._SSPanel3_15.Text = "Créé le"
        Me._SSPanel3_15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._SSPanel3_15, "Créé le ")
        '
        '_SSPanel3_13
        '
        Me._SSPanel3_13.AutoEllipsis = True
        Me._SSPanel3_13.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_13.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_13.Location = New System.Drawing.Point(0, 0)
        Me._SSPanel3_13.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_13.Name = "_SSPanel3_13"
        Me._SSPanel3_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_13.Size = New System.Drawing.Size(105, 21)
        Me._SSPanel3_13.TabIndex = 217
        Me._SSPanel3_13.Text = "Commentaires"
        Me._SSPanel3_13.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_SSPanel3_11
        '
        Me._SSPanel3_11.AutoEllipsis = True
        Me._SSPanel3_11.AutoSize = True
        Me._SSPanel3_11.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_11.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_11.Location = New System.Drawing.Point(0, 251)
        Me._SSPanel3_11.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_11.Name = "_SSPanel3_11"
        Me._SSPanel3_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_11.Size = New System.Drawing.Size(72, 22)
        Me._SSPanel3_11.TabIndex = 215
        Me._SSPanel3_11.Text = "N°.SS"
        Me._SSPanel3_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._SSPanel3_11, "Numéro de sécurité sociale")
        '
        '_SSPanel3_10
        '
        Me._SSPanel3_10.AutoEllipsis = True
        Me._SSPanel3_10.AutoSize = True
        Me._SSPanel3_10.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_10.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_10.Location = New System.Drawing.Point(260, 229)
        Me._SSPanel3_10.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_10.Name = "_SSPanel3_10"
        Me._SSPanel3_10.Size = New System.Drawing.Size(28, 22)
        Me._SSPanel3_10.TabIndex = 214
        Me._SSPanel3_10.Text = "Titre"
        Me._SSPanel3_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_SSPanel3_9
        '
        Me._SSPanel3_9.AutoEllipsis = True
        Me._SSPanel3_9.AutoSize = True
        Me._SSPanel3_9.BackColor = System.Drawing.Color.Transparent
        Me.TLP0_2_1.SetColumnSpan(Me._SSPanel3_9, 2)
        Me._SSPanel3_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_9.Location = New System.Drawing.Point(0, 207)
        Me._SSPanel3_9.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_9.Name = "_SSPanel3_9"
        Me._SSPanel3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_9.Size = New System.Drawing.Size(147, 22)
        Me._SSPanel3_9.TabIndex = 213
        Me._SSPanel3_9.Text = "Lieu de naissance"
        Me._SSPanel3_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_SSPanel3_7
        '
        Me._SSPanel3_7.AutoEllipsis = True
        Me._SSPanel3_7.BackColor = System.Drawing.Color.Transparent
        Me.TLP0_2_1.SetColumnSpan(Me._SSPanel3_7, 2)
        Me._SSPanel3_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_7.Location = New System.Drawing.Point(0, 159)
        Me._SSPanel3_7.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_7.Name = "_SSPanel3_7"
        Me._SSPanel3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_7.Size = New System.Drawing.Size(147, 21)
        Me._SSPanel3_7.TabIndex = 211
        Me._SSPanel3_7.Text = "Profession"
        Me._SSPanel3_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_SSPanel3_3
        '
        Me._SSPanel3_3.AutoEllipsis = True
        Me._SSPanel3_3.AutoSize = True
        Me._SSPanel3_3.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_3.Location = New System.Drawing.Point(0, 91)
        Me._SSPanel3_3.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_3.Name = "_SSPanel3_3"
        Me._SSPanel3_3.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me._SSPanel3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_3.Size = New System.Drawing.Size(72, 21)
        Me._SSPanel3_3.TabIndex = 4
        Me._SSPanel3_3.Text = "Adresse"
        Me._SSPanel3_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_SSPanel3_2
        '
        Me._SSPanel3_2.AutoEllipsis = True
        Me._SSPanel3_2.AutoSize = True
        Me._SSPanel3_2.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_2.Location = New System.Drawing.Point(0, 67)
        Me._SSPanel3_2.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_2.Name = "_SSPanel3_2"
        Me._SSPanel3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_2.Size = New System.Drawing.Size(72, 24)
        Me._SSPanel3_2.TabIndex = 206
        Me._SSPanel3_2.Tag = ""
        Me._SSPanel3_2.Text = "Prénom (Pr.1)"
        Me._SSPanel3_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._SSPanel3_2, "Premier Prénom")
        '
        '_SSPanel3_1
        '
        Me._SSPanel3_1.AutoEllipsis = True
        Me._SSPanel3_1.AutoSize = True
        Me._SSPanel3_1.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_1.Location = New System.Drawing.Point(0, 25)
        Me._SSPanel3_1.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_1.Name = "_SSPanel3_1"
        Me._SSPanel3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_1.Size = New System.Drawing.Size(72, 22)
        Me._SSPanel3_1.TabIndex = 205
        Me._SSPanel3_1.Text = "Nom utilisé"
        Me._SSPanel3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._SSPanel3_1, "Nom utilisé")
        '
        'Label15
        '
        Me.Label15.AutoEllipsis = True
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(106, 2)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(170, 24)
        Me.Label15.TabIndex = 111
        Me.Label15.Text = "Fiche descriptive"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1
        '
        'SSCommand5
        '
        Me.SSCommand5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCommand5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SSCommand5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand5.FlatAppearance.BorderSize = 0
        Me.SSCommand5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SSCommand5.ForeColor = System.Drawing.Color.Black
        Me.SSCommand5.Location = New System.Drawing.Point(332, 180)
        Me.SSCommand5.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.SSCommand5.MinimumSize = New System.Drawing.Size(19, 24)
        Me.SSCommand5.Name = "SSCommand5"
        Me.SSCommand5.Size = New System.Drawing.Size(21, 26)
        Me.SSCommand5.TabIndex = 19
        Me.SSCommand5.Text = "D"
        Me.ToolTip1.SetToolTip(Me.SSCommand5, "Date de déces")
        Me.SSCommand5.UseVisualStyleBackColor = False
        '
        'SSCommand6
        '
        Me.SSCommand6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCommand6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SSCommand6.ContextMenuStrip = Me.ContextMenuStrip_objet
        Me.SSCommand6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand6.FlatAppearance.BorderSize = 2
        Me.SSCommand6.ForeColor = System.Drawing.Color.Black
        Me.SSCommand6.Location = New System.Drawing.Point(332, 136)
        Me.SSCommand6.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand6.Name = "SSCommand6"
        Me.SSCommand6.Size = New System.Drawing.Size(21, 23)
        Me.SSCommand6.TabIndex = 15
        Me.SSCommand6.Text = "@"
        Me.ToolTip1.SetToolTip(Me.SSCommand6, "Adresses mail")
        Me.SSCommand6.UseVisualStyleBackColor = False
        '
        'SSCommandplus
        '
        Me.SSCommandplus.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCommandplus.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SSCommandplus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommandplus.ForeColor = System.Drawing.Color.Black
        Me.SSCommandplus.Location = New System.Drawing.Point(332, 112)
        Me.SSCommandplus.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommandplus.MinimumSize = New System.Drawing.Size(19, 24)
        Me.SSCommandplus.Name = "SSCommandplus"
        Me.SSCommandplus.Size = New System.Drawing.Size(21, 24)
        Me.SSCommandplus.TabIndex = 12
        Me.SSCommandplus.Text = "+..."
        Me.ToolTip1.SetToolTip(Me.SSCommandplus, "Pays...")
        Me.SSCommandplus.UseVisualStyleBackColor = False
        '
        'Button_Nom
        '
        Me.Button_Nom.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Nom.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button_Nom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Nom.ForeColor = System.Drawing.Color.Black
        Me.Button_Nom.Location = New System.Drawing.Point(332, 67)
        Me.Button_Nom.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_Nom.MinimumSize = New System.Drawing.Size(19, 24)
        Me.Button_Nom.Name = "Button_Nom"
        Me.Button_Nom.Size = New System.Drawing.Size(21, 24)
        Me.Button_Nom.TabIndex = 8
        Me.Button_Nom.Text = "+..."
        Me.ToolTip1.SetToolTip(Me.Button_Nom, "Traits d'identité supplémentaire")
        Me.Button_Nom.UseVisualStyleBackColor = False
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(0, 21)
        Me.Label64.Margin = New System.Windows.Forms.Padding(0)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(114, 21)
        Me.Label64.TabIndex = 1
        Me.Label64.Text = "Matricule INS"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label64, "Identité Nationale de Santé")
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(0, 42)
        Me.Label65.Margin = New System.Windows.Forms.Padding(0)
        Me.Label65.Name = "Label65"
        Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label65.Size = New System.Drawing.Size(114, 21)
        Me.Label65.TabIndex = 2
        Me.Label65.Text = "OID"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label65, "Object IDentifier")
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(0, 63)
        Me.Label67.Margin = New System.Windows.Forms.Padding(0)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(114, 21)
        Me.Label67.TabIndex = 246
        Me.Label67.Text = "Code lieu naissance"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label67, "Code du lieu de naissances (INSEE)")
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(0, 47)
        Me.Label66.Margin = New System.Windows.Forms.Padding(0)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(72, 20)
        Me.Label66.TabIndex = 344
        Me.Label66.Text = "Prénom utilisé"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label66, "Prénom utilisé")
        '
        'recherche_dnaiss
        '
        Me.recherche_dnaiss.AcceptsReturn = True
        Me.recherche_dnaiss.BackColor = System.Drawing.Color.White
        Me.recherche_dnaiss.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.recherche_dnaiss.Dock = System.Windows.Forms.DockStyle.Fill
        Me.recherche_dnaiss.ForeColor = System.Drawing.Color.Black
        Me.recherche_dnaiss.Location = New System.Drawing.Point(186, 2)
        Me.recherche_dnaiss.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.recherche_dnaiss.MaxLength = 0
        Me.recherche_dnaiss.MinimumSize = New System.Drawing.Size(10, 20)
        Me.recherche_dnaiss.Name = "recherche_dnaiss"
        Me.recherche_dnaiss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.recherche_dnaiss.Size = New System.Drawing.Size(70, 20)
        Me.recherche_dnaiss.TabIndex = 343
        Me.ToolTip1.SetToolTip(Me.recherche_dnaiss, "Recherche date de naissance")
        Me.recherche_dnaiss.Visible = False
        '
        'indetermine
        '
        Me.indetermine.AutoSize = True
        Me.indetermine.BackColor = System.Drawing.Color.White
        Me.indetermine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.indetermine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.indetermine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ErrorProvider1.SetIconAlignment(Me.indetermine, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.indetermine.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.indetermine.Location = New System.Drawing.Point(118, 1)
        Me.indetermine.Margin = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.indetermine.Name = "indetermine"
        Me.indetermine.Size = New System.Drawing.Size(69, 17)
        Me.indetermine.TabIndex = 24
        Me.indetermine.TabStop = True
        Me.indetermine.Text = "Indéterminé"
        Me.indetermine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.indetermine, "Indéterminé")
        Me.indetermine.UseVisualStyleBackColor = False
        '
        'New_doc_DMP
        '
        Me.New_doc_DMP.AutoSize = True
        Me.New_doc_DMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.New_doc_DMP.Location = New System.Drawing.Point(103, 1)
        Me.New_doc_DMP.Name = "New_doc_DMP"
        Me.New_doc_DMP.Size = New System.Drawing.Size(1, 28)
        Me.New_doc_DMP.TabIndex = 345
        Me.New_doc_DMP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.New_doc_DMP, "DMP - nouveaux documents")
        '
        'PictureBox_Hourglass_DMP
        '
        Me.PictureBox_Hourglass_DMP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox_Hourglass_DMP.BackColor = System.Drawing.Color.SkyBlue
        Me.PictureBox_Hourglass_DMP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox_Hourglass_DMP.Image = CType(resources.GetObject("PictureBox_Hourglass_DMP.Image"), System.Drawing.Image)
        Me.PictureBox_Hourglass_DMP.Location = New System.Drawing.Point(80, 5)
        Me.PictureBox_Hourglass_DMP.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_Hourglass_DMP.MaximumSize = New System.Drawing.Size(20, 20)
        Me.PictureBox_Hourglass_DMP.Name = "PictureBox_Hourglass_DMP"
        Me.PictureBox_Hourglass_DMP.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox_Hourglass_DMP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Hourglass_DMP.TabIndex = 345
        Me.PictureBox_Hourglass_DMP.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Hourglass_DMP, "Recherche les documents récents")
        Me.PictureBox_Hourglass_DMP.Visible = False
        '
        'PictureBox_DMP
        '
        Me.PictureBox_DMP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox_DMP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox_DMP.Image = My.Resources.Resources.BoutonDMP_nonCree20x20
        Me.PictureBox_DMP.Location = New System.Drawing.Point(20, 5)
        Me.PictureBox_DMP.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_DMP.Name = "PictureBox_DMP"
        Me.PictureBox_DMP.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox_DMP.TabIndex = 344
        Me.PictureBox_DMP.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_DMP, "Autorisations DMP")
        Me.PictureBox_DMP.Visible = False
        '
        'PictureBox_VSMOut
        '
        Me.PictureBox_VSMOut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox_VSMOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox_VSMOut.Image = My.Resources.Resources.VSMEnvoi_mini
        Me.PictureBox_VSMOut.Location = New System.Drawing.Point(60, 5)
        Me.PictureBox_VSMOut.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_VSMOut.Name = "PictureBox_VSMOut"
        Me.PictureBox_VSMOut.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox_VSMOut.TabIndex = 344
        Me.PictureBox_VSMOut.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_VSMOut, "Envoyer le VSM")
        Me.PictureBox_VSMOut.Visible = False
        '
        'PictureBox_VSMIn
        '
        Me.PictureBox_VSMIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox_VSMIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox_VSMIn.Image = My.Resources.Resources.VSMReception_mini
        Me.PictureBox_VSMIn.Location = New System.Drawing.Point(40, 5)
        Me.PictureBox_VSMIn.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_VSMIn.Name = "PictureBox_VSMIn"
        Me.PictureBox_VSMIn.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox_VSMIn.TabIndex = 344
        Me.PictureBox_VSMIn.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_VSMIn, "Intégrer le VSM")
        Me.PictureBox_VSMIn.Visible = False
        '
        'SSPanelmedtrait
        '
        Me.SSPanelmedtrait.AutoSize = True
        Me.SSPanelmedtrait.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSPanelmedtrait.BackColor = System.Drawing.Color.Transparent
        Me.SSPanelmedtrait.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSPanelmedtrait.ForeColor = System.Drawing.Color.Maroon
        Me.SSPanelmedtrait.Location = New System.Drawing.Point(24, 0)
        Me.SSPanelmedtrait.Margin = New System.Windows.Forms.Padding(0)
        Me.SSPanelmedtrait.Name = "SSPanelmedtrait"
        Me.SSPanelmedtrait.Size = New System.Drawing.Size(309, 23)
        Me.SSPanelmedtrait.TabIndex = 29
        Me.SSPanelmedtrait.Text = "Praticiens associés aux soins       Spécialités"
        Me.SSPanelmedtrait.UseVisualStyleBackColor = False
        '
        'DatecreTP
        '
        Me.DatecreTP.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatecreTP.CalendarForeColor = System.Drawing.Color.Black
        Me.DatecreTP.CalendarMonthBackground = System.Drawing.Color.Red
        Me.DatecreTP.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DatecreTP.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DatecreTP.CalendarTrailingForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TLP0_2_1.SetColumnSpan(Me.DatecreTP, 3)
        Me.DatecreTP.CustomFormat = "dd/MM/yyyy"
        Me.DatecreTP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatecreTP.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatecreTP.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.DatecreTP.Location = New System.Drawing.Point(300, 3)
        Me.DatecreTP.Margin = New System.Windows.Forms.Padding(0, 2, 1, 0)
        Me.DatecreTP.Name = "DatecreTP"
        Me.DatecreTP.Size = New System.Drawing.Size(52, 20)
        Me.DatecreTP.TabIndex = 1
        Me.DatecreTP.Value = New Date(2020, 3, 4, 0, 0, 0, 0)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Bt_liens
        '
        Me.Bt_liens.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_liens.BackColor = System.Drawing.Color.Transparent
        Me.Bt_liens.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Bt_liens.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ErrorProvider1.SetIconAlignment(Me.Bt_liens, System.Windows.Forms.ErrorIconAlignment.TopLeft)
        Me.Bt_liens.ImageIndex = 9
        Me.Bt_liens.ImageList = Me.ImageList1
        Me.Bt_liens.Location = New System.Drawing.Point(260, 25)
        Me.Bt_liens.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_liens.Name = "Bt_liens"
        Me.Bt_liens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Bt_liens.Size = New System.Drawing.Size(22, 22)
        Me.Bt_liens.TabIndex = 3
        Me.Bt_liens.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Bt_liens.UseVisualStyleBackColor = False
        '
        'Text0
        '
        Me.Text0.BackColor = System.Drawing.Color.White
        Me.Text0.Location = New System.Drawing.Point(1881, 586)
        Me.Text0.Name = "Text0"
        Me.Text0.Size = New System.Drawing.Size(175, 20)
        Me.Text0.TabIndex = 339
        Me.Text0.Visible = False
        '
        'TLP0
        '
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.ColumnCount = 4
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0.Controls.Add(Me.TLP0_3, 2, 0)
        Me.TLP0.Controls.Add(Me.TLP0_2, 1, 0)
        Me.TLP0.Controls.Add(Me.TLP0_4, 3, 0)
        Me.TLP0.Controls.Add(Me.TLP0_1, 0, 0)
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Margin = New System.Windows.Forms.Padding(2)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.RowCount = 1
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 588.0!))
        Me.TLP0.Size = New System.Drawing.Size(1423, 477)
        Me.TLP0.TabIndex = 340
        Me.TLP0.Visible = False
        '
        'TLP0_3
        '
        Me.TLP0_3.AutoSize = True
        Me.TLP0_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0_3.ColumnCount = 5
        Me.TLP0_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.51834!))
        Me.TLP0_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.51835!))
        Me.TLP0_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.51835!))
        Me.TLP0_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.51835!))
        Me.TLP0_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.92662!))
        Me.TLP0_3.Controls.Add(Me.SSTab1, 0, 1)
        Me.TLP0_3.Controls.Add(Me._Bt_suite_0, 4, 0)
        Me.TLP0_3.Controls.Add(Me.BTannuler, 3, 0)
        Me.TLP0_3.Controls.Add(Me.BTsupprimer, 2, 0)
        Me.TLP0_3.Controls.Add(Me.Command3D2, 1, 0)
        Me.TLP0_3.Controls.Add(Me.BTenregistrer2, 0, 0)
        Me.TLP0_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_3.Location = New System.Drawing.Point(710, 0)
        Me.TLP0_3.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_3.Name = "TLP0_3"
        Me.TLP0_3.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TLP0_3.RowCount = 2
        Me.TLP0_3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP0_3.Size = New System.Drawing.Size(355, 477)
        Me.TLP0_3.TabIndex = 342
        '
        'TLP0_2
        '
        Me.TLP0_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0_2.ColumnCount = 1
        Me.TLP0_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_2.Controls.Add(Me.TLP0_2_3, 0, 3)
        Me.TLP0_2.Controls.Add(Me.TLP0_2_0, 0, 0)
        Me.TLP0_2.Controls.Add(Me.TLP0_2_1, 0, 2)
        Me.TLP0_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_2.Location = New System.Drawing.Point(355, 0)
        Me.TLP0_2.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.TLP0_2.Name = "TLP0_2"
        Me.TLP0_2.RowCount = 4
        Me.TLP0_2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP0_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP0_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP0_2.Size = New System.Drawing.Size(353, 477)
        Me.TLP0_2.TabIndex = 342
        '
        'TLP0_2_3
        '
        Me.TLP0_2_3.AutoSize = True
        Me.TLP0_2_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0_2_3.ColumnCount = 4
        Me.TLP0_2_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_2_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_3.Controls.Add(Me.panel_new_liste, 0, 0)
        Me.TLP0_2_3.Controls.Add(Me._Command3D6_1, 2, 1)
        Me.TLP0_2_3.Controls.Add(Me._Command3D6_0, 2, 0)
        Me.TLP0_2_3.Controls.Add(Me._Command3D6_2, 1, 0)
        Me.TLP0_2_3.Controls.Add(Me._Command3D6_3, 1, 1)
        Me.TLP0_2_3.Controls.Add(Me.TLP0_2_3_Panel1, 3, 0)
        Me.TLP0_2_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_2_3.Location = New System.Drawing.Point(0, 438)
        Me.TLP0_2_3.Margin = New System.Windows.Forms.Padding(0, 2, 0, 1)
        Me.TLP0_2_3.Name = "TLP0_2_3"
        Me.TLP0_2_3.RowCount = 2
        Me.TLP0_2_3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_2_3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_2_3.Size = New System.Drawing.Size(353, 38)
        Me.TLP0_2_3.TabIndex = 343
        '
        'TLP0_2_0
        '
        Me.TLP0_2_0.AutoSize = True
        Me.TLP0_2_0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0_2_0.ColumnCount = 8
        Me.TLP0_2_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_2_0.Controls.Add(Me.PictureBox_Hourglass_DMP, 4, 0)
        Me.TLP0_2_0.Controls.Add(Me.Label15, 6, 0)
        Me.TLP0_2_0.Controls.Add(Me.Labelcoche, 7, 0)
        Me.TLP0_2_0.Controls.Add(Me.Line2, 0, 1)
        Me.TLP0_2_0.Controls.Add(Me.PictureBox_INS, 0, 0)
        Me.TLP0_2_0.Controls.Add(Me.PictureBox_DMP, 1, 0)
        Me.TLP0_2_0.Controls.Add(Me.PictureBox_VSMIn, 2, 0)
        Me.TLP0_2_0.Controls.Add(Me.PictureBox_VSMOut, 3, 0)
        Me.TLP0_2_0.Controls.Add(Me.New_doc_DMP, 5, 0)
        Me.TLP0_2_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_2_0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0_2_0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_2_0.Name = "TLP0_2_0"
        Me.TLP0_2_0.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TLP0_2_0.RowCount = 2
        Me.TLP0_2_0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_2_0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP0_2_0.Size = New System.Drawing.Size(353, 33)
        Me.TLP0_2_0.TabIndex = 342
        '
        'Line2
        '
        Me.Line2.AutoSize = True
        Me.Line2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TLP0_2_0.SetColumnSpan(Me.Line2, 8)
        Me.Line2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line2.Location = New System.Drawing.Point(1, 29)
        Me.Line2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(352, 3)
        Me.Line2.TabIndex = 1
        '
        'PictureBox_INS
        '
        Me.PictureBox_INS.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_INS.BackgroundImage = My.Resources.Resources.fond_inc
        Me.PictureBox_INS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox_INS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox_INS.Location = New System.Drawing.Point(0, 4)
        Me.PictureBox_INS.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.PictureBox_INS.Name = "PictureBox_INS"
        Me.PictureBox_INS.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox_INS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_INS.TabIndex = 343
        Me.PictureBox_INS.TabStop = False
        Me.PictureBox_INS.Visible = False
        '
        'TLP0_2_1
        '
        Me.TLP0_2_1.AutoSize = True
        Me.TLP0_2_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0_2_1.ColumnCount = 11
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TLP0_2_1.Controls.Add(Me.SSCommand5, 10, 8)
        Me.TLP0_2_1.Controls.Add(Me.Label66, 0, 2)
        Me.TLP0_2_1.Controls.Add(Me.ville, 3, 5)
        Me.TLP0_2_1.Controls.Add(Me.TLP_prat_assos, 0, 12)
        Me.TLP0_2_1.Controls.Add(Me.divers, 0, 15)
        Me.TLP0_2_1.Controls.Add(Me.TLP_dnaiss, 2, 8)
        Me.TLP0_2_1.Controls.Add(Me.TLP0_2_2, 0, 14)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_10, 6, 10)
        Me.TLP0_2_1.Controls.Add(Me.ListView1, 0, 13)
        Me.TLP0_2_1.Controls.Add(Me.SSCheck_trans, 0, 0)
        Me.TLP0_2_1.Controls.Add(Me.TextBox_prenom_utilise, 1, 2)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_0, 1, 0)
        Me.TLP0_2_1.Controls.Add(Me.numdossier, 2, 0)
        Me.TLP0_2_1.Controls.Add(Me.Combopro, 2, 7)
        Me.TLP0_2_1.Controls.Add(Me.adresse, 1, 4)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_15, 6, 0)
        Me.TLP0_2_1.Controls.Add(Me.DatecreTP, 8, 0)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_1, 0, 1)
        Me.TLP0_2_1.Controls.Add(Me.Bt_liens, 6, 1)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_2, 0, 3)
        Me.TLP0_2_1.Controls.Add(Me.SSCommand6, 10, 6)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_3, 0, 4)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_4, 0, 5)
        Me.TLP0_2_1.Controls.Add(Me.SSCommandplus, 10, 5)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_5, 0, 6)
        Me.TLP0_2_1.Controls.Add(Me.secu, 1, 11)
        Me.TLP0_2_1.Controls.Add(Me.ranggem, 9, 1)
        Me.TLP0_2_1.Controls.Add(Me.lnaiss, 2, 9)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_18, 7, 1)
        Me.TLP0_2_1.Controls.Add(Me.nom, 1, 1)
        Me.TLP0_2_1.Controls.Add(Me.Check3D1, 6, 11)
    End Sub

End Class
