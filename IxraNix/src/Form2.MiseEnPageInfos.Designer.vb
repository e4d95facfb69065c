Partial Class Form2
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeMiseEnPageInfos()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
		Me.Label59.Location = New System.Drawing.Point(144, 65)
		Me.Label59.Margin = New System.Windows.Forms.Padding(0)
		Me.Label59.Name = "Label59"
		Me.Label59.Size = New System.Drawing.Size(46, 21)
		Me.Label59.TabIndex = 11
		Me.Label59.Text = "Fin"
		Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label59, "Date de fin d'ALD")
		Me.Label60.AutoSize = True
		Me.Label60.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label60.Location = New System.Drawing.Point(0, 108)
		Me.Label60.Margin = New System.Windows.Forms.Padding(0)
		Me.Label60.Name = "Label60"
		Me.Label60.Size = New System.Drawing.Size(37, 21)
		Me.Label60.TabIndex = 12
		Me.Label60.Text = "Début"
		Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label60, "Date de début d'ALD")
		Me.Label61.AutoSize = True
		Me.Label61.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label61.Location = New System.Drawing.Point(144, 108)
		Me.Label61.Margin = New System.Windows.Forms.Padding(0)
		Me.Label61.Name = "Label61"
		Me.Label61.Size = New System.Drawing.Size(46, 21)
		Me.Label61.TabIndex = 13
		Me.Label61.Text = "Fin"
		Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label61, "Date de fin d'ALD")
		Me.ddeb1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ddeb1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ddeb1.Location = New System.Drawing.Point(38, 22)
		Me.ddeb1.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
		Me.ddeb1.Name = "ddeb1"
		Me.ddeb1.Size = New System.Drawing.Size(106, 20)
		Me.ddeb1.TabIndex = 14
		Me.ddeb1.Tag = "debut1"
		Me.dfin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.dfin1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dfin1.Location = New System.Drawing.Point(191, 22)
		Me.dfin1.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
		Me.dfin1.Name = "dfin1"
		Me.dfin1.Size = New System.Drawing.Size(106, 20)
		Me.dfin1.TabIndex = 15
		Me.dfin1.Tag = "fin1"
		Me.ddeb2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ddeb2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ddeb2.Location = New System.Drawing.Point(38, 65)
		Me.ddeb2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
		Me.ddeb2.Name = "ddeb2"
		Me.ddeb2.Size = New System.Drawing.Size(106, 20)
		Me.ddeb2.TabIndex = 16
		Me.ddeb2.Tag = "debut2"
		Me.dfin2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.dfin2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dfin2.Location = New System.Drawing.Point(191, 65)
		Me.dfin2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
		Me.dfin2.Name = "dfin2"
		Me.dfin2.Size = New System.Drawing.Size(106, 20)
		Me.dfin2.TabIndex = 17
		Me.dfin2.Tag = "fin2"
		Me.ddeb3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ddeb3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ddeb3.Location = New System.Drawing.Point(38, 108)
		Me.ddeb3.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
		Me.ddeb3.Name = "ddeb3"
		Me.ddeb3.Size = New System.Drawing.Size(106, 20)
		Me.ddeb3.TabIndex = 18
		Me.ddeb3.Tag = "debut3"
		Me.dfin3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.dfin3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dfin3.Location = New System.Drawing.Point(191, 108)
		Me.dfin3.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
		Me.dfin3.Name = "dfin3"
		Me.dfin3.Size = New System.Drawing.Size(106, 20)
		Me.dfin3.TabIndex = 19
		Me.dfin3.Tag = "fin3"
		Me.Label62.AutoSize = True
		Me.Label62.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label62.Location = New System.Drawing.Point(0, 86)
		Me.Label62.Margin = New System.Windows.Forms.Padding(0)
		Me.Label62.Name = "Label62"
		Me.Label62.Size = New System.Drawing.Size(37, 22)
		Me.Label62.TabIndex = 20
		Me.Label62.Text = "ALD 3"
		Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ToolTip1.SetToolTip(Me.Label62, "Motif d'ALD")
		Me.Label47.AutoSize = True
		Me.Label47.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label47.Location = New System.Drawing.Point(0, 0)
		Me.Label47.Margin = New System.Windows.Forms.Padding(0)
		Me.Label47.Name = "Label47"
		Me.Label47.Size = New System.Drawing.Size(37, 22)
		Me.Label47.TabIndex = 6
		Me.Label47.Text = "ALD 1"
		Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ToolTip1.SetToolTip(Me.Label47, "Motif d'ALD")
		Me._SSTab1_TabPage3.BackColor = System.Drawing.Color.Lavender
		Me._SSTab1_TabPage3.Controls.Add(Me.TLP_info)
		Me._SSTab1_TabPage3.ImageIndex = 28
		Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 28)
		Me._SSTab1_TabPage3.Margin = New System.Windows.Forms.Padding(0)
		Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
		Me._SSTab1_TabPage3.Size = New System.Drawing.Size(346, 420)
		Me._SSTab1_TabPage3.TabIndex = 3
		Me._SSTab1_TabPage3.Text = "Données Physiologiques"
		Me._SSTab1_TabPage3.UseVisualStyleBackColor = True
		Me.TLP_info.BackColor = System.Drawing.Color.LightSteelBlue
		Me.TLP_info.ColumnCount = 5
		Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
		Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
		Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.TLP_info.Controls.Add(Me.PictureBox2, 4, 1)
		Me.TLP_info.Controls.Add(Me.Label2, 0, 7)
		Me.TLP_info.Controls.Add(Me._textinf2_8, 3, 10)
		Me.TLP_info.Controls.Add(Me.Label40, 2, 10)
		Me.TLP_info.Controls.Add(Me._textinf2_7, 3, 3)
		Me.TLP_info.Controls.Add(Me.Label14, 2, 3)
		Me.TLP_info.Controls.Add(Me.SSCheckDFG, 0, 3)
		Me.TLP_info.Controls.Add(Me._textinf1_7, 1, 3)
		Me.TLP_info.Controls.Add(Me.SSCheck2, 2, 16)
		Me.TLP_info.Controls.Add(Me._textinf2_4, 3, 14)
		Me.TLP_info.Controls.Add(Me.SSCheck1, 0, 16)
		Me.TLP_info.Controls.Add(Me._textinf2_6, 1, 9)
		Me.TLP_info.Controls.Add(Me._textinf2_3, 3, 13)
		Me.TLP_info.Controls.Add(Me._Label9_18, 0, 9)
		Me.TLP_info.Controls.Add(Me.Text13, 0, 18)
		Me.TLP_info.Controls.Add(Me._textinf2_2, 3, 12)
		Me.TLP_info.Controls.Add(Me.Label55, 0, 17)
		Me.TLP_info.Controls.Add(Me.ComboHepatique, 2, 7)
		Me.TLP_info.Controls.Add(Me._textinf2_1, 3, 1)
		Me.TLP_info.Controls.Add(Me.Label53, 2, 14)
		Me.TLP_info.Controls.Add(Me.Label52, 2, 13)
		Me.TLP_info.Controls.Add(Me._textinf1_4, 1, 14)
		Me.TLP_info.Controls.Add(Me.Label51, 2, 12)
		Me.TLP_info.Controls.Add(Me.Label50, 0, 14)
		Me.TLP_info.Controls.Add(Me._textinf1_3, 1, 13)
		Me.TLP_info.Controls.Add(Me.Label49, 0, 13)
		Me.TLP_info.Controls.Add(Me.Label26, 0, 6)
		Me.TLP_info.Controls.Add(Me._textinf1_2, 1, 12)
		Me.TLP_info.Controls.Add(Me.Label48, 0, 12)
		Me.TLP_info.Controls.Add(Me.Label24, 0, 5)
		Me.TLP_info.Controls.Add(Me.Label27, 0, 4)
		Me.TLP_info.Controls.Add(Me.Label17, 0, 0)
		Me.TLP_info.Controls.Add(Me.Label_Lorentz, 1, 6)
		Me.TLP_info.Controls.Add(Me.Label_clairance, 1, 4)
		Me.TLP_info.Controls.Add(Me.Label21, 0, 1)
		Me.TLP_info.Controls.Add(Me.Label_IMC, 1, 5)
		Me.TLP_info.Controls.Add(Me._textinf2_0, 3, 0)
		Me.TLP_info.Controls.Add(Me.Label43, 0, 2)
		Me.TLP_info.Controls.Add(Me.Label25, 2, 6)
		Me.TLP_info.Controls.Add(Me.Label3, 2, 4)
		Me.TLP_info.Controls.Add(Me.Label46, 2, 2)
		Me.TLP_info.Controls.Add(Me.Label_commentIMC, 2, 5)
		Me.TLP_info.Controls.Add(Me._textinf1_0, 1, 0)
		Me.TLP_info.Controls.Add(Me.Label45, 2, 1)
		Me.TLP_info.Controls.Add(Me._textinf1_1, 1, 1)
		Me.TLP_info.Controls.Add(Me.Label44, 2, 0)
		Me.TLP_info.Controls.Add(Me._textinf1_5, 1, 2)
		Me.TLP_info.Controls.Add(Me.SSCheckAllait, 0, 10)
		Me.TLP_info.Controls.Add(Me.Label_line_info1, 0, 8)
		Me.TLP_info.Controls.Add(Me.Label_line_info2, 0, 11)
		Me.TLP_info.Controls.Add(Me.Label_line_info3, 0, 15)
		Me.TLP_info.Controls.Add(Me.LabelNbSem, 3, 9)
		Me.TLP_info.Controls.Add(Me._Label9_19, 2, 9)
		Me.TLP_info.Controls.Add(Me._textinf2_5, 3, 2)
		Me.TLP_info.Controls.Add(Me.PictureBox1, 4, 0)
		Me.TLP_info.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP_info.Location = New System.Drawing.Point(0, 0)
		Me.TLP_info.Name = "TLP_info"
		Me.TLP_info.RowCount = 20
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.TLP_info.Size = New System.Drawing.Size(346, 420)
		Me.TLP_info.TabIndex = 341
		Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.PictureBox2.Location = New System.Drawing.Point(325, 25)
		Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
		Me.PictureBox2.TabIndex = 366
		Me.PictureBox2.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox2, "Envoyer mesures vers le DMP")
		AddHandler Me.PictureBox2.Click, AddressOf Me.PictureBox2_Click
		Me.Label2.AutoSize = True
		Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(3, 153)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(119, 27)
		Me.Label2.TabIndex = 343
		Me.Label2.Text = "Insuffisance hépatique"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._textinf2_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf2_8.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_8.Location = New System.Drawing.Point(264, 207)
		Me._textinf2_8.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_8.Name = "_textinf2_8"
		Me._textinf2_8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_8.Size = New System.Drawing.Size(61, 20)
		Me._textinf2_8.TabIndex = 364
		Me.Label40.AutoSize = True
		Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label40.Location = New System.Drawing.Point(166, 207)
		Me.Label40.Margin = New System.Windows.Forms.Padding(0)
		Me.Label40.Name = "Label40"
		Me.Label40.Size = New System.Drawing.Size(98, 20)
		Me.Label40.TabIndex = 363
		Me.Label40.Text = "Date de mise à jour"
		Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._textinf2_7.AcceptsReturn = True
		Me._textinf2_7.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf2_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_7.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_7.Location = New System.Drawing.Point(264, 70)
		Me._textinf2_7.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_7.MaxLength = 0
		Me._textinf2_7.Name = "_textinf2_7"
		Me._textinf2_7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_7.Size = New System.Drawing.Size(61, 20)
		Me._textinf2_7.TabIndex = 362
		Me._textinf2_7.TabStop = False
		Me._textinf2_7.Visible = False
		Me.Label14.AutoEllipsis = True
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label14.Location = New System.Drawing.Point(166, 70)
		Me.Label14.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(98, 19)
		Me.Label14.TabIndex = 361
		Me.Label14.Text = "Date de mise à jour"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label14.Visible = False
		Me.SSCheckDFG.AutoSize = True
		Me.SSCheckDFG.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCheckDFG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.SSCheckDFG.Location = New System.Drawing.Point(0, 70)
		Me.SSCheckDFG.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCheckDFG.Name = "SSCheckDFG"
		Me.SSCheckDFG.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.SSCheckDFG.Size = New System.Drawing.Size(125, 20)
		Me.SSCheckDFG.TabIndex = 360
		Me.SSCheckDFG.Text = "DFG (ml/min/1,73m²)"
		Me.ToolTip1.SetToolTip(Me.SSCheckDFG, "Débit de Filtration Glomérulaire (ml/min/1,73m²)")
		Me.SSCheckDFG.Visible = False
		Me._textinf1_7.AcceptsReturn = True
		Me._textinf1_7.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf1_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_7.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_7.Location = New System.Drawing.Point(125, 70)
		Me._textinf1_7.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_7.MaxLength = 0
		Me._textinf1_7.Name = "_textinf1_7"
		Me._textinf1_7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_7.Size = New System.Drawing.Size(41, 20)
		Me._textinf1_7.TabIndex = 359
		Me._textinf1_7.Visible = False
		Me.SSCheck2.AutoSize = True
		Me.TLP_info.SetColumnSpan(Me.SSCheck2, 2)
		Me.SSCheck2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCheck2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.SSCheck2.Location = New System.Drawing.Point(166, 299)
		Me.SSCheck2.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCheck2.Name = "SSCheck2"
		Me.SSCheck2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.SSCheck2.Size = New System.Drawing.Size(159, 17)
		Me.SSCheck2.TabIndex = 102
		Me.SSCheck2.Text = "Prothèse dentaire"
		Me._textinf2_4.AcceptsReturn = True
		Me._textinf2_4.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf2_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_4.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_4.Location = New System.Drawing.Point(264, 274)
		Me._textinf2_4.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me._textinf2_4.MaxLength = 0
		Me._textinf2_4.Name = "_textinf2_4"
		Me._textinf2_4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_4.Size = New System.Drawing.Size(61, 20)
		Me._textinf2_4.TabIndex = 351
		Me._textinf2_4.TabStop = False
		Me.SSCheck1.AutoSize = True
		Me.TLP_info.SetColumnSpan(Me.SSCheck1, 2)
		Me.SSCheck1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCheck1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.SSCheck1.Location = New System.Drawing.Point(0, 299)
		Me.SSCheck1.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCheck1.Name = "SSCheck1"
		Me.SSCheck1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.SSCheck1.Size = New System.Drawing.Size(166, 17)
		Me.SSCheck1.TabIndex = 101
		Me.SSCheck1.Text = "Lentilles"
		Me._textinf2_6.AcceptsReturn = True
		Me._textinf2_6.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf2_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_6.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_6.Location = New System.Drawing.Point(125, 183)
		Me._textinf2_6.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me._textinf2_6.MaxLength = 10
		Me._textinf2_6.Name = "_textinf2_6"
		Me._textinf2_6.Size = New System.Drawing.Size(41, 20)
		Me._textinf2_6.TabIndex = 348
		Me._textinf2_3.AcceptsReturn = True
		Me._textinf2_3.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf2_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_3.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_3.Location = New System.Drawing.Point(264, 252)
		Me._textinf2_3.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me._textinf2_3.MaxLength = 0
		Me._textinf2_3.Name = "_textinf2_3"
		Me._textinf2_3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_3.Size = New System.Drawing.Size(61, 20)
		Me._textinf2_3.TabIndex = 350
		Me._textinf2_3.TabStop = False
		Me._Label9_18.AutoEllipsis = True
		Me._Label9_18.AutoSize = True
		Me._Label9_18.BackColor = System.Drawing.Color.Transparent
		Me._Label9_18.Dock = System.Windows.Forms.DockStyle.Fill
		Me._Label9_18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Label9_18.Location = New System.Drawing.Point(3, 183)
		Me._Label9_18.Name = "_Label9_18"
		Me._Label9_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label9_18.Size = New System.Drawing.Size(119, 24)
		Me._Label9_18.TabIndex = 315
		Me._Label9_18.Text = "Date d'aménorrhée"
		Me._Label9_18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Text13.AcceptsReturn = True
		Me.Text13.BackColor = System.Drawing.SystemColors.Window
		Me.TLP_info.SetColumnSpan(Me.Text13, 4)
		Me.Text13.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text13.Location = New System.Drawing.Point(0, 331)
		Me.Text13.Margin = New System.Windows.Forms.Padding(0)
		Me.Text13.MaxLength = 0
		Me.Text13.Multiline = True
		Me.Text13.Name = "Text13"
		Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text13.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.Text13.Size = New System.Drawing.Size(325, 69)
		Me.Text13.TabIndex = 103
		Me.Text13.WordWrap = False
		Me._textinf2_2.AcceptsReturn = True
		Me._textinf2_2.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf2_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_2.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_2.Location = New System.Drawing.Point(264, 230)
		Me._textinf2_2.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me._textinf2_2.MaxLength = 0
		Me._textinf2_2.Name = "_textinf2_2"
		Me._textinf2_2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_2.Size = New System.Drawing.Size(61, 20)
		Me._textinf2_2.TabIndex = 349
		Me._textinf2_2.TabStop = False
		Me.Label55.AutoSize = True
		Me.Label55.BackColor = System.Drawing.Color.Transparent
		Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TLP_info.SetColumnSpan(Me.Label55, 4)
		Me.Label55.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label55.Location = New System.Drawing.Point(0, 316)
		Me.Label55.Margin = New System.Windows.Forms.Padding(0)
		Me.Label55.Name = "Label55"
		Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label55.Size = New System.Drawing.Size(325, 15)
		Me.Label55.TabIndex = 338
		Me.Label55.Text = "Autres Prothèses"
		Me.Label55.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		Me.ComboHepatique.BackColor = System.Drawing.SystemColors.Window
		Me.TLP_info.SetColumnSpan(Me.ComboHepatique, 2)
		Me.ComboHepatique.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ComboHepatique.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboHepatique.Items.AddRange(New Object() {"(aucune)", "Stade A", "Stade B", "Stade C"})
		Me.ComboHepatique.Location = New System.Drawing.Point(166, 156)
		Me.ComboHepatique.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.ComboHepatique.Name = "ComboHepatique"
		Me.ComboHepatique.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboHepatique.Size = New System.Drawing.Size(159, 21)
		Me.ComboHepatique.TabIndex = 325
		Me._textinf2_1.AcceptsReturn = True
		Me._textinf2_1.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf2_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_1.Location = New System.Drawing.Point(264, 24)
		Me._textinf2_1.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_1.MaxLength = 0
		Me._textinf2_1.Name = "_textinf2_1"
		Me._textinf2_1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_1.Size = New System.Drawing.Size(61, 20)
		Me._textinf2_1.TabIndex = 346
		Me._textinf2_1.TabStop = False
		Me.Label53.AutoEllipsis = True
		Me.Label53.AutoSize = True
		Me.Label53.BackColor = System.Drawing.Color.Transparent
		Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label53.Location = New System.Drawing.Point(166, 274)
		Me.Label53.Margin = New System.Windows.Forms.Padding(0)
		Me.Label53.Name = "Label53"
		Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label53.Size = New System.Drawing.Size(98, 22)
		Me.Label53.TabIndex = 337
		Me.Label53.Text = "Date de mise à jour"
		Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label52.AutoEllipsis = True
		Me.Label52.AutoSize = True
		Me.Label52.BackColor = System.Drawing.Color.Transparent
		Me.Label52.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label52.Location = New System.Drawing.Point(166, 252)
		Me.Label52.Margin = New System.Windows.Forms.Padding(0)
		Me.Label52.Name = "Label52"
		Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label52.Size = New System.Drawing.Size(98, 22)
		Me.Label52.TabIndex = 336
		Me.Label52.Text = "Date de mise à jour"
		Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._textinf1_4.AcceptsReturn = True
		Me._textinf1_4.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf1_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_4.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_4.Location = New System.Drawing.Point(125, 274)
		Me._textinf1_4.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_4.MaxLength = 0
		Me._textinf1_4.Name = "_textinf1_4"
		Me._textinf1_4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_4.Size = New System.Drawing.Size(41, 20)
		Me._textinf1_4.TabIndex = 344
		Me.Label51.AutoEllipsis = True
		Me.Label51.AutoSize = True
		Me.Label51.BackColor = System.Drawing.Color.Transparent
		Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label51.Location = New System.Drawing.Point(166, 230)
		Me.Label51.Margin = New System.Windows.Forms.Padding(0)
		Me.Label51.Name = "Label51"
		Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label51.Size = New System.Drawing.Size(98, 22)
		Me.Label51.TabIndex = 335
		Me.Label51.Text = "Date de mise à jour"
		Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label50.AutoEllipsis = True
		Me.Label50.AutoSize = True
		Me.Label50.BackColor = System.Drawing.Color.Transparent
		Me.Label50.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label50.Location = New System.Drawing.Point(0, 274)
		Me.Label50.Margin = New System.Windows.Forms.Padding(0)
		Me.Label50.Name = "Label50"
		Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label50.Size = New System.Drawing.Size(125, 22)
		Me.Label50.TabIndex = 334
		Me.Label50.Text = "T.A. Min"
		Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._textinf1_3.AcceptsReturn = True
		Me._textinf1_3.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf1_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_3.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_3.Location = New System.Drawing.Point(125, 252)
		Me._textinf1_3.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_3.MaxLength = 0
		Me._textinf1_3.Name = "_textinf1_3"
		Me._textinf1_3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_3.Size = New System.Drawing.Size(41, 20)
		Me._textinf1_3.TabIndex = 343
		Me.Label49.AutoEllipsis = True
		Me.Label49.AutoSize = True
		Me.Label49.BackColor = System.Drawing.Color.Transparent
		Me.Label49.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label49.Location = New System.Drawing.Point(0, 252)
		Me.Label49.Margin = New System.Windows.Forms.Padding(0)
		Me.Label49.Name = "Label49"
		Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label49.Size = New System.Drawing.Size(125, 22)
		Me.Label49.TabIndex = 333
		Me.Label49.Text = "T.A. Max"
		Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label26.AutoEllipsis = True
		Me.Label26.AutoSize = True
		Me.Label26.BackColor = System.Drawing.Color.Transparent
		Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label26.Location = New System.Drawing.Point(0, 132)
		Me.Label26.Margin = New System.Windows.Forms.Padding(0)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(125, 21)
		Me.Label26.TabIndex = 278
		Me.Label26.Text = "LORENTZ"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label26, "Formule de LORENTZ")
		Me._textinf1_2.AcceptsReturn = True
		Me._textinf1_2.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf1_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_2.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_2.Location = New System.Drawing.Point(125, 230)
		Me._textinf1_2.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_2.MaxLength = 0
		Me._textinf1_2.Name = "_textinf1_2"
		Me._textinf1_2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_2.Size = New System.Drawing.Size(41, 20)
		Me._textinf1_2.TabIndex = 342
		Me.Label48.AutoEllipsis = True
		Me.Label48.AutoSize = True
		Me.Label48.BackColor = System.Drawing.Color.Transparent
		Me.Label48.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label48.Location = New System.Drawing.Point(0, 230)
		Me.Label48.Margin = New System.Windows.Forms.Padding(0)
		Me.Label48.Name = "Label48"
		Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label48.Size = New System.Drawing.Size(125, 22)
		Me.Label48.TabIndex = 332
		Me.Label48.Text = "Pouls"
		Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label24.AutoEllipsis = True
		Me.Label24.AutoSize = True
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label24.Location = New System.Drawing.Point(0, 111)
		Me.Label24.Margin = New System.Windows.Forms.Padding(0)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(125, 21)
		Me.Label24.TabIndex = 275
		Me.Label24.Text = "IMC"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label24, "Indice de masse corporelle ")
		Me.Label27.AutoEllipsis = True
		Me.Label27.AutoSize = True
		Me.Label27.BackColor = System.Drawing.Color.Transparent
		Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label27.Location = New System.Drawing.Point(0, 90)
		Me.Label27.Margin = New System.Windows.Forms.Padding(0)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(125, 21)
		Me.Label27.TabIndex = 321
		Me.Label27.Text = "Clairance"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label27, "Clairance de créatinine")
		Me.Label17.AutoEllipsis = True
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label17.Location = New System.Drawing.Point(0, 0)
		Me.Label17.Margin = New System.Windows.Forms.Padding(0)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(125, 24)
		Me.Label17.TabIndex = 326
		Me.Label17.Text = "Poids (Kg)"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label_Lorentz.AutoEllipsis = True
		Me.Label_Lorentz.BackColor = System.Drawing.SystemColors.Info
		Me.Label_Lorentz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label_Lorentz.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label_Lorentz.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label_Lorentz.Location = New System.Drawing.Point(125, 132)
		Me.Label_Lorentz.Margin = New System.Windows.Forms.Padding(0)
		Me.Label_Lorentz.Name = "Label_Lorentz"
		Me.Label_Lorentz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_Lorentz.Size = New System.Drawing.Size(41, 21)
		Me.Label_Lorentz.TabIndex = 105
		Me.Label_Lorentz.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label_clairance.BackColor = System.Drawing.SystemColors.Info
		Me.Label_clairance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label_clairance.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label_clairance.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label_clairance.Location = New System.Drawing.Point(125, 90)
		Me.Label_clairance.Margin = New System.Windows.Forms.Padding(0)
		Me.Label_clairance.Name = "Label_clairance"
		Me.Label_clairance.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_clairance.Size = New System.Drawing.Size(41, 21)
		Me.Label_clairance.TabIndex = 93
		Me.Label_clairance.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label21.AutoEllipsis = True
		Me.Label21.AutoSize = True
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label21.Location = New System.Drawing.Point(0, 24)
		Me.Label21.Margin = New System.Windows.Forms.Padding(0)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(125, 22)
		Me.Label21.TabIndex = 327
		Me.Label21.Text = "Taille (m)"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label_IMC.AutoEllipsis = True
		Me.Label_IMC.BackColor = System.Drawing.SystemColors.Info
		Me.Label_IMC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label_IMC.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label_IMC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label_IMC.Location = New System.Drawing.Point(125, 111)
		Me.Label_IMC.Margin = New System.Windows.Forms.Padding(0)
		Me.Label_IMC.Name = "Label_IMC"
		Me.Label_IMC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_IMC.Size = New System.Drawing.Size(41, 21)
		Me.Label_IMC.TabIndex = 104
		Me.Label_IMC.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._textinf2_0.AcceptsReturn = True
		Me._textinf2_0.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf2_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_0.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_0.Location = New System.Drawing.Point(264, 2)
		Me._textinf2_0.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me._textinf2_0.MaxLength = 0
		Me._textinf2_0.Name = "_textinf2_0"
		Me._textinf2_0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_0.Size = New System.Drawing.Size(61, 20)
		Me._textinf2_0.TabIndex = 345
		Me._textinf2_0.TabStop = False
		Me.Label43.AutoEllipsis = True
		Me.Label43.AutoSize = True
		Me.Label43.BackColor = System.Drawing.Color.Transparent
		Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label43.Location = New System.Drawing.Point(0, 46)
		Me.Label43.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
		Me.Label43.Name = "Label43"
		Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label43.Size = New System.Drawing.Size(125, 23)
		Me.Label43.TabIndex = 328
		Me.Label43.Text = "Créatininémie (μmol/L)"
		Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label25.AutoEllipsis = True
		Me.Label25.AutoSize = True
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TLP_info.SetColumnSpan(Me.Label25, 2)
		Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label25.Location = New System.Drawing.Point(166, 132)
		Me.Label25.Margin = New System.Windows.Forms.Padding(0)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(159, 21)
		Me.Label25.TabIndex = 277
		Me.Label25.Text = " = poids idéal"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label3.AutoEllipsis = True
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TLP_info.SetColumnSpan(Me.Label3, 2)
		Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label3.Location = New System.Drawing.Point(166, 90)
		Me.Label3.Margin = New System.Windows.Forms.Padding(0)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(159, 21)
		Me.Label3.TabIndex = 320
		Me.Label3.Text = " en  ml/minute"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label46.AutoEllipsis = True
		Me.Label46.AutoSize = True
		Me.Label46.BackColor = System.Drawing.Color.Transparent
		Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label46.Location = New System.Drawing.Point(166, 46)
		Me.Label46.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
		Me.Label46.Name = "Label46"
		Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label46.Size = New System.Drawing.Size(98, 23)
		Me.Label46.TabIndex = 331
		Me.Label46.Text = "Date de mise à jour"
		Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label_commentIMC.AutoEllipsis = True
		Me.Label_commentIMC.AutoSize = True
		Me.Label_commentIMC.BackColor = System.Drawing.Color.Transparent
		Me.Label_commentIMC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TLP_info.SetColumnSpan(Me.Label_commentIMC, 2)
		Me.Label_commentIMC.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label_commentIMC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label_commentIMC.Location = New System.Drawing.Point(166, 111)
		Me.Label_commentIMC.Margin = New System.Windows.Forms.Padding(0)
		Me.Label_commentIMC.Name = "Label_commentIMC"
		Me.Label_commentIMC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_commentIMC.Size = New System.Drawing.Size(159, 21)
		Me.Label_commentIMC.TabIndex = 276
		Me.Label_commentIMC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._textinf1_0.AcceptsReturn = True
		Me._textinf1_0.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_0.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_0.Location = New System.Drawing.Point(125, 2)
		Me._textinf1_0.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
		Me._textinf1_0.MaxLength = 6
		Me._textinf1_0.Name = "_textinf1_0"
		Me._textinf1_0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_0.Size = New System.Drawing.Size(41, 20)
		Me._textinf1_0.TabIndex = 339
		Me.Label45.AutoEllipsis = True
		Me.Label45.AutoSize = True
		Me.Label45.BackColor = System.Drawing.Color.Transparent
		Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label45.Location = New System.Drawing.Point(166, 24)
		Me.Label45.Margin = New System.Windows.Forms.Padding(0)
		Me.Label45.Name = "Label45"
		Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label45.Size = New System.Drawing.Size(98, 22)
		Me.Label45.TabIndex = 330
		Me.Label45.Text = "Date de mise à jour"
		Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._textinf1_1.AcceptsReturn = True
		Me._textinf1_1.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_1.Location = New System.Drawing.Point(125, 24)
		Me._textinf1_1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me._textinf1_1.MaxLength = 4
		Me._textinf1_1.Name = "_textinf1_1"
		Me._textinf1_1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_1.Size = New System.Drawing.Size(41, 20)
		Me._textinf1_1.TabIndex = 340
		Me.Label44.AutoEllipsis = True
		Me.Label44.AutoSize = True
		Me.Label44.BackColor = System.Drawing.Color.Transparent
		Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label44.Location = New System.Drawing.Point(166, 0)
		Me.Label44.Margin = New System.Windows.Forms.Padding(0)
		Me.Label44.Name = "Label44"
		Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label44.Size = New System.Drawing.Size(98, 24)
		Me.Label44.TabIndex = 329
		Me.Label44.Text = "Date de mise à jour"
		Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._textinf1_5.AcceptsReturn = True
		Me._textinf1_5.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf1_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_5.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_5.Location = New System.Drawing.Point(125, 46)
		Me._textinf1_5.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
		Me._textinf1_5.MaxLength = 3
		Me._textinf1_5.Name = "_textinf1_5"
		Me._textinf1_5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_5.Size = New System.Drawing.Size(41, 20)
		Me._textinf1_5.TabIndex = 341
		Me.SSCheckAllait.AutoSize = True
		Me.SSCheckAllait.BackColor = System.Drawing.Color.LightSteelBlue
		Me.TLP_info.SetColumnSpan(Me.SSCheckAllait, 2)
		Me.SSCheckAllait.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCheckAllait.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ErrorProvider1.SetIconAlignment(Me.SSCheckAllait, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
		Me.SSCheckAllait.Location = New System.Drawing.Point(0, 207)
		Me.SSCheckAllait.Margin = New System.Windows.Forms.Padding(0, 0, 50, 0)
		Me.SSCheckAllait.Name = "SSCheckAllait"
		Me.SSCheckAllait.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.SSCheckAllait.Size = New System.Drawing.Size(116, 20)
		Me.SSCheckAllait.TabIndex = 94
		Me.SSCheckAllait.Text = "Allaitement"
		Me.SSCheckAllait.UseVisualStyleBackColor = False
		Me.Label_line_info1.AutoSize = True
		Me.Label_line_info1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TLP_info.SetColumnSpan(Me.Label_line_info1, 4)
		Me.Label_line_info1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label_line_info1.Location = New System.Drawing.Point(0, 181)
		Me.Label_line_info1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
		Me.Label_line_info1.Name = "Label_line_info1"
		Me.Label_line_info1.Size = New System.Drawing.Size(325, 1)
		Me.Label_line_info1.TabIndex = 352
		Me.Label_line_info2.AutoSize = True
		Me.Label_line_info2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TLP_info.SetColumnSpan(Me.Label_line_info2, 4)
		Me.Label_line_info2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label_line_info2.Location = New System.Drawing.Point(0, 228)
		Me.Label_line_info2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
		Me.Label_line_info2.Name = "Label_line_info2"
		Me.Label_line_info2.Size = New System.Drawing.Size(325, 1)
		Me.Label_line_info2.TabIndex = 353
		Me.Label_line_info3.AutoSize = True
		Me.Label_line_info3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TLP_info.SetColumnSpan(Me.Label_line_info3, 4)
		Me.Label_line_info3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label_line_info3.Location = New System.Drawing.Point(0, 297)
		Me.Label_line_info3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
		Me.Label_line_info3.Name = "Label_line_info3"
		Me.Label_line_info3.Size = New System.Drawing.Size(325, 1)
		Me.Label_line_info3.TabIndex = 354
		Me.LabelNbSem.BackColor = System.Drawing.SystemColors.Info
		Me.LabelNbSem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LabelNbSem.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LabelNbSem.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LabelNbSem.Location = New System.Drawing.Point(264, 183)
		Me.LabelNbSem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me.LabelNbSem.Name = "LabelNbSem"
		Me.LabelNbSem.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.LabelNbSem.Size = New System.Drawing.Size(61, 22)
		Me.LabelNbSem.TabIndex = 313
		Me.LabelNbSem.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._Label9_19.AutoEllipsis = True
		Me._Label9_19.AutoSize = True
		Me._Label9_19.BackColor = System.Drawing.Color.Transparent
		Me._Label9_19.Dock = System.Windows.Forms.DockStyle.Fill
		Me._Label9_19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Label9_19.Location = New System.Drawing.Point(166, 183)
		Me._Label9_19.Margin = New System.Windows.Forms.Padding(0)
		Me._Label9_19.Name = "_Label9_19"
		Me._Label9_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label9_19.Size = New System.Drawing.Size(98, 24)
		Me._Label9_19.TabIndex = 314
		Me._Label9_19.Text = " Nbre de semaines "
		Me._Label9_19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._textinf2_5.AcceptsReturn = True
		Me._textinf2_5.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._textinf2_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_5.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_5.Location = New System.Drawing.Point(264, 46)
		Me._textinf2_5.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_5.MaxLength = 0
		Me._textinf2_5.Name = "_textinf2_5"
		Me._textinf2_5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_5.Size = New System.Drawing.Size(61, 20)
		Me._textinf2_5.TabIndex = 347
		Me._textinf2_5.TabStop = False
		Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.PictureBox1.BackgroundImage = My.Resources.Resources.iconeCourbes
		Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.PictureBox1.Location = New System.Drawing.Point(325, 2)
		Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
		Me.PictureBox1.TabIndex = 365
		Me.PictureBox1.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox1, "Intégrer le VSM")
		Me.PictureBox1.Visible = False
		AddHandler Me.PictureBox1.Click, AddressOf Me.PictureBox1_Click
		Me.TabPage1.Controls.Add(Me.TLPInfosSup)
		Me.TabPage1.ImageIndex = 31
		Me.TabPage1.Location = New System.Drawing.Point(4, 28)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(346, 420)
		Me.TabPage1.TabIndex = 4
		Me.TabPage1.Text = "Info. supplémentaires"
		Me.TabPage1.UseVisualStyleBackColor = True
		Me.TLPInfosSup.ColumnCount = 1
		Me.TLPInfosSup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLPInfosSup.Controls.Add(Me.rtbPlanDeSoins, 0, 5)
		Me.TLPInfosSup.Controls.Add(Me.Label9, 0, 0)
		Me.TLPInfosSup.Controls.Add(Me.Label68, 0, 2)
		Me.TLPInfosSup.Controls.Add(Me.Label69, 0, 4)
		Me.TLPInfosSup.Controls.Add(Me.dgvStatutFonctionel, 0, 1)
		Me.TLPInfosSup.Controls.Add(Me.dgvDirectivesAnticipees, 0, 3)
		Me.TLPInfosSup.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLPInfosSup.Location = New System.Drawing.Point(3, 3)
		Me.TLPInfosSup.Name = "TLPInfosSup"
		Me.TLPInfosSup.RowCount = 6
		Me.TLPInfosSup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
		Me.TLPInfosSup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.TLPInfosSup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
		Me.TLPInfosSup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.TLPInfosSup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
		Me.TLPInfosSup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
		Me.TLPInfosSup.Size = New System.Drawing.Size(340, 414)
		Me.TLPInfosSup.TabIndex = 0
		Me.rtbPlanDeSoins.Dock = System.Windows.Forms.DockStyle.Fill
		Me.rtbPlanDeSoins.Location = New System.Drawing.Point(3, 187)
		Me.rtbPlanDeSoins.Name = "rtbPlanDeSoins"
		Me.rtbPlanDeSoins.ReadOnly = True
		Me.rtbPlanDeSoins.Size = New System.Drawing.Size(334, 224)
		Me.rtbPlanDeSoins.TabIndex = 5
		Me.rtbPlanDeSoins.Text = ""
		Me.Label9.AutoSize = True
		Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(3, 0)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(334, 20)
		Me.Label9.TabIndex = 0
		Me.Label9.Text = "Statut Fonctionel"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label68.AutoSize = True
		Me.Label68.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label68.Location = New System.Drawing.Point(3, 82)
		Me.Label68.Name = "Label68"
		Me.Label68.Size = New System.Drawing.Size(334, 20)
		Me.Label68.TabIndex = 1
		Me.Label68.Text = "Directives Anticipées"
		Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label69.AutoSize = True
		Me.Label69.Dock = System.Windows.Forms.DockStyle.Fill
	End Sub
End Class
