Partial Class Form2
    Inherits System.Windows.Forms.Form


    'REMARQUE*: la procédure suivante est requise pour le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeMiseEnPageAssure()
        Me._PA_1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me._PA_1.Size = New System.Drawing.Size(344, 23)
        Me._PA_1.TabIndex = 341
        '
        'AnteStruct1
        '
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
        Me.AnteStruct1.Location = New System.Drawing.Point(0, 0)
        Me.AnteStruct1.Margin = New System.Windows.Forms.Padding(0)
        Me.AnteStruct1.Name = "AnteStruct1"
        Me.AnteStruct1.Size = New System.Drawing.Size(346, 35)
        Me.AnteStruct1.TabIndex = 345
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.BackColor = System.Drawing.Color.MistyRose
        Me._SSTab1_TabPage1.Controls.Add(Me.TLP_Assu)
        Me._SSTab1_TabPage1.ImageIndex = 30
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 28)
        Me._SSTab1_TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(346, 420)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Assuré"
        Me._SSTab1_TabPage1.UseVisualStyleBackColor = True
        '
        'TLP_Assu
        '
        Me.TLP_Assu.BackColor = System.Drawing.Color.PeachPuff
        Me.TLP_Assu.ColumnCount = 6
        Me.TLP_Assu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP_Assu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TLP_Assu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP_Assu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TLP_Assu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP_Assu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP_Assu.Controls.Add(Me.Check2, 0, 22)
        Me.TLP_Assu.Controls.Add(Me.Anom, 1, 4)
        Me.TLP_Assu.Controls.Add(Me._Option5_3, 3, 21)
        Me.TLP_Assu.Controls.Add(Me._Option4_0, 3, 15)
        Me.TLP_Assu.Controls.Add(Me._Option5_4, 3, 19)
        Me.TLP_Assu.Controls.Add(Me.Label_line_Assu1, 0, 1)
        Me.TLP_Assu.Controls.Add(Me._Option4_1, 5, 15)
        Me.TLP_Assu.Controls.Add(Me.Label42, 0, 16)
        Me.TLP_Assu.Controls.Add(Me.notesitu, 3, 14)
        Me.TLP_Assu.Controls.Add(Me.Label41, 0, 19)
        Me.TLP_Assu.Controls.Add(Me.Check1, 0, 18)
        Me.TLP_Assu.Controls.Add(Me._Option3_3, 1, 13)
        Me.TLP_Assu.Controls.Add(Me.CheckALD, 0, 0)
        Me.TLP_Assu.Controls.Add(Me.Label18, 0, 17)
        Me.TLP_Assu.Controls.Add(Me._Option3_4, 1, 14)
        Me.TLP_Assu.Controls.Add(Me.datesitu, 5, 12)
        Me.TLP_Assu.Controls.Add(Me.Ldatesitu, 3, 12)
        Me.TLP_Assu.Controls.Add(Me.Label6, 0, 2)
        Me.TLP_Assu.Controls.Add(Me.Label29, 0, 3)
        Me.TLP_Assu.Controls.Add(Me.Label30, 0, 4)
        Me.TLP_Assu.Controls.Add(Me.Label31, 0, 5)
        Me.TLP_Assu.Controls.Add(Me.Label32, 0, 6)
        Me.TLP_Assu.Controls.Add(Me._Option3_1, 1, 11)
        Me.TLP_Assu.Controls.Add(Me.Acentre, 5, 8)
        Me.TLP_Assu.Controls.Add(Me._Option3_0, 1, 10)
        Me.TLP_Assu.Controls.Add(Me.Label33, 0, 7)
        Me.TLP_Assu.Controls.Add(Me.Label38, 0, 9)
        Me.TLP_Assu.Controls.Add(Me.Label37, 4, 8)
        Me.TLP_Assu.Controls.Add(Me.Label34, 0, 8)
        Me.TLP_Assu.Controls.Add(Me.Acaisse, 3, 8)
        Me.TLP_Assu.Controls.Add(Me.Asecu, 1, 3)
        Me.TLP_Assu.Controls.Add(Me.Aregime, 1, 8)
        Me.TLP_Assu.Controls.Add(Me.Label36, 2, 8)
        Me.TLP_Assu.Controls.Add(Me.Aclefsecu, 4, 3)
        Me.TLP_Assu.Controls.Add(Me.Aprenom, 1, 5)
        Me.TLP_Assu.Controls.Add(Me.Aadresse, 1, 6)
        Me.TLP_Assu.Controls.Add(Me.ComboAville, 3, 7)
        Me.TLP_Assu.Controls.Add(Me.Acp, 1, 7)
        Me.TLP_Assu.Controls.Add(Me.Label35, 2, 7)
        Me.TLP_Assu.Controls.Add(Me._Option3_2, 1, 12)
        Me.TLP_Assu.Controls.Add(Me.Label39, 0, 15)
        Me.TLP_Assu.Controls.Add(Me._Option5_0, 1, 20)
        Me.TLP_Assu.Controls.Add(Me._Option5_1, 1, 21)
        Me.TLP_Assu.Controls.Add(Me._Option5_2, 3, 20)
        Me.TLP_Assu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Assu.Location = New System.Drawing.Point(0, 0)
        Me.TLP_Assu.Name = "TLP_Assu"
        Me.TLP_Assu.RowCount = 23
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_Assu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TLP_Assu.Size = New System.Drawing.Size(346, 420)
        Me.TLP_Assu.TabIndex = 342
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.Color.Transparent
        Me.Check2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TLP_Assu.SetColumnSpan(Me.Check2, 6)
        Me.Check2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Check2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check2.Location = New System.Drawing.Point(2, 406)
        Me.Check2.Margin = New System.Windows.Forms.Padding(2, 4, 0, 2)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(344, 12)
        Me.Check2.TabIndex = 143
        Me.Check2.Text = "Exerce une activité professionnelle ou titulaire d'une pension"
        Me.Check2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Anom
        '
        Me.Anom.AcceptsReturn = True
        Me.Anom.BackColor = System.Drawing.SystemColors.Window
        Me.Anom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_Assu.SetColumnSpan(Me.Anom, 5)
        Me.Anom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Anom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Anom.Location = New System.Drawing.Point(45, 65)
        Me.Anom.Margin = New System.Windows.Forms.Padding(0, 0, 2, 2)
        Me.Anom.MaxLength = 0
        Me.Anom.Name = "Anom"
        Me.Anom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Anom.Size = New System.Drawing.Size(299, 20)
        Me.Anom.TabIndex = 53
        '
        '_Option5_3
        '
        Me._Option5_3.AutoSize = True
        Me._Option5_3.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option5_3, 3)
        Me._Option5_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option5_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option5_3.Location = New System.Drawing.Point(164, 385)
        Me._Option5_3.Margin = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me._Option5_3.Name = "_Option5_3"
        Me._Option5_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option5_3.Size = New System.Drawing.Size(182, 17)
        Me._Option5_3.TabIndex = 74
        Me._Option5_3.TabStop = True
        Me._Option5_3.Text = "Autre membre de la famille"
        Me._Option5_3.UseVisualStyleBackColor = False
        '
        '_Option4_0
        '
        Me._Option4_0.AutoSize = True
        Me._Option4_0.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option4_0, 2)
        Me._Option4_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option4_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option4_0.Location = New System.Drawing.Point(154, 297)
        Me._Option4_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Option4_0.Name = "_Option4_0"
        Me._Option4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option4_0.Size = New System.Drawing.Size(131, 15)
        Me._Option4_0.TabIndex = 68
        Me._Option4_0.TabStop = True
        Me._Option4_0.Text = "Virement"
        Me._Option4_0.UseVisualStyleBackColor = False
        '
        '_Option5_4
        '
        Me._Option5_4.AutoSize = True
        Me._Option5_4.BackColor = System.Drawing.Color.Transparent
        Me._Option5_4.Checked = True
        Me.TLP_Assu.SetColumnSpan(Me._Option5_4, 3)
        Me._Option5_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option5_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option5_4.Location = New System.Drawing.Point(164, 347)
        Me._Option5_4.Margin = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me._Option5_4.Name = "_Option5_4"
        Me._Option5_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option5_4.Size = New System.Drawing.Size(182, 17)
        Me._Option5_4.TabIndex = 286
        Me._Option5_4.TabStop = True
        Me._Option5_4.Text = "Le patient est l'assuré"
        Me._Option5_4.UseVisualStyleBackColor = False
        Me._Option5_4.Visible = False
        '
        'Label_line_Assu1
        '
        Me.Label_line_Assu1.AutoSize = True
        Me.Label_line_Assu1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_Assu.SetColumnSpan(Me.Label_line_Assu1, 6)
        Me.Label_line_Assu1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_line_Assu1.Location = New System.Drawing.Point(0, 22)
        Me.Label_line_Assu1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Label_line_Assu1.Name = "Label_line_Assu1"
        Me.Label_line_Assu1.Size = New System.Drawing.Size(346, 1)
        Me.Label_line_Assu1.TabIndex = 0
        '
        '_Option4_1
        '
        Me._Option4_1.AutoSize = True
        Me._Option4_1.BackColor = System.Drawing.Color.Transparent
        Me._Option4_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option4_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option4_1.Location = New System.Drawing.Point(285, 297)
        Me._Option4_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Option4_1.MinimumSize = New System.Drawing.Size(60, 0)
        Me._Option4_1.Name = "_Option4_1"
        Me._Option4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option4_1.Size = New System.Drawing.Size(61, 15)
        Me._Option4_1.TabIndex = 69
        Me._Option4_1.TabStop = True
        Me._Option4_1.Text = "Autre"
        Me._Option4_1.UseVisualStyleBackColor = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_Assu.SetColumnSpan(Me.Label42, 6)
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Location = New System.Drawing.Point(0, 313)
        Me.Label42.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(346, 1)
        Me.Label42.TabIndex = 1
        '
        'notesitu
        '
        Me.notesitu.AcceptsReturn = True
        Me.notesitu.BackColor = System.Drawing.SystemColors.Window
        Me.notesitu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_Assu.SetColumnSpan(Me.notesitu, 3)
        Me.notesitu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.notesitu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.notesitu.Location = New System.Drawing.Point(154, 277)
        Me.notesitu.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.notesitu.MaxLength = 0
        Me.notesitu.Name = "notesitu"
        Me.notesitu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.notesitu.Size = New System.Drawing.Size(190, 20)
        Me.notesitu.TabIndex = 67
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me.Label41, 2)
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Navy
        Me.Label41.Location = New System.Drawing.Point(0, 345)
        Me.Label41.Margin = New System.Windows.Forms.Padding(0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(116, 19)
        Me.Label41.TabIndex = 287
        Me.Label41.Text = "Lien avec assuré"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TLP_Assu.SetColumnSpan(Me.Check1, 6)
        Me.Check1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Check1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check1.Location = New System.Drawing.Point(2, 334)
        Me.Check1.Margin = New System.Windows.Forms.Padding(2, 4, 0, 0)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(344, 11)
        Me.Check1.TabIndex = 142
        Me.Check1.Text = "Pensionné de guerre"
        Me.Check1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Check1.UseVisualStyleBackColor = False
        '
        '_Option3_3
        '
        Me._Option3_3.AutoSize = True
        Me._Option3_3.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option3_3, 3)
        Me._Option3_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option3_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option3_3.Location = New System.Drawing.Point(45, 260)
        Me._Option3_3.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._Option3_3.Name = "_Option3_3"
        Me._Option3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_3.Size = New System.Drawing.Size(180, 17)
        Me._Option3_3.TabIndex = 65
        Me._Option3_3.TabStop = True
        Me._Option3_3.Text = "Pensionné(e)"
        Me._Option3_3.UseVisualStyleBackColor = False
        '
        'CheckALD
        '
        Me.CheckALD.AutoSize = True
        Me.CheckALD.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me.CheckALD, 6)
        Me.CheckALD.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckALD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CheckALD.Location = New System.Drawing.Point(2, 2)
        Me.CheckALD.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckALD.Name = "CheckALD"
        Me.CheckALD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckALD.Size = New System.Drawing.Size(342, 17)
        Me.CheckALD.TabIndex = 252
        Me.CheckALD.Text = "Patient en ALD, toujours ouvrir l'ordonnance en bizone."
        Me.CheckALD.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.CheckALD.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me.Label18, 6)
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(0, 315)
        Me.Label18.Margin = New System.Windows.Forms.Padding(0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(346, 15)
        Me.Label18.TabIndex = 131
        Me.Label18.Text = "MALADE"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Option3_4
        '
        Me._Option3_4.AutoSize = True
        Me._Option3_4.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option3_4, 2)
        Me._Option3_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option3_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option3_4.Location = New System.Drawing.Point(45, 279)
        Me._Option3_4.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._Option3_4.Name = "_Option3_4"
        Me._Option3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_4.Size = New System.Drawing.Size(109, 18)
        Me._Option3_4.TabIndex = 66
        Me._Option3_4.TabStop = True
        Me._Option3_4.Text = "Autre cas "
        Me._Option3_4.UseVisualStyleBackColor = False
        '
        'datesitu
        '
        Me.datesitu.AcceptsReturn = True
        Me.datesitu.BackColor = System.Drawing.SystemColors.Window
        Me.datesitu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.datesitu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datesitu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.datesitu.Location = New System.Drawing.Point(285, 232)
        Me.datesitu.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.datesitu.MaxLength = 0
        Me.datesitu.Name = "datesitu"
        Me.datesitu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.datesitu.Size = New System.Drawing.Size(59, 20)
        Me.datesitu.TabIndex = 64
        '
        'Ldatesitu
        '
        Me.Ldatesitu.AutoSize = True
        Me.Ldatesitu.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me.Ldatesitu, 2)
        Me.Ldatesitu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ldatesitu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ldatesitu.Location = New System.Drawing.Point(154, 232)
        Me.Ldatesitu.Margin = New System.Windows.Forms.Padding(0)
        Me.Ldatesitu.Name = "Ldatesitu"
        Me.Ldatesitu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Ldatesitu.Size = New System.Drawing.Size(131, 26)
        Me.Ldatesitu.TabIndex = 125
        Me.Ldatesitu.Text = "Date de cessation d'activité"
        Me.Ldatesitu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me.Label6, 6)
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(0, 24)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(346, 15)
        Me.Label6.TabIndex = 132
        Me.Label6.Text = "ASSURÉ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoEllipsis = True
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(0, 43)
        Me.Label29.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(45, 20)
        Me.Label29.TabIndex = 133
        Me.Label29.Text = "N° SS"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.AutoEllipsis = True
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(0, 69)
        Me.Label30.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(45, 16)
        Me.Label30.TabIndex = 134
        Me.Label30.Text = "Nom"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.AutoEllipsis = True
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.ForeColor = System.Drawing.Color.Navy
        Me.Label31.Location = New System.Drawing.Point(0, 91)
        Me.Label31.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(45, 16)
        Me.Label31.TabIndex = 135
        Me.Label31.Text = "Prénom"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label32
        '
        Me.Label32.AutoEllipsis = True
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.ForeColor = System.Drawing.Color.Navy
        Me.Label32.Location = New System.Drawing.Point(0, 113)
        Me.Label32.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(45, 16)
        Me.Label32.TabIndex = 136
        Me.Label32.Text = "Adresse"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Option3_1
        '
        Me._Option3_1.AutoSize = True
        Me._Option3_1.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option3_1, 5)
        Me._Option3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option3_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option3_1.Location = New System.Drawing.Point(45, 215)
        Me._Option3_1.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._Option3_1.Name = "_Option3_1"
        Me._Option3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_1.Size = New System.Drawing.Size(301, 17)
        Me._Option3_1.TabIndex = 62
        Me._Option3_1.TabStop = True
        Me._Option3_1.Text = "Activité non salariée"
        Me._Option3_1.UseVisualStyleBackColor = False
        '
        'Acentre
        '
        Me.Acentre.AcceptsReturn = True
        Me.Acentre.BackColor = System.Drawing.SystemColors.Window
        Me.Acentre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Acentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Acentre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Acentre.Location = New System.Drawing.Point(285, 153)
        Me.Acentre.Margin = New System.Windows.Forms.Padding(0, 0, 2, 2)
        Me.Acentre.MaxLength = 4
        Me.Acentre.Name = "Acentre"
        Me.Acentre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Acentre.Size = New System.Drawing.Size(59, 20)
        Me.Acentre.TabIndex = 60
        '
        '_Option3_0
        '
        Me._Option3_0.AutoSize = True
        Me._Option3_0.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option3_0, 5)
        Me._Option3_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option3_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option3_0.Location = New System.Drawing.Point(45, 196)
        Me._Option3_0.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me._Option3_0.Name = "_Option3_0"
        Me._Option3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_0.Size = New System.Drawing.Size(301, 17)
        Me._Option3_0.TabIndex = 61
        Me._Option3_0.TabStop = True
        Me._Option3_0.Text = "Activité salariée ou arrêt de travail"
        Me._Option3_0.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoEllipsis = True
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.ForeColor = System.Drawing.Color.Navy
        Me.Label33.Location = New System.Drawing.Point(0, 135)
        Me.Label33.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 16)
        Me.Label33.TabIndex = 137
        Me.Label33.Text = "C.P."
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me.Label38, 6)
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(0, 177)
        Me.Label38.Margin = New System.Windows.Forms.Padding(0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(346, 13)
        Me.Label38.TabIndex = 142
        Me.Label38.Text = "Situation de l'assuré(e) à la date des soins"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoEllipsis = True
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(225, 157)
        Me.Label37.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(60, 18)
        Me.Label37.TabIndex = 141
        Me.Label37.Text = "Centre"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.AutoEllipsis = True
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(0, 157)
        Me.Label34.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(45, 16)
        Me.Label34.TabIndex = 138
        Me.Label34.Text = "Régime"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Acaisse
        '
        Me.Acaisse.AcceptsReturn = True
        Me.Acaisse.BackColor = System.Drawing.SystemColors.Window
        Me.Acaisse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Acaisse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Acaisse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Acaisse.Location = New System.Drawing.Point(154, 153)
        Me.Acaisse.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Acaisse.MaxLength = 3
        Me.Acaisse.Name = "Acaisse"
        Me.Acaisse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Acaisse.Size = New System.Drawing.Size(71, 20)
        Me.Acaisse.TabIndex = 59
        '
        'Asecu
        '
        Me.Asecu.AcceptsReturn = True
        Me.Asecu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Asecu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_Assu.SetColumnSpan(Me.Asecu, 3)
        Me.Asecu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Asecu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Asecu.Location = New System.Drawing.Point(45, 43)
        Me.Asecu.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.Asecu.MaxLength = 0
        Me.Asecu.Name = "Asecu"
        Me.Asecu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Asecu.Size = New System.Drawing.Size(180, 20)
        Me.Asecu.TabIndex = 51
        '
        'Aregime
        '
        Me.Aregime.AcceptsReturn = True
        Me.Aregime.BackColor = System.Drawing.SystemColors.Window
        Me.Aregime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Aregime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aregime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Aregime.Location = New System.Drawing.Point(45, 153)
        Me.Aregime.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Aregime.MaxLength = 2
        Me.Aregime.Name = "Aregime"
        Me.Aregime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Aregime.Size = New System.Drawing.Size(71, 20)
        Me.Aregime.TabIndex = 58
        '
        'Label36
        '
        Me.Label36.AutoEllipsis = True
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(116, 157)
        Me.Label36.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 18)
        Me.Label36.TabIndex = 140
        Me.Label36.Text = "Caisse"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Aclefsecu
        '
        Me.Aclefsecu.AcceptsReturn = True
        Me.Aclefsecu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Aclefsecu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Aclefsecu.Dock = System.Windows.Forms.DockStyle.Left
        Me.Aclefsecu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Aclefsecu.Location = New System.Drawing.Point(230, 43)
        Me.Aclefsecu.Margin = New System.Windows.Forms.Padding(5, 4, 10, 0)
        Me.Aclefsecu.MaxLength = 0
        Me.Aclefsecu.Name = "Aclefsecu"
        Me.Aclefsecu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Aclefsecu.Size = New System.Drawing.Size(45, 20)
        Me.Aclefsecu.TabIndex = 52
        '
        'Aprenom
        '
        Me.Aprenom.AcceptsReturn = True
        Me.Aprenom.BackColor = System.Drawing.SystemColors.Window
        Me.Aprenom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_Assu.SetColumnSpan(Me.Aprenom, 5)
        Me.Aprenom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aprenom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Aprenom.Location = New System.Drawing.Point(45, 87)
        Me.Aprenom.Margin = New System.Windows.Forms.Padding(0, 0, 2, 2)
        Me.Aprenom.MaxLength = 0
        Me.Aprenom.Name = "Aprenom"
        Me.Aprenom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Aprenom.Size = New System.Drawing.Size(299, 20)
        Me.Aprenom.TabIndex = 54
        '
        'Aadresse
        '
        Me.Aadresse.AcceptsReturn = True
        Me.Aadresse.BackColor = System.Drawing.SystemColors.Window
        Me.Aadresse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_Assu.SetColumnSpan(Me.Aadresse, 5)
        Me.Aadresse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aadresse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Aadresse.Location = New System.Drawing.Point(45, 109)
        Me.Aadresse.Margin = New System.Windows.Forms.Padding(0, 0, 2, 2)
        Me.Aadresse.MaxLength = 0
        Me.Aadresse.Name = "Aadresse"
        Me.Aadresse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Aadresse.Size = New System.Drawing.Size(299, 20)
        Me.Aadresse.TabIndex = 55
        '
        'ComboAville
        '
        Me.ComboAville.BackColor = System.Drawing.SystemColors.Window
        Me.TLP_Assu.SetColumnSpan(Me.ComboAville, 3)
        Me.ComboAville.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboAville.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboAville.IntegralHeight = False
        Me.ComboAville.Location = New System.Drawing.Point(154, 131)
        Me.ComboAville.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ComboAville.Name = "ComboAville"
        Me.ComboAville.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboAville.Size = New System.Drawing.Size(190, 21)
        Me.ComboAville.TabIndex = 57
        '
        'Acp
        '
        Me.Acp.AcceptsReturn = True
        Me.Acp.BackColor = System.Drawing.SystemColors.Window
        Me.Acp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Acp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Acp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Acp.Location = New System.Drawing.Point(45, 131)
        Me.Acp.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Acp.MaxLength = 0
        Me.Acp.Name = "Acp"
        Me.Acp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Acp.Size = New System.Drawing.Size(71, 20)
        Me.Acp.TabIndex = 56
        '
        'Label35
        '
        Me.Label35.AutoEllipsis = True
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.ForeColor = System.Drawing.Color.Navy
        Me.Label35.Location = New System.Drawing.Point(116, 135)
        Me.Label35.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 18)
        Me.Label35.TabIndex = 139
        Me.Label35.Text = "Ville"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Option3_2
        '
        Me._Option3_2.AutoSize = True
        Me._Option3_2.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option3_2, 2)
        Me._Option3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option3_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option3_2.Location = New System.Drawing.Point(45, 234)
        Me._Option3_2.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._Option3_2.Name = "_Option3_2"
        Me._Option3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_2.Size = New System.Drawing.Size(109, 24)
        Me._Option3_2.TabIndex = 63
        Me._Option3_2.TabStop = True
        Me._Option3_2.Text = "Sans emploi"
        Me._Option3_2.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me.Label39, 3)
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(0, 303)
        Me.Label39.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(154, 9)
        Me.Label39.TabIndex = 142
        Me.Label39.Text = "Mode de remboursement"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Option5_0
        '
        Me._Option5_0.AutoSize = True
        Me._Option5_0.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option5_0, 2)
        Me._Option5_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option5_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option5_0.Location = New System.Drawing.Point(75, 366)
        Me._Option5_0.Margin = New System.Windows.Forms.Padding(30, 2, 0, 0)
        Me._Option5_0.Name = "_Option5_0"
        Me._Option5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option5_0.Size = New System.Drawing.Size(79, 17)
        Me._Option5_0.TabIndex = 71
        Me._Option5_0.TabStop = True
        Me._Option5_0.Text = "Conjoint"
        Me._Option5_0.UseVisualStyleBackColor = False
        '
        '_Option5_1
        '
        Me._Option5_1.AutoSize = True
        Me._Option5_1.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option5_1, 2)
        Me._Option5_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option5_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option5_1.Location = New System.Drawing.Point(75, 385)
        Me._Option5_1.Margin = New System.Windows.Forms.Padding(30, 2, 0, 0)
        Me._Option5_1.Name = "_Option5_1"
        Me._Option5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option5_1.Size = New System.Drawing.Size(79, 17)
        Me._Option5_1.TabIndex = 73
        Me._Option5_1.TabStop = True
        Me._Option5_1.Text = "Enfant"
        Me._Option5_1.UseVisualStyleBackColor = False
        '
        '_Option5_2
        '
        Me._Option5_2.AutoSize = True
        Me._Option5_2.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Assu.SetColumnSpan(Me._Option5_2, 3)
        Me._Option5_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option5_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Option5_2.Location = New System.Drawing.Point(164, 366)
        Me._Option5_2.Margin = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me._Option5_2.Name = "_Option5_2"
        Me._Option5_2.Size = New System.Drawing.Size(182, 17)
        Me._Option5_2.TabIndex = 72
        Me._Option5_2.TabStop = True
        Me._Option5_2.Text = "Conjoint (vivant maritalement)"
        Me._Option5_2.UseVisualStyleBackColor = False
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.BackColor = System.Drawing.Color.Linen
        Me._SSTab1_TabPage2.Controls.Add(Me.TLP_TLD)
        Me._SSTab1_TabPage2.ImageIndex = 29
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 28)
        Me._SSTab1_TabPage2.Margin = New System.Windows.Forms.Padding(0)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(346, 420)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "Trait. Longue durée"
        Me._SSTab1_TabPage2.UseVisualStyleBackColor = True
        '
        'TLP_TLD
        '
        Me.TLP_TLD.BackColor = System.Drawing.Color.PaleGreen
        Me.TLP_TLD.ColumnCount = 1
        Me.TLP_TLD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_TLD.Controls.Add(Me.text2, 0, 2)
        Me.TLP_TLD.Controls.Add(Me.TLP_TLD_2, 0, 4)
        Me.TLP_TLD.Controls.Add(Me.TLP_TLD_1, 0, 0)
        Me.TLP_TLD.Controls.Add(Me.text1, 0, 3)
        Me.TLP_TLD.Controls.Add(Me.TLP_ALD, 0, 1)
        Me.TLP_TLD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_TLD.Location = New System.Drawing.Point(0, 0)
        Me.TLP_TLD.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_TLD.Name = "TLP_TLD"
        Me.TLP_TLD.Padding = New System.Windows.Forms.Padding(1)
        Me.TLP_TLD.RowCount = 5
        Me.TLP_TLD.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_TLD.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_TLD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_TLD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_TLD.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_TLD.Size = New System.Drawing.Size(346, 420)
        Me.TLP_TLD.TabIndex = 343
        '
        'text2
        '
        Me.text2.BackColor = System.Drawing.SystemColors.Window
        Me.text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.text2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.text2.HideSelection = False
        Me.text2.Location = New System.Drawing.Point(3, 156)
        Me.text2.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.text2.Name = "text2"
        Me.text2.ReadOnly = True
        Me.text2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.text2.Size = New System.Drawing.Size(340, 116)
        Me.text2.TabIndex = 251
        Me.text2.Text = ""
        '
        'TLP_TLD_2
        '
        Me.TLP_TLD_2.AutoSize = True
        Me.TLP_TLD_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_TLD_2.BackColor = System.Drawing.Color.PaleGreen
        Me.TLP_TLD_2.ColumnCount = 2
        Me.TLP_TLD_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TLP_TLD_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_TLD_2.Controls.Add(Me.Label19, 0, 0)
        Me.TLP_TLD_2.Controls.Add(Me.Text5, 1, 0)
        Me.TLP_TLD_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_TLD_2.Location = New System.Drawing.Point(1, 391)
        Me.TLP_TLD_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_TLD_2.Name = "TLP_TLD_2"
        Me.TLP_TLD_2.RowCount = 1
        Me.TLP_TLD_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_TLD_2.Size = New System.Drawing.Size(344, 28)
        Me.TLP_TLD_2.TabIndex = 345
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(58, 28)
        Me.Label19.TabIndex = 150
        Me.Label19.Text = "C.I.P"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text5
        '
        Me.Text5.AcceptsReturn = True
        Me.Text5.BackColor = System.Drawing.SystemColors.Window
        Me.Text5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text5.Location = New System.Drawing.Point(67, 4)
        Me.Text5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.Text5.MaxLength = 0
        Me.Text5.Name = "Text5"
        Me.Text5.ReadOnly = True
        Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text5.Size = New System.Drawing.Size(274, 20)
        Me.Text5.TabIndex = 84
        '
        'TLP_TLD_1
        '
        Me.TLP_TLD_1.AutoSize = True
        Me.TLP_TLD_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_TLD_1.BackColor = System.Drawing.Color.PaleGreen
        Me.TLP_TLD_1.ColumnCount = 3
        Me.TLP_TLD_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_TLD_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TLP_TLD_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_TLD_1.Controls.Add(Me.SSCheck3, 0, 0)
        Me.TLP_TLD_1.Controls.Add(Me.SSCommand2, 1, 0)
        Me.TLP_TLD_1.Controls.Add(Me.SSCheck_ald_tld, 2, 0)
        Me.TLP_TLD_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_TLD_1.Location = New System.Drawing.Point(1, 1)
        Me.TLP_TLD_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_TLD_1.Name = "TLP_TLD_1"
        Me.TLP_TLD_1.RowCount = 1
        Me.TLP_TLD_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_TLD_1.Size = New System.Drawing.Size(344, 25)
        Me.TLP_TLD_1.TabIndex = 344
        '
        'SSCheck3
        '
        Me.SSCheck3.AutoSize = True
        Me.SSCheck3.BackColor = System.Drawing.Color.Transparent
        Me.SSCheck3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck3.Enabled = False
        Me.SSCheck3.Location = New System.Drawing.Point(2, 2)
        Me.SSCheck3.Margin = New System.Windows.Forms.Padding(2)
        Me.SSCheck3.Name = "SSCheck3"
        Me.SSCheck3.Size = New System.Drawing.Size(112, 21)
        Me.SSCheck3.TabIndex = 82
        Me.SSCheck3.Text = "RMO"
        Me.SSCheck3.UseVisualStyleBackColor = False
        '
        'SSCommand2
        '
        Me.SSCommand2.AutoSize = True
        Me.SSCommand2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCommand2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand2.ForeColor = System.Drawing.Color.Maroon
        Me.SSCommand2.Location = New System.Drawing.Point(117, 1)
        Me.SSCommand2.Margin = New System.Windows.Forms.Padding(1)
        Me.SSCommand2.Name = "SSCommand2"
        Me.SSCommand2.Size = New System.Drawing.Size(109, 23)
        Me.SSCommand2.TabIndex = 76
        Me.SSCommand2.Text = "&Modifier"
        Me.SSCommand2.UseVisualStyleBackColor = True
        '
        'SSCheck_ald_tld
        '
        Me.SSCheck_ald_tld.AutoSize = True
        Me.SSCheck_ald_tld.BackColor = System.Drawing.Color.Transparent
        Me.SSCheck_ald_tld.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck_ald_tld.Enabled = False
        Me.SSCheck_ald_tld.Location = New System.Drawing.Point(229, 2)
        Me.SSCheck_ald_tld.Margin = New System.Windows.Forms.Padding(2)
        Me.SSCheck_ald_tld.Name = "SSCheck_ald_tld"
        Me.SSCheck_ald_tld.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SSCheck_ald_tld.Size = New System.Drawing.Size(113, 21)
        Me.SSCheck_ald_tld.TabIndex = 83
        Me.SSCheck_ald_tld.Text = "ALD"
        Me.SSCheck_ald_tld.UseVisualStyleBackColor = False
        '
        'text1
        '
        Me.text1.BackColor = System.Drawing.SystemColors.Window
        Me.text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.text1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.text1.HideSelection = False
        Me.text1.Location = New System.Drawing.Point(3, 274)
        Me.text1.Margin = New System.Windows.Forms.Padding(2, 1, 2, 0)
        Me.text1.Name = "text1"
        Me.text1.ReadOnly = True
        Me.text1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.text1.Size = New System.Drawing.Size(340, 117)
        Me.text1.TabIndex = 250
        Me.text1.Text = ""
        '
        'TLP_ALD
        '
        Me.TLP_ALD.AutoSize = True
        Me.TLP_ALD.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_ALD.ColumnCount = 5
        Me.TLP_ALD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP_ALD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TLP_ALD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TLP_ALD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TLP_ALD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TLP_ALD.Controls.Add(Me.cald_1, 1, 0)
        Me.TLP_ALD.Controls.Add(Me.ccim_1, 3, 0)
        Me.TLP_ALD.Controls.Add(Me.cald_2, 1, 2)
        Me.TLP_ALD.Controls.Add(Me.ccim_2, 3, 2)
        Me.TLP_ALD.Controls.Add(Me.cald_3, 1, 4)
        Me.TLP_ALD.Controls.Add(Me.ccim_3, 3, 4)
        Me.TLP_ALD.Controls.Add(Me.Label54, 0, 1)
        Me.TLP_ALD.Controls.Add(Me.Label56, 2, 1)
        Me.TLP_ALD.Controls.Add(Me.Label57, 0, 2)
        Me.TLP_ALD.Controls.Add(Me.Label58, 0, 3)
        Me.TLP_ALD.Controls.Add(Me.Label59, 2, 3)
        Me.TLP_ALD.Controls.Add(Me.Label60, 0, 5)
        Me.TLP_ALD.Controls.Add(Me.Label61, 2, 5)
        Me.TLP_ALD.Controls.Add(Me.ddeb1, 1, 1)
        Me.TLP_ALD.Controls.Add(Me.dfin1, 3, 1)
        Me.TLP_ALD.Controls.Add(Me.ddeb2, 1, 3)
        Me.TLP_ALD.Controls.Add(Me.dfin2, 3, 3)
        Me.TLP_ALD.Controls.Add(Me.ddeb3, 1, 5)
        Me.TLP_ALD.Controls.Add(Me.dfin3, 3, 5)
        Me.TLP_ALD.Controls.Add(Me.Label62, 0, 4)
        Me.TLP_ALD.Controls.Add(Me.Label47, 0, 0)
        Me.TLP_ALD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_ALD.Location = New System.Drawing.Point(1, 26)
        Me.TLP_ALD.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_ALD.Name = "TLP_ALD"
        Me.TLP_ALD.RowCount = 6
        Me.TLP_ALD.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_ALD.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_ALD.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_ALD.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_ALD.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_ALD.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP_ALD.Size = New System.Drawing.Size(344, 129)
        Me.TLP_ALD.TabIndex = 346
        '
        'cald_1
        '
        Me.TLP_ALD.SetColumnSpan(Me.cald_1, 2)
        Me.cald_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cald_1.FormattingEnabled = True
        Me.cald_1.Location = New System.Drawing.Point(38, 0)
        Me.cald_1.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me.cald_1.Name = "cald_1"
        Me.cald_1.Size = New System.Drawing.Size(152, 21)
        Me.cald_1.TabIndex = 0
        Me.cald_1.Tag = "1"
        '
        'ccim_1
        '
        Me.TLP_ALD.SetColumnSpan(Me.ccim_1, 2)
        Me.ccim_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ccim_1.FormattingEnabled = True
        Me.ccim_1.Location = New System.Drawing.Point(190, 0)
        Me.ccim_1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ccim_1.Name = "ccim_1"
        Me.ccim_1.Size = New System.Drawing.Size(154, 21)
        Me.ccim_1.TabIndex = 1
        Me.ccim_1.Tag = "1"
        '
        'cald_2
        '
        Me.TLP_ALD.SetColumnSpan(Me.cald_2, 2)
        Me.cald_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cald_2.FormattingEnabled = True
        Me.cald_2.Location = New System.Drawing.Point(38, 43)
        Me.cald_2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me.cald_2.Name = "cald_2"
        Me.cald_2.Size = New System.Drawing.Size(152, 21)
        Me.cald_2.TabIndex = 2
        Me.cald_2.Tag = "2"
        '
        'ccim_2
        '
        Me.TLP_ALD.SetColumnSpan(Me.ccim_2, 2)
        Me.ccim_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ccim_2.FormattingEnabled = True
        Me.ccim_2.Location = New System.Drawing.Point(190, 43)
        Me.ccim_2.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ccim_2.Name = "ccim_2"
        Me.ccim_2.Size = New System.Drawing.Size(154, 21)
        Me.ccim_2.TabIndex = 3
        Me.ccim_2.Tag = "2"
        '
        'cald_3
        '
        Me.TLP_ALD.SetColumnSpan(Me.cald_3, 2)
        Me.cald_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cald_3.FormattingEnabled = True
        Me.cald_3.Location = New System.Drawing.Point(38, 86)
        Me.cald_3.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me.cald_3.Name = "cald_3"
        Me.cald_3.Size = New System.Drawing.Size(152, 21)
        Me.cald_3.TabIndex = 4
        Me.cald_3.Tag = "3"
        '
        'ccim_3
        '
        Me.TLP_ALD.SetColumnSpan(Me.ccim_3, 2)
        Me.ccim_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ccim_3.FormattingEnabled = True
        Me.ccim_3.Location = New System.Drawing.Point(190, 86)
        Me.ccim_3.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ccim_3.Name = "ccim_3"
        Me.ccim_3.Size = New System.Drawing.Size(154, 21)
        Me.ccim_3.TabIndex = 5
        Me.ccim_3.Tag = "3"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label54.Location = New System.Drawing.Point(0, 22)
        Me.Label54.Margin = New System.Windows.Forms.Padding(0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(37, 21)
        Me.Label54.TabIndex = 7
        Me.Label54.Text = "Début"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label54, "Date de début d'ALD")
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label56.Location = New System.Drawing.Point(144, 22)
        Me.Label56.Margin = New System.Windows.Forms.Padding(0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(46, 21)
        Me.Label56.TabIndex = 8
        Me.Label56.Text = "Fin"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label56, "Date de fin d'ALD")
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label57.Location = New System.Drawing.Point(0, 43)
        Me.Label57.Margin = New System.Windows.Forms.Padding(0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(37, 22)
        Me.Label57.TabIndex = 9
        Me.Label57.Text = "ALD 2"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label57, "Motif d'ALD")
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label58.Location = New System.Drawing.Point(0, 65)
        Me.Label58.Margin = New System.Windows.Forms.Padding(0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(37, 21)
        Me.Label58.TabIndex = 10
        Me.Label58.Text = "Début"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label58, "Date de début d'ALD")
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub
End Class
