Partial Class Form3
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeMiseEnPageAntecedents()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.BTPathologieType.Size = New System.Drawing.Size(24, 23)
        Me.BTPathologieType.TabIndex = 8
        Me.BTPathologieType.Text = "&P"
        Me.BTPathologieType.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BTPathologieType, "Pathologies")
        Me.BTPathologieType.UseVisualStyleBackColor = False
        '
        'SSCheckDFG
        '
        Me.SSCheckDFG.AutoSize = True
        Me.SSCheckDFG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheckDFG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SSCheckDFG.Location = New System.Drawing.Point(0, 70)
        Me.SSCheckDFG.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCheckDFG.Name = "SSCheckDFG"
        Me.SSCheckDFG.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SSCheckDFG.Size = New System.Drawing.Size(125, 22)
        Me.SSCheckDFG.TabIndex = 359
        Me.SSCheckDFG.Text = "DFG (ml/min/1,73m²)"
        Me.ToolTip1.SetToolTip(Me.SSCheckDFG, "Débit de Filtration Glomérulaire (ml/min/1,73m²)")
        Me.SSCheckDFG.Visible = False
        '
        '_SSPanel3_3
        '
        Me._SSPanel3_3.AutoSize = True
        Me._SSPanel3_3.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_3.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.SSPanel3.SetIndex(Me._SSPanel3_3, CType(3, Short))
        Me._SSPanel3_3.Location = New System.Drawing.Point(0, 1)
        Me._SSPanel3_3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._SSPanel3_3.Name = "_SSPanel3_3"
        Me._SSPanel3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_3.Size = New System.Drawing.Size(30, 20)
        Me._SSPanel3_3.TabIndex = 49
        Me._SSPanel3_3.Text = "Motif"
        Me._SSPanel3_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._SSPanel3_3, "Sortir du mode motif")
        '
        'PanelChrono
        '
        Me.PanelChrono.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PanelChrono.AutoSize = True
        Me.PanelChrono.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelChrono.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PanelChrono.Controls.Add(Me.TLP_labelchrono)
        Me.PanelChrono.Location = New System.Drawing.Point(1560, 78)
        Me.PanelChrono.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelChrono.Name = "PanelChrono"
        Me.PanelChrono.Size = New System.Drawing.Size(101, 18)
        Me.PanelChrono.TabIndex = 94
        Me.PanelChrono.Visible = False
        '
        'TLP_labelchrono
        '
        Me.TLP_labelchrono.AutoSize = True
        Me.TLP_labelchrono.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_labelchrono.BackColor = System.Drawing.Color.Transparent
        Me.TLP_labelchrono.ColumnCount = 4
        Me.TLP_labelchrono.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP_labelchrono.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP_labelchrono.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP_labelchrono.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP_labelchrono.Controls.Add(Me.LabelChrono, 0, 0)
        Me.TLP_labelchrono.Controls.Add(Me._BtChrono_0, 1, 0)
        Me.TLP_labelchrono.Controls.Add(Me._BtChrono_2, 3, 0)
        Me.TLP_labelchrono.Controls.Add(Me._BtChrono_1, 2, 0)
        Me.TLP_labelchrono.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_labelchrono.Location = New System.Drawing.Point(0, 0)
        Me.TLP_labelchrono.Name = "TLP_labelchrono"
        Me.TLP_labelchrono.RowCount = 1
        Me.TLP_labelchrono.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_labelchrono.Size = New System.Drawing.Size(101, 18)
        Me.TLP_labelchrono.TabIndex = 172
        '
        '_BtChrono_0
        '
        Me._BtChrono_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._BtChrono_0.BackColor = System.Drawing.SystemColors.Control
        Me._BtChrono_0.FlatAppearance.BorderSize = 0
        Me._BtChrono_0.Font = New System.Drawing.Font("Webdings", 10.0!)
        Me._BtChrono_0.ForeColor = System.Drawing.Color.Green
        Me._BtChrono_0.Location = New System.Drawing.Point(50, 0)
        Me._BtChrono_0.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me._BtChrono_0.Name = "_BtChrono_0"
        Me._BtChrono_0.Size = New System.Drawing.Size(17, 17)
        Me._BtChrono_0.TabIndex = 96
        Me._BtChrono_0.Text = "4"
        Me._BtChrono_0.UseCompatibleTextRendering = True
        Me._BtChrono_0.UseVisualStyleBackColor = False
        Me._BtChrono_0.Visible = False
        '
        '_BtChrono_2
        '
        Me._BtChrono_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._BtChrono_2.BackColor = System.Drawing.SystemColors.Control
        Me._BtChrono_2.Font = New System.Drawing.Font("Webdings", 10.0!)
        Me._BtChrono_2.ForeColor = System.Drawing.Color.MediumBlue
        Me._BtChrono_2.Location = New System.Drawing.Point(84, 0)
        Me._BtChrono_2.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me._BtChrono_2.Name = "_BtChrono_2"
        Me._BtChrono_2.Size = New System.Drawing.Size(17, 17)
        Me._BtChrono_2.TabIndex = 98
        Me._BtChrono_2.Text = ";"
        Me._BtChrono_2.UseCompatibleTextRendering = True
        Me._BtChrono_2.UseVisualStyleBackColor = False
        Me._BtChrono_2.Visible = False
        '
        '_BtChrono_1
        '
        Me._BtChrono_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._BtChrono_1.BackColor = System.Drawing.SystemColors.Control
        Me._BtChrono_1.FlatAppearance.BorderSize = 0
        Me._BtChrono_1.Font = New System.Drawing.Font("Webdings", 10.0!)
        Me._BtChrono_1.ForeColor = System.Drawing.Color.Red
        Me._BtChrono_1.Location = New System.Drawing.Point(67, 0)
        Me._BtChrono_1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me._BtChrono_1.Name = "_BtChrono_1"
        Me._BtChrono_1.Size = New System.Drawing.Size(17, 17)
        Me._BtChrono_1.TabIndex = 97
        Me._BtChrono_1.Text = "<"
        Me._BtChrono_1.UseCompatibleTextRendering = True
        Me._BtChrono_1.UseVisualStyleBackColor = False
        Me._BtChrono_1.Visible = False
        '
        'RichTextBoxflash
        '
        Me.RichTextBoxflash.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxflash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBoxflash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxflash.Location = New System.Drawing.Point(1, 26)
        Me.RichTextBoxflash.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.RichTextBoxflash.Name = "RichTextBoxflash"
        Me.RichTextBoxflash.Size = New System.Drawing.Size(247, 396)
        Me.RichTextBoxflash.TabIndex = 150
        Me.RichTextBoxflash.Text = ""
        '
        'Comboflash
        '
        Me.Comboflash.BackColor = System.Drawing.SystemColors.Window
        Me.Comboflash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Comboflash.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboflash.Location = New System.Drawing.Point(1, 1)
        Me.Comboflash.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Comboflash.Name = "Comboflash"
        Me.Comboflash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboflash.Size = New System.Drawing.Size(247, 21)
        Me.Comboflash.TabIndex = 149
        '
        'TLP_Ante
        '
        Me.TLP_Ante.AutoSize = True
        Me.TLP_Ante.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_Ante.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Ante.ColumnCount = 1
        Me.TLP_Ante.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Ante.Controls.Add(Me.Panel1, 0, 0)
        Me.TLP_Ante.Controls.Add(Me.Panel5, 0, 12)
        Me.TLP_Ante.Controls.Add(Me.Panel6, 0, 15)
        Me.TLP_Ante.Controls.Add(Me._textante_0, 0, 1)
        Me.TLP_Ante.Controls.Add(Me._textante_1, 0, 4)
        Me.TLP_Ante.Controls.Add(Me._textante_2, 0, 7)
        Me.TLP_Ante.Controls.Add(Me._textante_3, 0, 10)
        Me.TLP_Ante.Controls.Add(Me._textante_4, 0, 13)
        Me.TLP_Ante.Controls.Add(Me._textante_5, 0, 16)
        Me.TLP_Ante.Controls.Add(Me._textante_6, 0, 19)
        Me.TLP_Ante.Controls.Add(Me.Panel7, 0, 18)
        Me.TLP_Ante.Controls.Add(Me.Panel4, 0, 9)
        Me.TLP_Ante.Controls.Add(Me.Panel3, 0, 6)
        Me.TLP_Ante.Controls.Add(Me.Panel2, 0, 3)
        Me.TLP_Ante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Ante.Location = New System.Drawing.Point(747, 0)
        Me.TLP_Ante.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Ante.Name = "TLP_Ante"
        Me.TLP_Ante.RowCount = 20
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.Size = New System.Drawing.Size(249, 423)
        Me.TLP_Ante.TabIndex = 344
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.ColumnCount = 2
        Me.Panel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.Panel1.Controls.Add(Me._Comboante_0, 1, 0)
        Me.Panel1.Controls.Add(Me._Pante_0, 0, 0)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RowCount = 1
        Me.Panel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Panel1.Size = New System.Drawing.Size(249, 23)
        Me.Panel1.TabIndex = 173
        '
        '_Comboante_0
        '
        Me._Comboante_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Comboante_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Comboante_0.Location = New System.Drawing.Point(232, 1)
        Me._Comboante_0.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_0.Name = "_Comboante_0"
        Me._Comboante_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_0.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_0.Sorted = True
        Me._Comboante_0.TabIndex = 62
        '
        '_Pante_0
        '
        Me._Pante_0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_0.BackColor = System.Drawing.Color.Transparent
        Me._Pante_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Pante_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me._Pante_0.FlatAppearance.BorderSize = 0
        Me._Pante_0.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_0.Location = New System.Drawing.Point(0, 0)
        Me._Pante_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_0.Name = "_Pante_0"
        Me._Pante_0.Size = New System.Drawing.Size(232, 23)
        Me._Pante_0.TabIndex = 66
        Me._Pante_0.Text = "Antécédents médicaux"
        Me._Pante_0.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.AutoSize = True
        Me.Panel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel5.ColumnCount = 2
        Me.Panel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.Panel5.Controls.Add(Me._Comboante_4, 1, 0)
        Me.Panel5.Controls.Add(Me._Pante_4, 0, 0)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 243)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.RowCount = 1
        Me.Panel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Panel5.Size = New System.Drawing.Size(249, 23)
        Me.Panel5.TabIndex = 177
        '
        '_Comboante_4
        '
        Me._Comboante_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Comboante_4.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Comboante_4.Location = New System.Drawing.Point(232, 1)
        Me._Comboante_4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_4.Name = "_Comboante_4"
        Me._Comboante_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_4.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_4.Sorted = True
        Me._Comboante_4.TabIndex = 74
        '
        '_Pante_4
        '
        Me._Pante_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Pante_4.AutoSize = True
        Me._Pante_4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_4.BackColor = System.Drawing.Color.Transparent
        Me._Pante_4.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_4.Location = New System.Drawing.Point(0, 0)
        Me._Pante_4.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_4.Name = "_Pante_4"
        Me._Pante_4.Size = New System.Drawing.Size(232, 23)
        Me._Pante_4.TabIndex = 77
        Me._Pante_4.Text = "Transfusions"
        Me._Pante_4.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.AutoSize = True
        Me.Panel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel6.ColumnCount = 2
        Me.Panel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.Panel6.Controls.Add(Me._Comboante_5, 1, 0)
        Me.Panel6.Controls.Add(Me._Pante_5, 0, 0)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 304)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.RowCount = 1
        Me.Panel6.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Panel6.Size = New System.Drawing.Size(249, 23)
        Me.Panel6.TabIndex = 178
        '
        '_Comboante_5
        '
        Me._Comboante_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Comboante_5.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Comboante_5.Location = New System.Drawing.Point(232, 1)
        Me._Comboante_5.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_5.Name = "_Comboante_5"
        Me._Comboante_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_5.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_5.Sorted = True
        Me._Comboante_5.TabIndex = 77
        '
        '_Pante_5
        '
        Me._Pante_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Pante_5.AutoSize = True
        Me._Pante_5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_5.BackColor = System.Drawing.Color.Transparent
        Me._Pante_5.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_5.Location = New System.Drawing.Point(0, 0)
        Me._Pante_5.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_5.Name = "_Pante_5"
        Me._Pante_5.Size = New System.Drawing.Size(232, 23)
        Me._Pante_5.TabIndex = 80
        Me._Pante_5.Text = "Allergies"
        Me._Pante_5.UseVisualStyleBackColor = False
        '
        '_textante_0
        '
        Me._textante_0.BackColor = System.Drawing.Color.White
        Me._textante_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._textante_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_0, CType(0, Short))
        Me._textante_0.Location = New System.Drawing.Point(1, 23)
        Me._textante_0.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_0.MaxLength = 0
        Me._textante_0.Name = "_textante_0"
        Me._textante_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_0.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me._textante_0.Size = New System.Drawing.Size(248, 34)
        Me._textante_0.TabIndex = 63
        Me._textante_0.Text = ""
        '
        '_textante_1
        '
        Me._textante_1.BackColor = System.Drawing.SystemColors.Window
        Me._textante_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_1, CType(1, Short))
        Me._textante_1.Location = New System.Drawing.Point(1, 84)
        Me._textante_1.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_1.MaxLength = 0
        Me._textante_1.Name = "_textante_1"
        Me._textante_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me._textante_1.Size = New System.Drawing.Size(248, 34)
        Me._textante_1.TabIndex = 65
        Me._textante_1.Text = ""
        '
        '_textante_2
        '
        Me._textante_2.BackColor = System.Drawing.SystemColors.Window
        Me._textante_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_2, CType(2, Short))
        Me._textante_2.Location = New System.Drawing.Point(1, 145)
        Me._textante_2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_2.MaxLength = 0
        Me._textante_2.Name = "_textante_2"
        Me._textante_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me._textante_2.Size = New System.Drawing.Size(248, 34)
        Me._textante_2.TabIndex = 69
        Me._textante_2.Text = ""
        '
        '_textante_3
        '
        Me._textante_3.BackColor = System.Drawing.SystemColors.Window
        Me._textante_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_3, CType(3, Short))
        Me._textante_3.Location = New System.Drawing.Point(1, 206)
        Me._textante_3.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_3.MaxLength = 0
        Me._textante_3.Name = "_textante_3"
        Me._textante_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me._textante_3.Size = New System.Drawing.Size(248, 33)
        Me._textante_3.TabIndex = 72
        Me._textante_3.Text = ""
        '
        '_textante_4
        '
        Me._textante_4.BackColor = System.Drawing.SystemColors.Window
        Me._textante_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_4, CType(4, Short))
        Me._textante_4.Location = New System.Drawing.Point(1, 266)
        Me._textante_4.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_4.MaxLength = 0
        Me._textante_4.Name = "_textante_4"
        Me._textante_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_4.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me._textante_4.Size = New System.Drawing.Size(248, 34)
        Me._textante_4.TabIndex = 75
        Me._textante_4.Text = ""
        '
        '_textante_5
        '
        Me._textante_5.BackColor = System.Drawing.SystemColors.Window
        Me._textante_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_5, CType(5, Short))
        Me._textante_5.Location = New System.Drawing.Point(1, 327)
        Me._textante_5.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_5.MaxLength = 0
        Me._textante_5.Name = "_textante_5"
        Me._textante_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_5.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me._textante_5.Size = New System.Drawing.Size(248, 34)
        Me._textante_5.TabIndex = 78
        Me._textante_5.Text = ""
        '
        '_textante_6
        '
        Me._textante_6.BackColor = System.Drawing.SystemColors.Window
        Me._textante_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_6, CType(6, Short))
        Me._textante_6.Location = New System.Drawing.Point(1, 388)
        Me._textante_6.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_6.MaxLength = 0
        Me._textante_6.Name = "_textante_6"
        Me._textante_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_6.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me._textante_6.Size = New System.Drawing.Size(248, 35)
        Me._textante_6.TabIndex = 81
        Me._textante_6.Text = ""
        '
        'Panel7
        '
        Me.Panel7.AutoSize = True
        Me.Panel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel7.ColumnCount = 2
        Me.Panel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.Panel7.Controls.Add(Me._Comboante_6, 1, 0)
        Me.Panel7.Controls.Add(Me._Pante_6, 0, 0)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 365)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.RowCount = 1
        Me.Panel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Panel7.Size = New System.Drawing.Size(249, 23)
        Me.Panel7.TabIndex = 179
        '
        '_Comboante_6
        '
        Me._Comboante_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Comboante_6.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Comboante_6.Location = New System.Drawing.Point(232, 1)
        Me._Comboante_6.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_6.Name = "_Comboante_6"
        Me._Comboante_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_6.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_6.Sorted = True
        Me._Comboante_6.TabIndex = 80
        '
        '_Pante_6
        '
        Me._Pante_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Pante_6.AutoSize = True
        Me._Pante_6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_6.BackColor = System.Drawing.Color.Transparent
        Me._Pante_6.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_6.Location = New System.Drawing.Point(0, 0)
        Me._Pante_6.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_6.Name = "_Pante_6"
        Me._Pante_6.Size = New System.Drawing.Size(232, 23)
        Me._Pante_6.TabIndex = 83
        Me._Pante_6.Text = "Ante5"
        Me._Pante_6.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel4.ColumnCount = 2
        Me.Panel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.Panel4.Controls.Add(Me._Comboante_3, 1, 0)
        Me.Panel4.Controls.Add(Me._Pante_3, 0, 0)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 183)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.RowCount = 1
        Me.Panel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Panel4.Size = New System.Drawing.Size(249, 23)
        Me.Panel4.TabIndex = 176
        '
        '_Comboante_3
        '
        Me._Comboante_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Comboante_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Comboante_3.Location = New System.Drawing.Point(232, 1)
        Me._Comboante_3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_3.Name = "_Comboante_3"
        Me._Comboante_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_3.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_3.Sorted = True
        Me._Comboante_3.TabIndex = 71
        '
        '_Pante_3
        '
        Me._Pante_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Pante_3.AutoSize = True
        Me._Pante_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_3.BackColor = System.Drawing.Color.Transparent
        Me._Pante_3.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_3.Location = New System.Drawing.Point(0, 0)
        Me._Pante_3.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_3.Name = "_Pante_3"
        Me._Pante_3.Size = New System.Drawing.Size(232, 23)
        Me._Pante_3.TabIndex = 74
        Me._Pante_3.Text = "Antécédents familiaux"
        Me._Pante_3.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.ColumnCount = 2
        Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.Panel3.Controls.Add(Me._Comboante_2, 1, 0)
        Me.Panel3.Controls.Add(Me._Pante_2, 0, 0)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 122)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RowCount = 1
        Me.Panel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Panel3.Size = New System.Drawing.Size(249, 23)
        Me.Panel3.TabIndex = 175
        '
        '_Comboante_2
        '
        Me._Comboante_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Comboante_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Comboante_2.Location = New System.Drawing.Point(232, 1)
        Me._Comboante_2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_2.Name = "_Comboante_2"
        Me._Comboante_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_2.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_2.Sorted = True
        Me._Comboante_2.TabIndex = 68
        '
        '_Pante_2
        '
        Me._Pante_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Pante_2.AutoSize = True
        Me._Pante_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_2.BackColor = System.Drawing.Color.Transparent
        Me._Pante_2.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_2.Location = New System.Drawing.Point(0, 0)
        Me._Pante_2.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_2.Name = "_Pante_2"
        Me._Pante_2.Size = New System.Drawing.Size(232, 23)
        Me._Pante_2.TabIndex = 71
        Me._Pante_2.Text = "Antécédents obstétricaux"
        Me._Pante_2.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.ColumnCount = 2
        Me.Panel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.Panel2.Controls.Add(Me._Comboante_1, 1, 0)
        Me.Panel2.Controls.Add(Me._Pante_1, 0, 0)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 61)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RowCount = 1
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Panel2.Size = New System.Drawing.Size(249, 23)
        Me.Panel2.TabIndex = 174
        '
        '_Comboante_1
        '
        Me._Comboante_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Comboante_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Comboante_1.Location = New System.Drawing.Point(232, 1)
        Me._Comboante_1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_1.Name = "_Comboante_1"
        Me._Comboante_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_1.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_1.Sorted = True
        Me._Comboante_1.TabIndex = 64
        '
        '_Pante_1
        '
        Me._Pante_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._Pante_1.AutoSize = True
        Me._Pante_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_1.BackColor = System.Drawing.Color.Transparent
        Me._Pante_1.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_1.Location = New System.Drawing.Point(0, 0)
        Me._Pante_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_1.Name = "_Pante_1"
        Me._Pante_1.Size = New System.Drawing.Size(232, 23)
        Me._Pante_1.TabIndex = 68
        Me._Pante_1.Text = "Antécédents chirurgicaux"
        Me._Pante_1.UseVisualStyleBackColor = False
        '
        'AnteStruct1
        '
        Me.AnteStruct1.AutoSize = True
        Me.AnteStruct1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AnteStruct1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AnteStruct1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AnteStruct1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AnteStruct1.FMbackcolor = System.Drawing.Color.Empty
        Me.AnteStruct1.FMbackcolorZS = System.Drawing.Color.Empty
        Me.AnteStruct1.FMBase = Nothing
        Me.AnteStruct1.FMecran = Nothing
        Me.AnteStruct1.FMFileNameIni = Nothing
        Me.AnteStruct1.FMforecolor = System.Drawing.Color.Empty
        Me.AnteStruct1.FMforecolorZS = System.Drawing.Color.Empty
        Me.AnteStruct1.FMIdNewPatient = 0
        Me.AnteStruct1.FMIdPatient = 0
        Me.AnteStruct1.Location = New System.Drawing.Point(998, 0)
        Me.AnteStruct1.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.AnteStruct1.Name = "AnteStruct1"
        Me.AnteStruct1.Size = New System.Drawing.Size(247, 423)
        Me.AnteStruct1.TabIndex = 0
        '
        'PictureRisize
        '
        Me.PictureRisize.BackColor = System.Drawing.SystemColors.Desktop
        Me.PictureRisize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureRisize.Location = New System.Drawing.Point(1643, 12)
        Me.PictureRisize.Name = "PictureRisize"
        Me.PictureRisize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureRisize.Size = New System.Drawing.Size(19, 17)
        Me.PictureRisize.TabIndex = 99
        Me.PictureRisize.TabStop = False
        Me.PictureRisize.Visible = False
        '
        'TimerChrono
        '
        Me.TimerChrono.Interval = 500
        '
        'Text3
        '
        Me.Text3.BackColor = System.Drawing.Color.White
        Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text3.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Text3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text3.EnableAutoDragDrop = True
        Me.Text3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.Location = New System.Drawing.Point(0, 0)
        Me.Text3.Margin = New System.Windows.Forms.Padding(0)
        Me.Text3.Name = "Text3"
        Me.Text3.ReadOnly = True
        Me.Text3.Size = New System.Drawing.Size(245, 307)
        Me.Text3.TabIndex = 14
        Me.Text3.Text = ""
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Copier2})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(110, 26)
        '
        'TSMI_Copier2
        '
        Me.TSMI_Copier2.Image = CType(resources.GetObject("TSMI_Copier2.Image"), System.Drawing.Image)
        Me.TSMI_Copier2.Name = "TSMI_Copier2"
        Me.TSMI_Copier2.Size = New System.Drawing.Size(109, 22)
        Me.TSMI_Copier2.Text = "Copier"
        '
        'consultation
        '
        Me.consultation.AutoWordSelection = True
        Me.consultation.BackColor = System.Drawing.Color.White
        Me.consultation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.consultation.ContextMenuStrip = Me.ContextMenuStrip1
        Me.consultation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.consultation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.consultation.EnableAutoDragDrop = True
        Me.consultation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.consultation.HideSelection = False
        Me.consultation.Location = New System.Drawing.Point(0, 0)
        Me.consultation.Margin = New System.Windows.Forms.Padding(0)
        Me.consultation.Name = "consultation"
        Me.consultation.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.consultation.Size = New System.Drawing.Size(359, 274)
        Me.consultation.TabIndex = 27
        Me.consultation.Text = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Annuler, Me.ToolStripSeparator1, Me.TSMI_Copier, Me.TSMI_Couper, Me.TSMI_Coller, Me.TSMI_Supprimer, Me.ToolStripSeparator2, Me.TSMI_Format, Me.ToolStripSeparator3, Me.TSMI_Ajouter_ante})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(202, 176)
        '
        'TSMI_Annuler
        '
        Me.TSMI_Annuler.Image = CType(resources.GetObject("TSMI_Annuler.Image"), System.Drawing.Image)
        Me.TSMI_Annuler.Name = "TSMI_Annuler"
        Me.TSMI_Annuler.Size = New System.Drawing.Size(201, 22)
        Me.TSMI_Annuler.Text = "Annuler"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        'TSMI_Copier
        '
        Me.TSMI_Copier.Image = CType(resources.GetObject("TSMI_Copier.Image"), System.Drawing.Image)
        Me.TSMI_Copier.Name = "TSMI_Copier"
        Me.TSMI_Copier.Size = New System.Drawing.Size(201, 22)
        Me.TSMI_Copier.Text = "Copier"
        '
        'TSMI_Couper
        '
        Me.TSMI_Couper.Image = CType(resources.GetObject("TSMI_Couper.Image"), System.Drawing.Image)
        Me.TSMI_Couper.Name = "TSMI_Couper"
        Me.TSMI_Couper.Size = New System.Drawing.Size(201, 22)
        Me.TSMI_Couper.Text = "Couper"
        '
        'TSMI_Coller
        '
        Me.TSMI_Coller.Image = CType(resources.GetObject("TSMI_Coller.Image"), System.Drawing.Image)
        Me.TSMI_Coller.Name = "TSMI_Coller"
        Me.TSMI_Coller.Size = New System.Drawing.Size(201, 22)
        Me.TSMI_Coller.Text = "Coller"
        '
        'TSMI_Supprimer
        '
        Me.TSMI_Supprimer.Image = CType(resources.GetObject("TSMI_Supprimer.Image"), System.Drawing.Image)
        Me.TSMI_Supprimer.Name = "TSMI_Supprimer"
        Me.TSMI_Supprimer.Size = New System.Drawing.Size(201, 22)
        Me.TSMI_Supprimer.Text = "Supprimer"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
        '
        'TSMI_Format
        '
        Me.TSMI_Format.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.F_Gras, Me.F_Souligné, Me.F_Italique, Me.ToolStripSeparator4, Me.F_Aligné_G, Me.F_Aligné_D, Me.F_Centré, Me.ToolStripSeparator5, Me.F_Police, Me.F_Couleur, Me.F_Surlignage})
        Me.TSMI_Format.Image = CType(resources.GetObject("TSMI_Format.Image"), System.Drawing.Image)
        Me.TSMI_Format.Name = "TSMI_Format"
        Me.TSMI_Format.Size = New System.Drawing.Size(201, 22)
        Me.TSMI_Format.Text = "Format"
        '
        'F_Gras
        '
        Me.F_Gras.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.F_Gras.Image = CType(resources.GetObject("F_Gras.Image"), System.Drawing.Image)
        Me.F_Gras.Name = "F_Gras"
        Me.F_Gras.Size = New System.Drawing.Size(159, 22)
        Me.F_Gras.Text = "Gras"
        '
        'F_Souligné
        '
        Me.F_Souligné.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.F_Souligné.Image = CType(resources.GetObject("F_Souligné.Image"), System.Drawing.Image)
        Me.F_Souligné.Name = "F_Souligné"
        Me.F_Souligné.Size = New System.Drawing.Size(159, 22)
        Me.F_Souligné.Text = "Souligné"
        '
        'F_Italique
        '
        Me.F_Italique.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.F_Italique.Name = "F_Italique"
        Me.F_Italique.Size = New System.Drawing.Size(159, 22)
        Me.F_Italique.Text = "Italique"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(156, 6)
        '
        'F_Aligné_G
        '
        Me.F_Aligné_G.Image = CType(resources.GetObject("F_Aligné_G.Image"), System.Drawing.Image)
        Me.F_Aligné_G.Name = "F_Aligné_G"
        Me.F_Aligné_G.Size = New System.Drawing.Size(159, 22)
        Me.F_Aligné_G.Text = "Aligné à gauche"
        '
        'F_Aligné_D
        '
        Me.F_Aligné_D.Image = CType(resources.GetObject("F_Aligné_D.Image"), System.Drawing.Image)
        Me.F_Aligné_D.Name = "F_Aligné_D"
        Me.F_Aligné_D.Size = New System.Drawing.Size(159, 22)
        Me.F_Aligné_D.Text = "Aligné à droite"
        '
        'F_Centré
        '
        Me.F_Centré.Image = CType(resources.GetObject("F_Centré.Image"), System.Drawing.Image)
        Me.F_Centré.Name = "F_Centré"
        Me.F_Centré.Size = New System.Drawing.Size(159, 22)
        Me.F_Centré.Text = "Centré"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(156, 6)
        '
        'F_Police
        '
        Me.F_Police.Image = CType(resources.GetObject("F_Police.Image"), System.Drawing.Image)
        Me.F_Police.Name = "F_Police"
        Me.F_Police.Size = New System.Drawing.Size(159, 22)
        Me.F_Police.Text = "Police..."
        '
        'F_Couleur
        '
        Me.F_Couleur.Image = CType(resources.GetObject("F_Couleur.Image"), System.Drawing.Image)
        Me.F_Couleur.Name = "F_Couleur"
        Me.F_Couleur.Size = New System.Drawing.Size(159, 22)
        Me.F_Couleur.Text = "Couleur..."
        '
        'F_Surlignage
        '
        Me.F_Surlignage.Image = CType(resources.GetObject("F_Surlignage.Image"), System.Drawing.Image)
        Me.F_Surlignage.Name = "F_Surlignage"
        Me.F_Surlignage.Size = New System.Drawing.Size(159, 22)
        Me.F_Surlignage.Text = "Surlignage..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(198, 6)
        '
        'TSMI_Ajouter_ante
        '
        Me.TSMI_Ajouter_ante.Image = CType(resources.GetObject("TSMI_Ajouter_ante.Image"), System.Drawing.Image)
        Me.TSMI_Ajouter_ante.Name = "TSMI_Ajouter_ante"
        Me.TSMI_Ajouter_ante.Size = New System.Drawing.Size(201, 22)
        Me.TSMI_Ajouter_ante.Text = "Ajouter aux antécédents"
        '
        'SSPanel2
        '
        Me.SSPanel2.AutoEllipsis = True
        Me.SSPanel2.AutoSize = True
        Me.SSPanel2.BackColor = System.Drawing.Color.Red
        Me.TLP0.SetColumnSpan(Me.SSPanel2, 3)
        Me.SSPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSPanel2.ForeColor = System.Drawing.Color.White
        Me.SSPanel2.Location = New System.Drawing.Point(1, 32)
        Me.SSPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.SSPanel2.Name = "SSPanel2"
        Me.SSPanel2.Size = New System.Drawing.Size(738, 13)
        Me.SSPanel2.TabIndex = 40
        Me.SSPanel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'text4
        '
        Me.text4.Interval = 10
        '
        'panel_new_liste
        '
        Me.panel_new_liste.AutoScroll = True
        Me.panel_new_liste.AutoSize = True
        Me.panel_new_liste.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_new_liste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_new_liste.Controls.Add(Me._panel_new_icone_0)
        Me.panel_new_liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_new_liste.Location = New System.Drawing.Point(1, 1)
        Me.panel_new_liste.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.panel_new_liste.Name = "panel_new_liste"
        Me.TLP3_3.SetRowSpan(Me.panel_new_liste, 2)
        Me.panel_new_liste.Size = New System.Drawing.Size(293, 36)
        Me.panel_new_liste.TabIndex = 42
        '
        '_panel_new_icone_0
        '
        Me._panel_new_icone_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._panel_new_icone_0.Enabled = False
        Me._panel_new_icone_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._panel_new_icone_0.Image = My.Resources.Resources._28
        Me._panel_new_icone_0.Location = New System.Drawing.Point(0, 1)
        Me._panel_new_icone_0.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me._panel_new_icone_0.Name = "_panel_new_icone_0"
        Me._panel_new_icone_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._panel_new_icone_0.Size = New System.Drawing.Size(32, 32)
        Me._panel_new_icone_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._panel_new_icone_0.TabIndex = 31
        Me._panel_new_icone_0.TabStop = False
        Me._panel_new_icone_0.Visible = False
        '
        '_panel_icone_0
        '
        Me._panel_icone_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._panel_icone_0.ContextMenuStrip = Me.ContextMenuStrip_objet
        Me._panel_icone_0.Enabled = False
        Me._panel_icone_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._panel_icone_0.Image = My.Resources.Resources._28
        Me._panel_icone_0.Location = New System.Drawing.Point(0, 1)
        Me._panel_icone_0.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me._panel_icone_0.Name = "_panel_icone_0"
        Me._panel_icone_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._panel_icone_0.Size = New System.Drawing.Size(32, 32)
        Me._panel_icone_0.TabIndex = 27
        Me._panel_icone_0.TabStop = False
        Me._panel_icone_0.Visible = False
        '
        'ContextMenuStrip_objet
        '
        Me.ContextMenuStrip_objet.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuPopup
        Me.ContextMenuStrip_objet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip_objet.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_objet.Size = New System.Drawing.Size(130, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripMenuItem1.Text = "Ouvrir"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripMenuItem2.Text = "Supprimer"
        '
        'motif
        '
        Me.motif.AcceptsReturn = True
        Me.motif.BackColor = System.Drawing.SystemColors.Window
        Me.motif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.motif.Dock = System.Windows.Forms.DockStyle.Fill
        Me.motif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.motif.Location = New System.Drawing.Point(303, 1)
        Me.motif.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.motif.MaxLength = 60
        Me.motif.Name = "motif"
        Me.motif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.motif.Size = New System.Drawing.Size(40, 20)
        Me.motif.TabIndex = 24
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Control
        Me.Combo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Combo1.Location = New System.Drawing.Point(0, 0)
        Me.Combo1.Margin = New System.Windows.Forms.Padding(0)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(63, 21)
        Me.Combo1.Sorted = True
        Me.Combo1.TabIndex = 33
        Me.Combo1.Tag = "1"
        '
        '_Command3D6_3
        '
        Me._Command3D6_3.AutoSize = True
        Me._Command3D6_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Command3D6_3.BackColor = System.Drawing.Color.Transparent
        Me._Command3D6_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._Command3D6_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Command3D6_3.ForeColor = System.Drawing.Color.Maroon
        Me._Command3D6_3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Command3D6_3.Location = New System.Drawing.Point(294, 0)
        Me._Command3D6_3.Margin = New System.Windows.Forms.Padding(0)
        Me._Command3D6_3.Name = "_Command3D6_3"
        Me._Command3D6_3.Size = New System.Drawing.Size(6, 29)
        Me._Command3D6_3.TabIndex = 1
        Me._Command3D6_3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._Command3D6_3.UseVisualStyleBackColor = False
        '
        'Commandsup
        '
        Me.Commandsup.AutoSize = True
        Me.Commandsup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Commandsup.BackColor = System.Drawing.Color.Transparent
        Me.Commandsup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Commandsup.ForeColor = System.Drawing.Color.Maroon
        Me.Commandsup.Location = New System.Drawing.Point(31, 1)
        Me.Commandsup.Margin = New System.Windows.Forms.Padding(0)
        Me.Commandsup.Name = "Commandsup"
        Me.Commandsup.Size = New System.Drawing.Size(11, 23)
        Me.Commandsup.TabIndex = 7
        Me.Commandsup.Text = "Sup&primer"
        Me.Commandsup.UseVisualStyleBackColor = False
        '
        'btconscons
        '
        Me.btconscons.AutoSize = True
        Me.btconscons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btconscons.BackColor = System.Drawing.Color.Transparent
        Me.btconscons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btconscons.Image = CType(resources.GetObject("btconscons.Image"), System.Drawing.Image)
        Me.btconscons.Location = New System.Drawing.Point(0, 0)
        Me.btconscons.Margin = New System.Windows.Forms.Padding(0)
        Me.btconscons.Name = "btconscons"
        Me.btconscons.Size = New System.Drawing.Size(39, 23)
        Me.btconscons.TabIndex = 15
        Me.btconscons.Text = " "
        Me.btconscons.UseVisualStyleBackColor = False
        '
        'btconsordo
        '
        Me.btconsordo.AutoSize = True
        Me.btconsordo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btconsordo.BackColor = System.Drawing.Color.Transparent
        Me.btconsordo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btconsordo.Image = CType(resources.GetObject("btconsordo.Image"), System.Drawing.Image)
        Me.btconsordo.Location = New System.Drawing.Point(39, 0)
        Me.btconsordo.Margin = New System.Windows.Forms.Padding(0)
        Me.btconsordo.Name = "btconsordo"
        Me.btconsordo.Size = New System.Drawing.Size(39, 23)
        Me.btconsordo.TabIndex = 39
        Me.btconsordo.Text = " "
        Me.btconsordo.UseVisualStyleBackColor = False
        Me.btconsordo.Visible = False
        '
        '_Command3D6_2
        '
        Me._Command3D6_2.AutoSize = True
        Me._Command3D6_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Command3D6_2.BackColor = System.Drawing.Color.Transparent
        Me._Command3D6_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Command3D6_2.ForeColor = System.Drawing.Color.Maroon
        Me._Command3D6_2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me._Command3D6_2.Location = New System.Drawing.Point(294, 29)
        Me._Command3D6_2.Margin = New System.Windows.Forms.Padding(0)
        Me._Command3D6_2.Name = "_Command3D6_2"
        Me._Command3D6_2.Size = New System.Drawing.Size(6, 9)
        Me._Command3D6_2.TabIndex = 2
        Me._Command3D6_2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._Command3D6_2.UseVisualStyleBackColor = False
        Me._Command3D6_2.Visible = False
        '
        '_Command3D6_1
        '
        Me._Command3D6_1.AutoSize = True
        Me._Command3D6_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Command3D6_1.BackColor = System.Drawing.Color.Transparent
        Me._Command3D6_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Command3D6_1.ForeColor = System.Drawing.Color.Maroon
        Me._Command3D6_1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me._Command3D6_1.Location = New System.Drawing.Point(300, 29)
        Me._Command3D6_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Command3D6_1.Name = "_Command3D6_1"
        Me._Command3D6_1.Size = New System.Drawing.Size(63, 9)
        Me._Command3D6_1.TabIndex = 4
        Me._Command3D6_1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._Command3D6_1.UseVisualStyleBackColor = False
        Me._Command3D6_1.Visible = False
        '
        'Command3D1
        '
        Me.Command3D1.AutoSize = True
        Me.Command3D1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command3D1.BackColor = System.Drawing.Color.Transparent
        Me.Command3D1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3D1.ForeColor = System.Drawing.Color.Maroon
        Me.Command3D1.Location = New System.Drawing.Point(22, 1)
        Me.Command3D1.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3D1.Name = "Command3D1"
        Me.Command3D1.Size = New System.Drawing.Size(9, 23)
        Me.Command3D1.TabIndex = 6
        Me.Command3D1.Text = "&Corriger"
        Me.Command3D1.UseVisualStyleBackColor = False
        '
        '_Command3D6_0
        '
        Me._Command3D6_0.AutoSize = True
        Me._Command3D6_0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Command3D6_0.BackColor = System.Drawing.Color.Transparent
        Me._Command3D6_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Command3D6_0.ForeColor = System.Drawing.Color.Maroon
        Me._Command3D6_0.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me._Command3D6_0.Location = New System.Drawing.Point(0, 0)
        Me._Command3D6_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Command3D6_0.Name = "_Command3D6_0"
        Me._Command3D6_0.Size = New System.Drawing.Size(63, 29)
        Me._Command3D6_0.TabIndex = 3
        Me._Command3D6_0.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._Command3D6_0.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.TLP3_1.SetColumnSpan(Me.Text1, 2)
        Me.Text1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text1.CustomFormat = "dd/MM/yyyy"
        Me.Text1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Text1.Location = New System.Drawing.Point(258, 2)
        Me.Text1.Margin = New System.Windows.Forms.Padding(0, 2, 1, 0)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(104, 20)
        Me.Text1.TabIndex = 101
        '
        'Comboconsultation
        '
        Me.Comboconsultation.BackColor = System.Drawing.SystemColors.Control
        Me.Comboconsultation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Comboconsultation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboconsultation.Location = New System.Drawing.Point(345, 1)
        Me.Comboconsultation.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Comboconsultation.Name = "Comboconsultation"
        Me.Comboconsultation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboconsultation.Size = New System.Drawing.Size(17, 21)
        Me.Comboconsultation.Sorted = True
        Me.Comboconsultation.TabIndex = 4
        Me.Comboconsultation.Text = "Comboconsultation"
        '
        'Combosoustexte
        '
        Me.Combosoustexte.BackColor = System.Drawing.SystemColors.Control
        Me.Combosoustexte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combosoustexte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combosoustexte.Location = New System.Drawing.Point(345, 1)
        Me.Combosoustexte.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Combosoustexte.Name = "Combosoustexte"
        Me.Combosoustexte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combosoustexte.Size = New System.Drawing.Size(17, 21)
        Me.Combosoustexte.Sorted = True
        Me.Combosoustexte.TabIndex = 6
        '
        'Comboconsultype
        '
        Me.Comboconsultype.BackColor = System.Drawing.SystemColors.Control
        Me.Comboconsultype.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

End Class
