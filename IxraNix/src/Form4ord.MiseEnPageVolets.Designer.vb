Partial Class Form4ord
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeMiseEnPageVolets()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4ord))
        Me._SSPanel3_0.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SSPanel3.SetIndex(Me._SSPanel3_0, CType(0, Short))
        Me._SSPanel3_0.Location = New System.Drawing.Point(358, 6)
        Me._SSPanel3_0.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me._SSPanel3_0.Name = "_SSPanel3_0"
        Me._SSPanel3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SSPanel3_0.Size = New System.Drawing.Size(30, 25)
        Me._SSPanel3_0.TabIndex = 85
        Me._SSPanel3_0.Text = "Date"
        Me._SSPanel3_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_SSPanel3_2
        '
        Me._SSPanel3_2.AutoSize = True
        Me._SSPanel3_2.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SSPanel3.SetIndex(Me._SSPanel3_2, CType(2, Short))
        Me._SSPanel3_2.Location = New System.Drawing.Point(41, 4)
        Me._SSPanel3_2.Margin = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me._SSPanel3_2.Name = "_SSPanel3_2"
        Me._SSPanel3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TLP1.SetRowSpan(Me._SSPanel3_2, 2)
        Me._SSPanel3_2.Size = New System.Drawing.Size(43, 22)
        Me._SSPanel3_2.TabIndex = 84
        Me._SSPanel3_2.Text = "Prénom"
        Me._SSPanel3_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_SSPanel3_1
        '
        Me._SSPanel3_1.AutoSize = True
        Me._SSPanel3_1.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SSPanel3.SetIndex(Me._SSPanel3_1, CType(1, Short))
        Me._SSPanel3_1.Location = New System.Drawing.Point(0, 4)
        Me._SSPanel3_1.Margin = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me._SSPanel3_1.Name = "_SSPanel3_1"
        Me._SSPanel3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TLP1.SetRowSpan(Me._SSPanel3_1, 2)
        Me._SSPanel3_1.Size = New System.Drawing.Size(29, 22)
        Me._SSPanel3_1.TabIndex = 83
        Me._SSPanel3_1.Text = "Nom"
        Me._SSPanel3_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'text0
        '
        Me.text0.BackColor = System.Drawing.Color.White
        Me.text0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.text0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.text0.Location = New System.Drawing.Point(1888, 335)
        Me.text0.Name = "text0"
        Me.text0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.text0.Size = New System.Drawing.Size(54, 19)
        Me.text0.TabIndex = 46
        Me.text0.Text = "text0"
        Me.text0.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(29, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(12, 19)
        Me.Label7.TabIndex = 32
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(84, 4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(10, 19)
        Me.Label6.TabIndex = 31
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(33, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(322, 31)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Ordonnance du jour          "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Comboante_0
        '
        Me._Comboante_0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Comboante_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboante.SetIndex(Me._Comboante_0, CType(0, Short))
        Me._Comboante_0.Location = New System.Drawing.Point(337, 1)
        Me._Comboante_0.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_0.Name = "_Comboante_0"
        Me._Comboante_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_0.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_0.Sorted = True
        Me._Comboante_0.TabIndex = 62
        '
        '_Comboante_4
        '
        Me._Comboante_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Comboante_4.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboante.SetIndex(Me._Comboante_4, CType(4, Short))
        Me._Comboante_4.Location = New System.Drawing.Point(337, 1)
        Me._Comboante_4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_4.Name = "_Comboante_4"
        Me._Comboante_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_4.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_4.Sorted = True
        Me._Comboante_4.TabIndex = 74
        '
        '_Comboante_5
        '
        Me._Comboante_5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Comboante_5.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboante.SetIndex(Me._Comboante_5, CType(5, Short))
        Me._Comboante_5.Location = New System.Drawing.Point(337, 1)
        Me._Comboante_5.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_5.Name = "_Comboante_5"
        Me._Comboante_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_5.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_5.Sorted = True
        Me._Comboante_5.TabIndex = 77
        '
        '_Comboante_6
        '
        Me._Comboante_6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Comboante_6.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboante.SetIndex(Me._Comboante_6, CType(6, Short))
        Me._Comboante_6.Location = New System.Drawing.Point(337, 1)
        Me._Comboante_6.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_6.Name = "_Comboante_6"
        Me._Comboante_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_6.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_6.Sorted = True
        Me._Comboante_6.TabIndex = 80
        '
        '_Comboante_3
        '
        Me._Comboante_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Comboante_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboante.SetIndex(Me._Comboante_3, CType(3, Short))
        Me._Comboante_3.Location = New System.Drawing.Point(337, 1)
        Me._Comboante_3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_3.Name = "_Comboante_3"
        Me._Comboante_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_3.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_3.Sorted = True
        Me._Comboante_3.TabIndex = 71
        '
        '_Comboante_2
        '
        Me._Comboante_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Comboante_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboante.SetIndex(Me._Comboante_2, CType(2, Short))
        Me._Comboante_2.Location = New System.Drawing.Point(337, 1)
        Me._Comboante_2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_2.Name = "_Comboante_2"
        Me._Comboante_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_2.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_2.Sorted = True
        Me._Comboante_2.TabIndex = 68
        '
        '_Comboante_1
        '
        Me._Comboante_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Comboante_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me._Comboante_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboante.SetIndex(Me._Comboante_1, CType(1, Short))
        Me._Comboante_1.Location = New System.Drawing.Point(337, 1)
        Me._Comboante_1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._Comboante_1.Name = "_Comboante_1"
        Me._Comboante_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Comboante_1.Size = New System.Drawing.Size(17, 21)
        Me._Comboante_1.Sorted = True
        Me._Comboante_1.TabIndex = 64
        '
        '_textante_0
        '
        Me._textante_0.AcceptsReturn = True
        Me._textante_0.BackColor = System.Drawing.Color.White
        Me._textante_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_0, CType(0, Short))
        Me._textante_0.Location = New System.Drawing.Point(1, 23)
        Me._textante_0.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_0.MaxLength = 0
        Me._textante_0.Multiline = True
        Me._textante_0.Name = "_textante_0"
        Me._textante_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._textante_0.Size = New System.Drawing.Size(353, 45)
        Me._textante_0.TabIndex = 63
        '
        '_textante_1
        '
        Me._textante_1.AcceptsReturn = True
        Me._textante_1.BackColor = System.Drawing.SystemColors.Window
        Me._textante_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_1, CType(1, Short))
        Me._textante_1.Location = New System.Drawing.Point(1, 95)
        Me._textante_1.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_1.MaxLength = 0
        Me._textante_1.Multiline = True
        Me._textante_1.Name = "_textante_1"
        Me._textante_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._textante_1.Size = New System.Drawing.Size(353, 45)
        Me._textante_1.TabIndex = 65
        '
        '_textante_2
        '
        Me._textante_2.AcceptsReturn = True
        Me._textante_2.BackColor = System.Drawing.SystemColors.Window
        Me._textante_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_2, CType(2, Short))
        Me._textante_2.Location = New System.Drawing.Point(1, 167)
        Me._textante_2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_2.MaxLength = 0
        Me._textante_2.Multiline = True
        Me._textante_2.Name = "_textante_2"
        Me._textante_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._textante_2.Size = New System.Drawing.Size(353, 45)
        Me._textante_2.TabIndex = 69
        '
        '_textante_3
        '
        Me._textante_3.AcceptsReturn = True
        Me._textante_3.BackColor = System.Drawing.SystemColors.Window
        Me._textante_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_3, CType(3, Short))
        Me._textante_3.Location = New System.Drawing.Point(1, 239)
        Me._textante_3.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_3.MaxLength = 0
        Me._textante_3.Multiline = True
        Me._textante_3.Name = "_textante_3"
        Me._textante_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._textante_3.Size = New System.Drawing.Size(353, 44)
        Me._textante_3.TabIndex = 72
        '
        '_textante_4
        '
        Me._textante_4.AcceptsReturn = True
        Me._textante_4.BackColor = System.Drawing.SystemColors.Window
        Me._textante_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_4, CType(4, Short))
        Me._textante_4.Location = New System.Drawing.Point(1, 310)
        Me._textante_4.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_4.MaxLength = 0
        Me._textante_4.Multiline = True
        Me._textante_4.Name = "_textante_4"
        Me._textante_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._textante_4.Size = New System.Drawing.Size(353, 45)
        Me._textante_4.TabIndex = 75
        '
        '_textante_5
        '
        Me._textante_5.AcceptsReturn = True
        Me._textante_5.BackColor = System.Drawing.SystemColors.Window
        Me._textante_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_5, CType(5, Short))
        Me._textante_5.Location = New System.Drawing.Point(1, 382)
        Me._textante_5.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_5.MaxLength = 0
        Me._textante_5.Multiline = True
        Me._textante_5.Name = "_textante_5"
        Me._textante_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._textante_5.Size = New System.Drawing.Size(353, 45)
        Me._textante_5.TabIndex = 78
        '
        '_textante_6
        '
        Me._textante_6.AcceptsReturn = True
        Me._textante_6.BackColor = System.Drawing.SystemColors.Window
        Me._textante_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textante_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textante_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._textante_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textante.SetIndex(Me._textante_6, CType(6, Short))
        Me._textante_6.Location = New System.Drawing.Point(1, 454)
        Me._textante_6.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._textante_6.MaxLength = 0
        Me._textante_6.Multiline = True
        Me._textante_6.Name = "_textante_6"
        Me._textante_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._textante_6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._textante_6.Size = New System.Drawing.Size(353, 46)
        Me._textante_6.TabIndex = 81
        '
        'Panel3D4
        '
        Me.Panel3D4.AutoSize = True
        Me.Panel3D4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3D4.BackColor = System.Drawing.Color.Transparent
        Me.Panel3D4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3D4.ForeColor = System.Drawing.Color.Maroon
        Me.Panel3D4.Location = New System.Drawing.Point(24, 0)
        Me.Panel3D4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3D4.Name = "Panel3D4"
        Me.Panel3D4.Size = New System.Drawing.Size(456, 23)
        Me.Panel3D4.TabIndex = 166
        Me.Panel3D4.Text = "Prescription manuelle"
        Me.Panel3D4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Panel3D4.UseVisualStyleBackColor = False
        '
        'Panel3D2
        '
        Me.Panel3D2.AutoSize = True
        Me.Panel3D2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3D2.BackColor = System.Drawing.Color.Transparent
        Me.Panel3D2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3D2.ForeColor = System.Drawing.Color.Maroon
        Me.Panel3D2.Location = New System.Drawing.Point(134, 0)
        Me.Panel3D2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3D2.Name = "Panel3D2"
        Me.Panel3D2.Size = New System.Drawing.Size(346, 23)
        Me.Panel3D2.TabIndex = 167
        Me.Panel3D2.Text = "&Posologie manuelle"
        Me.Panel3D2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.ForeColor = System.Drawing.Color.Maroon
        Me.Button1.Location = New System.Drawing.Point(24, 0)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(456, 23)
        Me.Button1.TabIndex = 168
        Me.Button1.Text = "Ordonnance Type  &&  Examen complémentaire "
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.UseVisualStyleBackColor = False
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
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripMenuItem1.Text = "Ouvrir"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripMenuItem2.Text = "Supprimer"
        '
        'TLP0
        '
        Me.TLP0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0.ColumnCount = 4
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.Controls.Add(Me.TLP2, 0, 3)
        Me.TLP0.Controls.Add(Me.Line2, 0, 1)
        Me.TLP0.Controls.Add(Me.Line1, 1, 3)
        Me.TLP0.Controls.Add(Me.Os_BarreResize, 2, 3)
        Me.TLP0.Controls.Add(Me.TLP1, 0, 0)
        Me.TLP0.Controls.Add(Me.SSPanel4, 0, 2)
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Margin = New System.Windows.Forms.Padding(1)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.RowCount = 4
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Size = New System.Drawing.Size(694, 461)
        Me.TLP0.TabIndex = 171
        Me.TLP0.Visible = False
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TLP0.SetColumnSpan(Me.Line2, 4)
        Me.Line2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line2.Location = New System.Drawing.Point(0, 30)
        Me.Line2.Margin = New System.Windows.Forms.Padding(0)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(694, 4)
        Me.Line2.TabIndex = 172
        '
        'Line1
        '
        Me.Line1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Line1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Line1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line1.Location = New System.Drawing.Point(338, 47)
        Me.Line1.Margin = New System.Windows.Forms.Padding(0)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(4, 414)
        Me.Line1.TabIndex = 172
        '
        'TLP1
        '
        Me.TLP1.AccessibleDescription = "TLP1_tlp0_ab0_or0_sp3"
        Me.TLP1.AutoSize = True
        Me.TLP1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP1.ColumnCount = 16
        Me.TLP0.SetColumnSpan(Me.TLP1, 4)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TLP1.Controls.Add(Me.BTfermer, 14, 0)
        Me.TLP1.Controls.Add(Me.Bt_suite, 15, 0)
        Me.TLP1.Controls.Add(Me.BTimprimer, 12, 0)
        Me.TLP1.Controls.Add(Me.Btdirectprint, 7, 0)
        Me.TLP1.Controls.Add(Me.BTenregistrer, 5, 0)
        Me.TLP1.Controls.Add(Me.Btannuler, 4, 0)
        Me.TLP1.Controls.Add(Me.Label6, 3, 0)
        Me.TLP1.Controls.Add(Me._SSPanel3_2, 2, 0)
        Me.TLP1.Controls.Add(Me.Label7, 1, 0)
        Me.TLP1.Controls.Add(Me._SSPanel3_1, 0, 0)
        Me.TLP1.Controls.Add(Me.Bt_PDF, 6, 0)
        Me.TLP1.Controls.Add(Me.BTimprimer_Epres_a_C, 8, 0)
        Me.TLP1.Controls.Add(Me.BTimprimer_Epres_s_C, 10, 0)
        Me.TLP1.Controls.Add(Me.Combo_listeordo3, 9, 0)
        Me.TLP1.Controls.Add(Me.Combo_listeordo2, 11, 0)
        Me.TLP1.Controls.Add(Me.Combo_listeordo1, 13, 0)
        Me.TLP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP1.Location = New System.Drawing.Point(0, 0)
        Me.TLP1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP1.Name = "TLP1"
        Me.TLP1.RowCount = 2
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TLP1.Size = New System.Drawing.Size(694, 30)
        Me.TLP1.TabIndex = 170
        '
        'Bt_PDF
        '
        Me.Bt_PDF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_PDF.Image = CType(resources.GetObject("Bt_PDF.Image"), System.Drawing.Image)
        Me.Bt_PDF.Location = New System.Drawing.Point(230, 0)
        Me.Bt_PDF.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_PDF.Name = "Bt_PDF"
        Me.TLP1.SetRowSpan(Me.Bt_PDF, 2)
        Me.Bt_PDF.Size = New System.Drawing.Size(25, 30)
        Me.Bt_PDF.TabIndex = 100
        Me.Bt_PDF.TabStop = False
        Me.Bt_PDF.UseVisualStyleBackColor = True
        Me.Bt_PDF.Visible = False
        '
        'TLP3_3
        '
        Me.TLP3_3.AccessibleDescription = "TLP3_3_tlp3_ab0_or2_sp1"
        Me.TLP3_3.AutoSize = True
        Me.TLP3_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP3_3.ColumnCount = 3
        Me.TLP3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_3.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TLP3_3.Controls.Add(Me.P4, 2, 0)
        Me.TLP3_3.Controls.Add(Me.panel_new_liste, 0, 0)
        Me.TLP3_3.Controls.Add(Me._Command3D6_2, 1, 0)
        Me.TLP3_3.Controls.Add(Me._Command3D6_3, 1, 1)
        Me.TLP3_3.Controls.Add(Me._Command3D6_1, 2, 1)
        Me.TLP3_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_3.Location = New System.Drawing.Point(3, 236)
        Me.TLP3_3.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TLP3_3.Name = "TLP3_3"
        Me.TLP3_3.RowCount = 2
        Me.TLP3_3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3_3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3_3.Size = New System.Drawing.Size(497, 39)
        Me.TLP3_3.TabIndex = 344
        '
        'P4
        '
        Me.P4.AccessibleDescription = "P3_tlp3_3_ab0_or3_sp1"
        Me.P4.AutoSize = True
        Me.P4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.P4.BackColor = System.Drawing.Color.Transparent
        Me.P4.Controls.Add(Me.Panel3D7)
        Me.P4.Controls.Add(Me.Combo1)
        Me.P4.Controls.Add(Me._Command3D6_0)
        Me.P4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.P4.Location = New System.Drawing.Point(434, 0)
        Me.P4.Margin = New System.Windows.Forms.Padding(0)
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(63, 29)
        Me.P4.TabIndex = 342
        '
        'Panel3D7
        '
        Me.Panel3D7.AutoSize = True
        Me.Panel3D7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3D7.BackColor = System.Drawing.Color.Transparent
        Me.Panel3D7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3D7.ForeColor = System.Drawing.Color.Maroon
        Me.Panel3D7.Location = New System.Drawing.Point(0, 0)
        Me.Panel3D7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3D7.Name = "Panel3D7"
        Me.Panel3D7.Size = New System.Drawing.Size(63, 29)
        Me.Panel3D7.TabIndex = 339
        Me.Panel3D7.Text = "Modules"
        Me.Panel3D7.UseVisualStyleBackColor = False
        Me.Panel3D7.Visible = False
        '
        'TLP3_2
        '
        Me.TLP3_2.AccessibleDescription = "TLP3_2_tlp3_ab0_or5_sp1"
        Me.TLP3_2.AutoSize = True
        Me.TLP3_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP3_2.BackColor = System.Drawing.Color.Transparent
        Me.TLP3_2.ColumnCount = 9
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_2.Controls.Add(Me.TLP_Format, 1, 0)
        Me.TLP3_2.Controls.Add(Me.btinter, 5, 0)
        Me.TLP3_2.Controls.Add(Me.BTtalc, 4, 0)
        Me.TLP3_2.Controls.Add(Me.Commandrmo, 2, 0)
        Me.TLP3_2.Controls.Add(Me.Crmo, 3, 0)
        Me.TLP3_2.Controls.Add(Me.commandformat, 0, 0)
        Me.TLP3_2.Controls.Add(Me.SSRibbonALD, 7, 0)
        Me.TLP3_2.Controls.Add(Me.Btcdvidal, 6, 0)
        Me.TLP3_2.Controls.Add(Me.Checkbz, 8, 0)
        Me.TLP3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_2.Location = New System.Drawing.Point(3, 102)
        Me.TLP3_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3_2.Name = "TLP3_2"
        Me.TLP3_2.RowCount = 1
        Me.TLP3_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3_2.Size = New System.Drawing.Size(497, 25)
        Me.TLP3_2.TabIndex = 174
        '
        'TLP_Format
        '
        Me.TLP_Format.AutoSize = True
        Me.TLP_Format.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_Format.ColumnCount = 12
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP_Format.Controls.Add(Me.Button_police, 0, 0)
        Me.TLP_Format.Controls.Add(Me.Button_zoomP, 11, 0)
        Me.TLP_Format.Controls.Add(Me.Button_centre, 6, 0)
        Me.TLP_Format.Controls.Add(Me.Button_couleur, 1, 0)
        Me.TLP_Format.Controls.Add(Me.Button_gras, 2, 0)
        Me.TLP_Format.Controls.Add(Me.Button_souligne, 3, 0)
        Me.TLP_Format.Controls.Add(Me.Button_italique, 4, 0)
        Me.TLP_Format.Controls.Add(Me.Button_zoomM, 10, 0)
        Me.TLP_Format.Controls.Add(Me.Button_aligne_g, 5, 0)
        Me.TLP_Format.Controls.Add(Me.Button_aligne_d, 7, 0)
        Me.TLP_Format.Controls.Add(Me.Button_refaire, 9, 0)
        Me.TLP_Format.Controls.Add(Me.Button_defaire, 8, 0)
        Me.TLP_Format.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Format.Location = New System.Drawing.Point(33, 0)
        Me.TLP_Format.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Format.Name = "TLP_Format"
        Me.TLP_Format.RowCount = 1
        Me.TLP_Format.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Format.Size = New System.Drawing.Size(240, 25)
        Me.TLP_Format.TabIndex = 178
        Me.TLP_Format.Visible = False
        '
        'TLP3_1
        '
        Me.TLP3_1.AccessibleDescription = "TLP3_1_tlp3_ab0_or0_sp1"
        Me.TLP3_1.AutoSize = True
        Me.TLP3_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP3_1.ColumnCount = 5
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 92.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TLP3_1.Controls.Add(Me.Text1, 3, 0)
        Me.TLP3_1.Controls.Add(Me._Imagetab_4, 0, 0)
        Me.TLP3_1.Controls.Add(Me._SSPanel3_0, 2, 0)
        Me.TLP3_1.Controls.Add(Me.Label2, 1, 0)
        Me.TLP3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_1.Location = New System.Drawing.Point(3, 0)
        Me.TLP3_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3_1.Name = "TLP3_1"
        Me.TLP3_1.RowCount = 1
        Me.TLP3_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3_1.Size = New System.Drawing.Size(497, 31)
        Me.TLP3_1.TabIndex = 170
        '
        'TLP_ordo
        '
        Me.TLP_ordo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_ordo.BackColor = System.Drawing.Color.Transparent
        Me.TLP_ordo.ColumnCount = 2
        Me.TLP_ordo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_ordo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_ordo.Controls.Add(Me.TLP3_ordo, 1, 0)
        Me.TLP_ordo.Controls.Add(Me.Os, 0, 0)
        Me.TLP_ordo.Location = New System.Drawing.Point(726, 86)
        Me.TLP_ordo.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.TLP_ordo.Name = "TLP_ordo"
        Me.TLP_ordo.RowCount = 1
        Me.TLP_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_ordo.Size = New System.Drawing.Size(999, 278)
        Me.TLP_ordo.TabIndex = 175
        '
        'TLP3_ordo
        '
        Me.TLP3_ordo.AccessibleDescription = "TLP3_tlp0_ab3_or4_sp1"
        Me.TLP3_ordo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP3_ordo.ColumnCount = 1
        Me.TLP3_ordo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3_ordo.Controls.Add(Me.TLP_Combo_Ordo, 0, 3)
        Me.TLP3_ordo.Controls.Add(Me.TLP_Combo_Poso, 0, 2)
        Me.TLP3_ordo.Controls.Add(Me.TLP_Combo_presc, 0, 1)
        Me.TLP3_ordo.Controls.Add(Me.Panelsep, 0, 6)
        Me.TLP3_ordo.Controls.Add(Me.TLP3_1, 0, 0)
        Me.TLP3_ordo.Controls.Add(Me.TLP3_3, 0, 8)
        Me.TLP3_ordo.Controls.Add(Me.TLP3_2, 0, 4)
        Me.TLP3_ordo.Controls.Add(Me.Panel_border1, 0, 5)
        Me.TLP3_ordo.Controls.Add(Me.Panel_Border2, 0, 7)
        Me.TLP3_ordo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_ordo.Location = New System.Drawing.Point(499, 2)
        Me.TLP3_ordo.Margin = New System.Windows.Forms.Padding(0, 2, 0, 1)
        Me.TLP3_ordo.Name = "TLP3_ordo"
        Me.TLP3_ordo.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TLP3_ordo.RowCount = 9
        Me.TLP3_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP3_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TLP3_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP3_ordo.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3_ordo.Size = New System.Drawing.Size(500, 275)
        Me.TLP3_ordo.TabIndex = 345
        '
        'TLP_Combo_Ordo
        '
        Me.TLP_Combo_Ordo.AutoSize = True
        Me.TLP_Combo_Ordo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_Combo_Ordo.ColumnCount = 3
        Me.TLP_Combo_Ordo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_Combo_Ordo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Combo_Ordo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TLP_Combo_Ordo.Controls.Add(Me.Comboexamen, 2, 0)
        Me.TLP_Combo_Ordo.Controls.Add(Me.Button1, 1, 0)
        Me.TLP_Combo_Ordo.Controls.Add(Me.BTexam, 0, 0)
        Me.TLP_Combo_Ordo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Combo_Ordo.ForeColor = System.Drawing.SystemColors.Control
        Me.TLP_Combo_Ordo.Location = New System.Drawing.Point(3, 78)
        Me.TLP_Combo_Ordo.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.TLP_Combo_Ordo.Name = "TLP_Combo_Ordo"
        Me.TLP_Combo_Ordo.RowCount = 1
        Me.TLP_Combo_Ordo.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Combo_Ordo.Size = New System.Drawing.Size(497, 23)
        Me.TLP_Combo_Ordo.TabIndex = 178
        '
        'TLP_Combo_Poso
        '
        Me.TLP_Combo_Poso.AutoSize = True
        Me.TLP_Combo_Poso.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_Combo_Poso.ColumnCount = 3
        Me.TLP_Combo_Poso.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_Combo_Poso.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Combo_Poso.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TLP_Combo_Poso.Controls.Add(Me.comboposologie, 2, 0)
        Me.TLP_Combo_Poso.Controls.Add(Me.Panel3D2, 1, 0)
        Me.TLP_Combo_Poso.Controls.Add(Me.btposoassis, 0, 0)
        Me.TLP_Combo_Poso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Combo_Poso.Location = New System.Drawing.Point(3, 55)
        Me.TLP_Combo_Poso.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Combo_Poso.Name = "TLP_Combo_Poso"
        Me.TLP_Combo_Poso.RowCount = 1
        Me.TLP_Combo_Poso.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Combo_Poso.Size = New System.Drawing.Size(497, 23)
        Me.TLP_Combo_Poso.TabIndex = 178
        '
        'TLP_Combo_presc
        '
        Me.TLP_Combo_presc.AutoSize = True
        Me.TLP_Combo_presc.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_Combo_presc.ColumnCount = 3
        Me.TLP_Combo_presc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_Combo_presc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Combo_presc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TLP_Combo_presc.Controls.Add(Me.Comboordonnance, 2, 0)
        Me.TLP_Combo_presc.Controls.Add(Me.Panel3D4, 1, 0)
        Me.TLP_Combo_presc.Controls.Add(Me.BTordo, 0, 0)
        Me.TLP_Combo_presc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Combo_presc.Location = New System.Drawing.Point(3, 32)
        Me.TLP_Combo_presc.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TLP_Combo_presc.Name = "TLP_Combo_presc"
        Me.TLP_Combo_presc.RowCount = 1
        Me.TLP_Combo_presc.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Combo_presc.Size = New System.Drawing.Size(497, 23)
        Me.TLP_Combo_presc.TabIndex = 178
        '
        'Panelsep
        '
        Me.Panelsep.BackColor = System.Drawing.Color.Transparent
        Me.Panelsep.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.Panelsep.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panelsep.Location = New System.Drawing.Point(3, 179)
        Me.Panelsep.Margin = New System.Windows.Forms.Padding(0)
        Me.Panelsep.Name = "Panelsep"
        Me.Panelsep.Size = New System.Drawing.Size(497, 3)
        Me.Panelsep.TabIndex = 177
        '
        'Panel_border1
        '
        Me.Panel_border1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel_border1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_border1.Controls.Add(Me.ordonnance)
        Me.Panel_border1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_border1.Location = New System.Drawing.Point(4, 127)
        Me.Panel_border1.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Panel_border1.Name = "Panel_border1"
        Me.Panel_border1.Size = New System.Drawing.Size(496, 52)
        Me.Panel_border1.TabIndex = 345
        '
        'Panel_Border2
        '
        Me.Panel_Border2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Border2.Controls.Add(Me.ordo2)
        Me.Panel_Border2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Border2.Location = New System.Drawing.Point(4, 182)
        Me.Panel_Border2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Panel_Border2.Name = "Panel_Border2"
        Me.Panel_Border2.Size = New System.Drawing.Size(496, 52)
        Me.Panel_Border2.TabIndex = 346
        '
        'TLP2_2
        '
        Me.TLP2_2.AccessibleDescription = "TLP2_2_tlp2_ab2_or0_sp1"
        Me.TLP2_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP2_2.BackColor = System.Drawing.Color.Transparent
        Me.TLP2_2.ColumnCount = 6
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP2_2.Controls.Add(Me.TLP_Ante, 3, 0)
        Me.TLP2_2.Controls.Add(Me.TLP2_2_1, 0, 0)
        Me.TLP2_2.Controls.Add(Me.SSPanelflash, 1, 0)
        Me.TLP2_2.Controls.Add(Me.AnteStruct1, 4, 0)
        Me.TLP2_2.Controls.Add(Me.TLP_info, 2, 0)
        Me.TLP2_2.Controls.Add(Me.ListView_DMP, 5, 0)
        Me.TLP2_2.Location = New System.Drawing.Point(2, 480)
        Me.TLP2_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP2_2.Name = "TLP2_2"
        Me.TLP2_2.RowCount = 1
        Me.TLP2_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_2.Size = New System.Drawing.Size(2130, 500)
        Me.TLP2_2.TabIndex = 176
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
        Me.TLP_Ante.Location = New System.Drawing.Point(1062, 0)
        Me.TLP_Ante.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Ante.Name = "TLP_Ante"
        Me.TLP_Ante.RowCount = 20
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TLP_Ante.Size = New System.Drawing.Size(354, 500)
        Me.TLP_Ante.TabIndex = 345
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
        Me.Panel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel1.Size = New System.Drawing.Size(354, 23)
        Me.Panel1.TabIndex = 173
        '
        '_Pante_0
        '
        Me._Pante_0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Pante_0.AutoSize = True
        Me._Pante_0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_0.BackColor = System.Drawing.Color.Transparent
        Me._Pante_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me._Pante_0.FlatAppearance.BorderSize = 0
        Me._Pante_0.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_0.Location = New System.Drawing.Point(0, 0)
        Me._Pante_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_0.Name = "_Pante_0"
        Me._Pante_0.Size = New System.Drawing.Size(337, 23)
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
        Me.Panel5.Location = New System.Drawing.Point(0, 287)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.RowCount = 1
        Me.Panel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel5.Size = New System.Drawing.Size(354, 23)
        Me.Panel5.TabIndex = 177
        '
        '_Pante_4
        '
        Me._Pante_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Pante_4.AutoSize = True
        Me._Pante_4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_4.BackColor = System.Drawing.Color.Transparent
        Me._Pante_4.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_4.Location = New System.Drawing.Point(0, 0)
        Me._Pante_4.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_4.Name = "_Pante_4"
        Me._Pante_4.Size = New System.Drawing.Size(337, 23)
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
        Me.Panel6.Location = New System.Drawing.Point(0, 359)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.RowCount = 1
        Me.Panel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel6.Size = New System.Drawing.Size(354, 23)
        Me.Panel6.TabIndex = 178
        '
        '_Pante_5
        '
        Me._Pante_5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Pante_5.AutoSize = True
        Me._Pante_5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_5.BackColor = System.Drawing.Color.Transparent
        Me._Pante_5.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_5.Location = New System.Drawing.Point(0, 0)
        Me._Pante_5.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_5.Name = "_Pante_5"
        Me._Pante_5.Size = New System.Drawing.Size(337, 23)
        Me._Pante_5.TabIndex = 80
        Me._Pante_5.Text = "Allergies"
        Me._Pante_5.UseVisualStyleBackColor = False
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
        Me.Panel7.Location = New System.Drawing.Point(0, 431)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.RowCount = 1
        Me.Panel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel7.Size = New System.Drawing.Size(354, 23)
        Me.Panel7.TabIndex = 179
        '
        '_Pante_6
        '
        Me._Pante_6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Pante_6.AutoSize = True
        Me._Pante_6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._Pante_6.BackColor = System.Drawing.Color.Transparent
        Me._Pante_6.ForeColor = System.Drawing.Color.Maroon
        Me._Pante_6.Location = New System.Drawing.Point(0, 0)
        Me._Pante_6.Margin = New System.Windows.Forms.Padding(0)
        Me._Pante_6.Name = "_Pante_6"
        Me._Pante_6.Size = New System.Drawing.Size(337, 23)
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
    End Sub

End Class
