Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Public WithEvents btSynapse As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeMiseEnPageVolets()
        Me.Comboconsultype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboconsultype.Location = New System.Drawing.Point(24, 0)
        Me.Comboconsultype.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Comboconsultype.Name = "Comboconsultype"
        Me.Comboconsultype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboconsultype.Size = New System.Drawing.Size(338, 21)
        Me.Comboconsultype.TabIndex = 9
        '
        'text2
        '
        Me.text2.AutoEllipsis = True
        Me.text2.BackColor = System.Drawing.Color.Transparent
        Me.text2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text2.ForeColor = System.Drawing.Color.Black
        Me.text2.Margin = New System.Windows.Forms.Padding(0)
        Me.text2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.text2.TabIndex = 46
        Me.text2.AutoSize = True
        Me.text2.Name = "text2"
        '
        '_SSPanel3_1
        '
        Me._SSPanel3_1.AutoEllipsis = True
        Me._SSPanel3_1.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_1.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_1.Text = "Nom :"
        Me._SSPanel3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_1.TabIndex = 41
        Me._SSPanel3_1.AutoSize = True
        Me._SSPanel3_1.Name = "_SSPanel3_1"
        Me.SSPanel3.SetIndex(Me._SSPanel3_1, CType(1, Short))
        '
        '_SSPanel3_2
        '
        Me._SSPanel3_2.AutoEllipsis = True
        Me._SSPanel3_2.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_2.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_2.Text = "Prénom :"
        Me._SSPanel3_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_2.TabIndex = 43
        Me._SSPanel3_2.AutoSize = True
        Me._SSPanel3_2.Name = "_SSPanel3_2"
        Me.SSPanel3.SetIndex(Me._SSPanel3_2, CType(2, Short))
        '
        '_SSPanel3_4
        '
        Me._SSPanel3_4.AutoEllipsis = True
        Me._SSPanel3_4.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_4.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_4.Text = "Age :"
        Me._SSPanel3_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_4.TabIndex = 45
        Me._SSPanel3_4.AutoSize = True
        Me._SSPanel3_4.Name = "_SSPanel3_4"
        Me.SSPanel3.SetIndex(Me._SSPanel3_4, CType(4, Short))
        '
        '_SSPanel3_0
        '
        Me._SSPanel3_0.AutoEllipsis = True
        Me._SSPanel3_0.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_0.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_0.Text = "Date"
        Me._SSPanel3_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_0.TabIndex = 100
        Me._SSPanel3_0.AutoSize = True
        Me._SSPanel3_0.Name = "_SSPanel3_0"
        Me.SSPanel3.SetIndex(Me._SSPanel3_0, CType(0, Short))
        '
        'text0
        '
        Me.text0.BackColor = System.Drawing.SystemColors.Window
        Me.text0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.text0.Location = New System.Drawing.Point(0, 0)
        Me.text0.Size = New System.Drawing.Size(1, 1)
        Me.text0.TabIndex = 47
        Me.text0.Visible = False
        Me.text0.Name = "text0"
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.TabIndex = 48
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.TabIndex = 44
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.TabIndex = 42
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.TabIndex = 45
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        '
        'Panel3D4
        '
        Me.Panel3D4.BackColor = System.Drawing.Color.Transparent
        Me.Panel3D4.Location = New System.Drawing.Point(0, 0)
        Me.Panel3D4.Size = New System.Drawing.Size(75, 23)
        Me.Panel3D4.TabStop = False
        Me.Panel3D4.Text = "Antécédents"
        Me.Panel3D4.UseVisualStyleBackColor = False
        Me.Panel3D4.Visible = False
        Me.Panel3D4.Name = "Panel3D4"
        '
        'Panel3D1
        '
        Me.Panel3D1.BackColor = System.Drawing.Color.Transparent
        Me.Panel3D1.Location = New System.Drawing.Point(0, 0)
        Me.Panel3D1.Size = New System.Drawing.Size(75, 23)
        Me.Panel3D1.TabStop = False
        Me.Panel3D1.Text = "Consultation"
        Me.Panel3D1.UseVisualStyleBackColor = False
        Me.Panel3D1.Visible = False
        Me.Panel3D1.Name = "Panel3D1"
        '
        'Panel3D3
        '
        Me.Panel3D3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3D3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3D3.Size = New System.Drawing.Size(75, 23)
        Me.Panel3D3.TabStop = False
        Me.Panel3D3.Text = "Résumé"
        Me.Panel3D3.UseVisualStyleBackColor = False
        Me.Panel3D3.Visible = False
        Me.Panel3D3.Name = "Panel3D3"
        '
        'SSLabel_nbrC
        '
        Me.SSLabel_nbrC.AutoEllipsis = True
        Me.SSLabel_nbrC.BackColor = System.Drawing.Color.Transparent
        Me.SSLabel_nbrC.Dock = System.Windows.Forms.DockStyle.None
        Me.SSLabel_nbrC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SSLabel_nbrC.Margin = New System.Windows.Forms.Padding(0)
        Me.SSLabel_nbrC.Text = "0/0"
        Me.SSLabel_nbrC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SSLabel_nbrC.TabIndex = 160
        Me.SSLabel_nbrC.AutoSize = True
        Me.SSLabel_nbrC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SSLabel_nbrC.Location = New System.Drawing.Point(100, 470)
        Me.SSLabel_nbrC.Size = New System.Drawing.Size(30, 13)
        Me.SSLabel_nbrC.Name = "SSLabel_nbrC"
        '
        'TLP0
        '
        Me.TLP0.ColumnCount = 3
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.0!))
        Me.TLP0.Controls.Add(Me.TLP1, 0, 0)
        Me.TLP0.Controls.Add(Me.Line2, 0, 1)
        Me.TLP0.Controls.Add(Me.SSPanel2, 0, 2)
        Me.TLP0.Controls.Add(Me.TLP2, 0, 3)
        Me.TLP0.Controls.Add(Me.Line1, 1, 3)
        Me.TLP0.Controls.Add(Me.TLP3, 2, 3)
        Me.TLP0.SetColumnSpan(Me.TLP1, 3)
        Me.TLP0.SetColumnSpan(Me.Line2, 3)
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.RowCount = 4
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Size = New System.Drawing.Size(1000, 500)
        Me.TLP0.TabIndex = 0
        '
        'TLP1
        '
        Me.TLP1.ColumnCount = 13
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TLP1.Controls.Add(Me._SSPanel3_1, 0, 0)
        Me.TLP1.Controls.Add(Me.Label2, 1, 0)
        Me.TLP1.Controls.Add(Me._SSPanel3_2, 2, 0)
        Me.TLP1.Controls.Add(Me.Label3, 3, 0)
        Me.TLP1.Controls.Add(Me._SSPanel3_4, 4, 0)
        Me.TLP1.Controls.Add(Me.Label4, 5, 0)
        Me.TLP1.Controls.Add(Me.Label5, 6, 0)
        Me.TLP1.Controls.Add(Me.text2, 7, 0)
        Me.TLP1.Controls.Add(Me.Btannuler, 9, 0)
        Me.TLP1.Controls.Add(Me.BTenregistrer, 10, 0)
        Me.TLP1.Controls.Add(Me.BTfermer, 11, 0)
        Me.TLP1.Controls.Add(Me.Bt_suite, 12, 0)
        Me.TLP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP1.Name = "TLP1"
        Me.TLP1.RowCount = 1
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP1.Size = New System.Drawing.Size(1000, 30)
        Me.TLP1.TabIndex = 1
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.Color.Gray
        Me.Line1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line1.Margin = New System.Windows.Forms.Padding(0)
        Me.Line1.Size = New System.Drawing.Size(4, 400)
        Me.Line1.TabIndex = 2
        Me.Line1.Name = "Line1"
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.Color.Gray
        Me.Line2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line2.Margin = New System.Windows.Forms.Padding(0)
        Me.Line2.Size = New System.Drawing.Size(1000, 4)
        Me.Line2.TabIndex = 3
        Me.Line2.Name = "Line2"
        '
        'TLP3
        '
        Me.TLP3.ColumnCount = 1
        Me.TLP3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3.Controls.Add(Me.TLP3_1, 0, 0)
        Me.TLP3.Controls.Add(Me.TLP3_1_consultType, 0, 1)
        Me.TLP3.Controls.Add(Me.TLP3_1_pathologie, 0, 2)
        Me.TLP3.Controls.Add(Me.TLP3_1_detail, 0, 3)
        Me.TLP3.Controls.Add(Me.TLP3_2, 0, 4)
        Me.TLP3.Controls.Add(Me.Panel_Border, 0, 5)
        Me.TLP3.Controls.Add(Me.TLP3_3, 0, 6)
        Me.TLP3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3.Name = "TLP3"
        Me.TLP3.RowCount = 7
        Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3.Size = New System.Drawing.Size(600, 460)
        Me.TLP3.TabIndex = 4
        '
        'TLP3_1
        '
        Me.TLP3_1.ColumnCount = 9
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TLP3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TLP3_1.Controls.Add(Me._SSPanel3_3, 0, 0)
        Me.TLP3_1.Controls.Add(Me.ComboChoixMotif, 1, 0)
        Me.TLP3_1.Controls.Add(Me.Combomotif, 2, 0)
        Me.TLP3_1.Controls.Add(Me.motif, 3, 0)
        Me.TLP3_1.Controls.Add(Me.Command1, 4, 0)
        Me.TLP3_1.Controls.Add(Me.btSynapse, 5, 0)
        Me.TLP3_1.Controls.Add(Me._SSPanel3_0, 6, 0)
        Me.TLP3_1.Controls.Add(Me.Text1, 7, 0)
        Me.TLP3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3_1.Name = "TLP3_1"
        Me.TLP3_1.RowCount = 1
        Me.TLP3_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP3_1.Size = New System.Drawing.Size(600, 24)
        Me.TLP3_1.TabIndex = 0
        '
        'btSynapse
        '
        Me.btSynapse.BackColor = System.Drawing.Color.Transparent
        Me.btSynapse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btSynapse.Margin = New System.Windows.Forms.Padding(0)
        Me.btSynapse.Size = New System.Drawing.Size(26, 24)
        Me.btSynapse.TabIndex = 25
        Me.btSynapse.Text = "S"
        Me.btSynapse.UseVisualStyleBackColor = False
        Me.btSynapse.Name = "btSynapse"
        Me.ToolTip1.SetToolTip(Me.btSynapse, "Synapse")
        '
        'TLP3_1_consultType
        '
        Me.TLP3_1_consultType.ColumnCount = 2
        Me.TLP3_1_consultType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP3_1_consultType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3_1_consultType.Controls.Add(Me.BTconsultype, 0, 0)
        Me.TLP3_1_consultType.Controls.Add(Me.Comboconsultype, 1, 0)
        Me.TLP3_1_consultType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_1_consultType.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3_1_consultType.Name = "TLP3_1_consultType"
        Me.TLP3_1_consultType.RowCount = 1
        Me.TLP3_1_consultType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP3_1_consultType.Size = New System.Drawing.Size(600, 23)
        Me.TLP3_1_consultType.TabIndex = 1
        '
        'TLP3_1_pathologie
        '
        Me.TLP3_1_pathologie.ColumnCount = 2
        Me.TLP3_1_pathologie.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP3_1_pathologie.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3_1_pathologie.Controls.Add(Me.BTPathologieType, 0, 0)
        Me.TLP3_1_pathologie.Controls.Add(Me.Comboconsultation, 1, 0)
        Me.TLP3_1_pathologie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_1_pathologie.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3_1_pathologie.Name = "TLP3_1_pathologie"
        Me.TLP3_1_pathologie.RowCount = 1
        Me.TLP3_1_pathologie.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP3_1_pathologie.Size = New System.Drawing.Size(600, 23)
        Me.TLP3_1_pathologie.TabIndex = 2
        '
        'TLP3_1_detail
        '
        Me.TLP3_1_detail.ColumnCount = 2
        Me.TLP3_1_detail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3_1_detail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TLP3_1_detail.Controls.Add(Me.Combosoustexte, 1, 0)
        Me.TLP3_1_detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_1_detail.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3_1_detail.Name = "TLP3_1_detail"
        Me.TLP3_1_detail.RowCount = 1
        Me.TLP3_1_detail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP3_1_detail.Size = New System.Drawing.Size(600, 23)
        Me.TLP3_1_detail.TabIndex = 3
        '
        'TLP3_2
        '
        Me.TLP3_2.ColumnCount = 2
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TLP3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3_2.Controls.Add(Me.commandformat, 0, 0)
        Me.TLP3_2.Controls.Add(Me.panelformat, 1, 0)
        Me.TLP3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3_2.Name = "TLP3_2"
        Me.TLP3_2.RowCount = 1
        Me.TLP3_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TLP3_2.Size = New System.Drawing.Size(600, 22)
        Me.TLP3_2.TabIndex = 4
        '
        'panelformat
        '
        Me.panelformat.ColumnCount = 13
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelformat.Controls.Add(Me.Button_police, 0, 0)
        Me.panelformat.Controls.Add(Me.Button_couleur, 1, 0)
        Me.panelformat.Controls.Add(Me.Button_gras, 2, 0)
        Me.panelformat.Controls.Add(Me.Button_souligne, 3, 0)
        Me.panelformat.Controls.Add(Me.Button_italique, 4, 0)
        Me.panelformat.Controls.Add(Me.Button_aligne_g, 5, 0)
        Me.panelformat.Controls.Add(Me.Button_centre, 6, 0)
        Me.panelformat.Controls.Add(Me.Button_aligne_d, 7, 0)
        Me.panelformat.Controls.Add(Me.Button_defaire, 8, 0)
        Me.panelformat.Controls.Add(Me.Button_refaire, 9, 0)
        Me.panelformat.Controls.Add(Me.Button_zoomM, 10, 0)
        Me.panelformat.Controls.Add(Me.Button_zoomP, 11, 0)
        Me.panelformat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelformat.Margin = New System.Windows.Forms.Padding(0)
        Me.panelformat.Name = "panelformat"
        Me.panelformat.RowCount = 1
        Me.panelformat.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.Size = New System.Drawing.Size(567, 22)
        Me.panelformat.TabIndex = 12
        '
        'Panel_Border
        '
        Me.Panel_Border.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Border.Controls.Add(Me.consultation)
        Me.Panel_Border.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Border.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Border.Name = "Panel_Border"
        Me.Panel_Border.Size = New System.Drawing.Size(600, 276)
        Me.Panel_Border.TabIndex = 5
        '
        'TLP3_3
        '
        Me.TLP3_3.ColumnCount = 3
        Me.TLP3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TLP3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TLP3_3.Controls.Add(Me.panel_new_liste, 0, 0)
        Me.TLP3_3.Controls.Add(Me._Command3D6_2, 1, 0)
        Me.TLP3_3.Controls.Add(Me._Command3D6_3, 1, 1)
        Me.TLP3_3.Controls.Add(Me.P4, 2, 0)
        Me.TLP3_3.Controls.Add(Me._Command3D6_1, 2, 1)
        Me.TLP3_3.SetRowSpan(Me.panel_new_liste, 2)
        Me.TLP3_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3_3.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3_3.Name = "TLP3_3"
        Me.TLP3_3.RowCount = 2
        Me.TLP3_3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TLP3_3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TLP3_3.Size = New System.Drawing.Size(600, 38)
        Me.TLP3_3.TabIndex = 6
        '
        'P4
        '
        Me.P4.Controls.Add(Me.Panel3D7)
        Me.P4.Controls.Add(Me._Command3D6_0)
        Me.P4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.P4.Margin = New System.Windows.Forms.Padding(0)
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(63, 29)
        Me.P4.TabIndex = 3
        '
        'Panel3D7
        '
        Me.Panel3D7.BackColor = System.Drawing.Color.Transparent
        Me.Panel3D7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3D7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3D7.Size = New System.Drawing.Size(63, 29)
        Me.Panel3D7.TabIndex = 0
        Me.Panel3D7.UseVisualStyleBackColor = False
        Me.Panel3D7.Visible = False
        Me.Panel3D7.Name = "Panel3D7"
        '
        'TLP2_2
        '
        Me.TLP2_2.ColumnCount = 6
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TLP2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TLP2_2.Controls.Add(Me.TLP2_2_1, 0, 0)
        Me.TLP2_2.Controls.Add(Me.SSPanelflash, 1, 0)
        Me.TLP2_2.Controls.Add(Me.TLP_info, 2, 0)
        Me.TLP2_2.Controls.Add(Me.TLP_Ante, 3, 0)
        Me.TLP2_2.Controls.Add(Me.AnteStruct1, 4, 0)
        Me.TLP2_2.Controls.Add(Me.WebView22, 5, 0)
        Me.TLP2_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP2_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP2_2.Name = "TLP2_2"
        Me.TLP2_2.RowCount = 1
        Me.TLP2_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_2.Location = New System.Drawing.Point(0, 32)
        Me.TLP2_2.Size = New System.Drawing.Size(362, 407)
        Me.TLP2_2.TabIndex = 1
        '
        'TLP2_2_1
        '
        Me.TLP2_2_1.ColumnCount = 1
        Me.TLP2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_2_1.Controls.Add(Me.TLP2_2_1_1, 0, 0)
        Me.TLP2_2_1.Controls.Add(Me.TLP2_2_1_2, 0, 1)
        Me.TLP2_2_1.Controls.Add(Me.TLP2_2_1_3, 0, 2)
        Me.TLP2_2_1.Controls.Add(Me.panel_liste, 0, 3)
        Me.TLP2_2_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP2_2_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP2_2_1.Name = "TLP2_2_1"
        Me.TLP2_2_1.RowCount = 4
        Me.TLP2_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP2_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP2_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP2_2_1.Size = New System.Drawing.Size(362, 407)
        Me.TLP2_2_1.TabIndex = 0
        '
        'TLP2_2_1_1
        '
        Me.TLP2_2_1_1.ColumnCount = 10
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_2_1_1.Controls.Add(Me.SSCommand3, 0, 0)
        Me.TLP2_2_1_1.Controls.Add(Me.Command3D1, 1, 0)
        Me.TLP2_2_1_1.Controls.Add(Me.Commandsup, 2, 0)
        Me.TLP2_2_1_1.Controls.Add(Me.sscommand2, 3, 0)
        Me.TLP2_2_1_1.Controls.Add(Me.SScommand1, 4, 0)
        Me.TLP2_2_1_1.Controls.Add(Me.Command3D2, 5, 0)
        Me.TLP2_2_1_1.Controls.Add(Me.Command3D3, 6, 0)
        Me.TLP2_2_1_1.Controls.Add(Me.Labelnbs, 7, 0)
        Me.TLP2_2_1_1.Controls.Add(Me.Combodate, 8, 0)
        Me.TLP2_2_1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP2_2_1_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP2_2_1_1.Name = "TLP2_2_1_1"
        Me.TLP2_2_1_1.RowCount = 1
        Me.TLP2_2_1_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP2_2_1_1.Size = New System.Drawing.Size(362, 23)
        Me.TLP2_2_1_1.TabIndex = 0
        '
        'TLP2_2_1_2
        '
        Me.TLP2_2_1_2.ColumnCount = 3
        Me.TLP2_2_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TLP2_2_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TLP2_2_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_2_1_2.Controls.Add(Me.btconscons, 0, 0)
        Me.TLP2_2_1_2.Controls.Add(Me.btconsordo, 1, 0)
        Me.TLP2_2_1_2.Controls.Add(Me.Combo1, 2, 0)
        Me.TLP2_2_1_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP2_2_1_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP2_2_1_2.Name = "TLP2_2_1_2"
        Me.TLP2_2_1_2.RowCount = 1
        Me.TLP2_2_1_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP2_2_1_2.Size = New System.Drawing.Size(362, 23)
        Me.TLP2_2_1_2.TabIndex = 1
        '
        'TLP2_2_1_3
        '
        Me.TLP2_2_1_3.ColumnCount = 1
        Me.TLP2_2_1_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_2_1_3.Controls.Add(Me.Panel8, 0, 0)
        Me.TLP2_2_1_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP2_2_1_3.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP2_2_1_3.Name = "TLP2_2_1_3"
        Me.TLP2_2_1_3.RowCount = 1
        Me.TLP2_2_1_3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_2_1_3.Size = New System.Drawing.Size(362, 324)
        Me.TLP2_2_1_3.TabIndex = 2
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Text3)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(362, 324)
        Me.Panel8.TabIndex = 0
        '
        'panel_liste
        '
        Me.panel_liste.Controls.Add(Me._panel_icone_0)
        Me.panel_liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_liste.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_liste.Name = "panel_liste"
        Me.panel_liste.Size = New System.Drawing.Size(362, 35)
        Me.panel_liste.TabIndex = 3
        '
        'TLP_info
        '
        Me.TLP_info.ColumnCount = 4
        Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TLP_info.Controls.Add(Me.Label8, 0, 0)
        Me.TLP_info.Controls.Add(Me._textinf1_0, 1, 0)
        Me.TLP_info.Controls.Add(Me.Label44, 2, 0)
        Me.TLP_info.Controls.Add(Me._textinf2_0, 3, 0)
        Me.TLP_info.Controls.Add(Me.Label21, 0, 1)
        Me.TLP_info.Controls.Add(Me._textinf1_1, 1, 1)
        Me.TLP_info.Controls.Add(Me.Label45, 2, 1)
        Me.TLP_info.Controls.Add(Me._textinf2_1, 3, 1)
        Me.TLP_info.Controls.Add(Me.Label43, 0, 2)
        Me.TLP_info.Controls.Add(Me._textinf1_5, 1, 2)
        Me.TLP_info.Controls.Add(Me.Label46, 2, 2)
        Me.TLP_info.Controls.Add(Me._textinf2_5, 3, 2)
        Me.TLP_info.Controls.Add(Me.SSCheckDFG, 0, 3)
        Me.TLP_info.Controls.Add(Me._textinf1_7, 1, 3)
        Me.TLP_info.Controls.Add(Me.Label14, 2, 3)
        Me.TLP_info.Controls.Add(Me._textinf2_7, 3, 3)
        Me.TLP_info.Controls.Add(Me.Label27, 0, 4)
        Me.TLP_info.Controls.Add(Me.Label_clairance, 1, 4)
        Me.TLP_info.Controls.Add(Me.Label6, 2, 4)
        Me.TLP_info.Controls.Add(Me.Label24, 0, 5)
        Me.TLP_info.Controls.Add(Me.Label_IMC, 1, 5)
        Me.TLP_info.Controls.Add(Me.Label_commentIMC, 2, 5)
        Me.TLP_info.Controls.Add(Me.Label26, 0, 6)
        Me.TLP_info.Controls.Add(Me.Label_Lorentz, 1, 6)
        Me.TLP_info.Controls.Add(Me.Label25, 2, 6)
        Me.TLP_info.Controls.Add(Me._Label9_1, 0, 7)
        Me.TLP_info.Controls.Add(Me.ComboHepatique, 2, 7)
        Me.TLP_info.Controls.Add(Me.Label_line_info1, 0, 8)
        Me.TLP_info.Controls.Add(Me._Label9_18, 0, 9)
        Me.TLP_info.Controls.Add(Me._textinf2_6, 1, 9)
        Me.TLP_info.Controls.Add(Me._Label9_19, 2, 9)
        Me.TLP_info.Controls.Add(Me.LabelNbSem, 3, 9)
        Me.TLP_info.Controls.Add(Me.SSCheckAllait, 0, 10)
        Me.TLP_info.Controls.Add(Me.Label7, 2, 10)
        Me.TLP_info.Controls.Add(Me._textinf2_8, 3, 10)
        Me.TLP_info.Controls.Add(Me.Label_line_info2, 0, 11)
        Me.TLP_info.Controls.Add(Me.Label48, 0, 12)
        Me.TLP_info.Controls.Add(Me._textinf1_2, 1, 12)
        Me.TLP_info.Controls.Add(Me.Label51, 2, 12)
        Me.TLP_info.Controls.Add(Me._textinf2_2, 3, 12)
        Me.TLP_info.Controls.Add(Me.Label49, 0, 13)
        Me.TLP_info.Controls.Add(Me._textinf1_3, 1, 13)
        Me.TLP_info.Controls.Add(Me.Label52, 2, 13)
        Me.TLP_info.Controls.Add(Me._textinf2_3, 3, 13)
        Me.TLP_info.Controls.Add(Me.Label50, 0, 14)
        Me.TLP_info.Controls.Add(Me._textinf1_4, 1, 14)
        Me.TLP_info.Controls.Add(Me.Label53, 2, 14)
        Me.TLP_info.Controls.Add(Me._textinf2_4, 3, 14)
        Me.TLP_info.Controls.Add(Me.Label_line_info3, 0, 15)
        Me.TLP_info.Controls.Add(Me.SSCheck1, 0, 16)
        Me.TLP_info.Controls.Add(Me.SSCheck2, 2, 16)
        Me.TLP_info.Controls.Add(Me.Label10, 0, 17)
        Me.TLP_info.Controls.Add(Me.Text13, 0, 18)
        Me.TLP_info.SetColumnSpan(Me._Label9_1, 2)
        Me.TLP_info.SetColumnSpan(Me.ComboHepatique, 2)
        Me.TLP_info.SetColumnSpan(Me.SSCheck2, 2)
        Me.TLP_info.SetColumnSpan(Me.Label10, 4)
        Me.TLP_info.SetColumnSpan(Me.Text13, 4)
        Me.TLP_info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_info.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_info.Name = "TLP_info"
        Me.TLP_info.RowCount = 19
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
        Me.TLP_info.Size = New System.Drawing.Size(249, 423)
        Me.TLP_info.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Text = "Poids (Kg)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.TabIndex = 326
        Me.Label8.AutoSize = True
        Me.Label8.Size = New System.Drawing.Size(125, 24)
        Me.Label8.Name = "Label8"
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Text = "Autres Prothèses"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.TabIndex = 357
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        '
        '_textinf2_7
        '
        Me._textinf2_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf2_7.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._textinf2_7.TabIndex = 351
        Me._textinf2_7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf2_7.TabStop = False
        Me._textinf2_7.Name = "_textinf2_7"
        '
        'Label14
        '
        Me.Label14.AutoEllipsis = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Text = "Date de mise à jour"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.TabIndex = 350
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        '
        '_textinf1_7
        '
        Me._textinf1_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf1_7.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._textinf1_7.TabIndex = 349
        Me._textinf1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._textinf1_7.Name = "_textinf1_7"
        '
        'SSCheck2
        '
        Me.SSCheck2.AutoSize = True
        Me.SSCheck2.BackColor = System.Drawing.Color.Transparent
        Me.SSCheck2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SSCheck2.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCheck2.TabIndex = 356
        Me.SSCheck2.Text = "Prothèse dentaire"
        Me.SSCheck2.UseVisualStyleBackColor = False
        Me.SSCheck2.Name = "SSCheck2"
        '
        '_textinf2_4
        '
        Me._textinf2_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf2_4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._textinf2_4.TabIndex = 348
        Me._textinf2_4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf2_4.TabStop = False
        Me._textinf2_4.Name = "_textinf2_4"
        '
        'SSCheck1
        '
        Me.SSCheck1.AutoSize = True
        Me.SSCheck1.BackColor = System.Drawing.Color.Transparent
        Me.SSCheck1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SSCheck1.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCheck1.TabIndex = 355
        Me.SSCheck1.Text = "Lentilles"
        Me.SSCheck1.UseVisualStyleBackColor = False
        Me.SSCheck1.Name = "SSCheck1"
        '
        '_textinf2_6
        '
        Me._textinf2_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf2_6.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._textinf2_6.TabIndex = 312
        Me._textinf2_6.Name = "_textinf2_6"
        '
        '_textinf2_3
        '
        Me._textinf2_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf2_3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._textinf2_3.TabIndex = 347
        Me._textinf2_3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf2_3.TabStop = False
        Me._textinf2_3.Name = "_textinf2_3"
        '
        '_Label9_18
        '
        Me._Label9_18.AutoEllipsis = True
        Me._Label9_18.BackColor = System.Drawing.Color.Transparent
        Me._Label9_18.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_18.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_18.Text = "Date d'aménorrhée"
        Me._Label9_18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label9_18.TabIndex = 311
        Me._Label9_18.AutoSize = True
        Me._Label9_18.Name = "_Label9_18"
        '
        'Text13
        '
        Me.Text13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text13.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text13.TabIndex = 358
        Me.Text13.Multiline = True
        Me.Text13.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text13.Name = "Text13"
        '
        '_textinf2_2
        '
        Me._textinf2_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf2_2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._textinf2_2.TabIndex = 346
        Me._textinf2_2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf2_2.TabStop = False
        Me._textinf2_2.Name = "_textinf2_2"
        '
        'Label55
        '
        Me.Label55.AutoEllipsis = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label55.Margin = New System.Windows.Forms.Padding(0)
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label55.TabIndex = 360
        Me.Label55.Visible = False
        Me.Label55.Name = "Label55"
        '
        'ComboHepatique
        '
        Me.ComboHepatique.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboHepatique.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHepatique.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ComboHepatique.TabIndex = 325
        Me.ComboHepatique.Name = "ComboHepatique"
        ' The stages of Form2's list: loadphysio takes Form2's index, save_physio reads the letter.
        Me.ComboHepatique.Items.AddRange(New Object() {"(aucune)", "Stade A", "Stade B", "Stade C"})
        ' Command3D2's picture (Form3.resx is not in the sources) is a blank placeholder: the load copies it.
        Me.Command3D2.Image = New System.Drawing.Bitmap(16, 16)
    End Sub
End Class
