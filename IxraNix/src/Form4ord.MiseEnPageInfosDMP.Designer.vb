Partial Class Form4ord
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeMiseEnPageInfosDMP()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4ord))
		Me.Panel4.Controls.Add(_Pante_3, 0, 0)
		Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel4.Location = New System.Drawing.Point(0, 216)
		Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.RowCount = 1
		Me.Panel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.Panel4.Size = New System.Drawing.Size(354, 23)
		Me.Panel4.TabIndex = 176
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
		Me._Pante_3.Size = New System.Drawing.Size(337, 23)
		Me._Pante_3.TabIndex = 74
		Me._Pante_3.Text = "Antécédents familiaux"
		Me._Pante_3.UseVisualStyleBackColor = False
		Me.Panel3.AutoSize = True
		Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Panel3.ColumnCount = 2
		Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
		Me.Panel3.Controls.Add(_Comboante_2, 1, 0)
		Me.Panel3.Controls.Add(_Pante_2, 0, 0)
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel3.Location = New System.Drawing.Point(0, 144)
		Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.RowCount = 1
		Me.Panel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.Panel3.Size = New System.Drawing.Size(354, 23)
		Me.Panel3.TabIndex = 175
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
		Me._Pante_2.Size = New System.Drawing.Size(337, 23)
		Me._Pante_2.TabIndex = 71
		Me._Pante_2.Text = "Antécédents obstétricaux"
		Me._Pante_2.UseVisualStyleBackColor = False
		Me.Panel2.AutoSize = True
		Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Panel2.ColumnCount = 2
		Me.Panel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.Panel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
		Me.Panel2.Controls.Add(_Comboante_1, 1, 0)
		Me.Panel2.Controls.Add(_Pante_1, 0, 0)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel2.Location = New System.Drawing.Point(0, 72)
		Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.RowCount = 1
		Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.Panel2.Size = New System.Drawing.Size(354, 23)
		Me.Panel2.TabIndex = 174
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
		Me._Pante_1.Size = New System.Drawing.Size(337, 23)
		Me._Pante_1.TabIndex = 68
		Me._Pante_1.Text = "Antécédents chirurgicaux"
		Me._Pante_1.UseVisualStyleBackColor = False
		Me.TLP2_2_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP2_2_1.ColumnCount = 1
		Me.TLP2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP2_2_1.Controls.Add(Me.panel_liste, 0, 2)
		Me.TLP2_2_1.Controls.Add(Me.TLP2_2_1_1, 0, 0)
		Me.TLP2_2_1.Controls.Add(Me.Panel8, 0, 1)
		Me.TLP2_2_1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP2_2_1.Location = New System.Drawing.Point(0, 0)
		Me.TLP2_2_1.Margin = New System.Windows.Forms.Padding(0)
		Me.TLP2_2_1.Name = "TLP2_2_1"
		Me.TLP2_2_1.RowCount = 3
		Me.TLP2_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP2_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP2_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP2_2_1.Size = New System.Drawing.Size(354, 500)
		Me.TLP2_2_1.TabIndex = 177
		Me.TLP2_2_1_1.AccessibleDescription = "TLP2_2_ab0_or1_sp1"
		Me.TLP2_2_1_1.AutoSize = True
		Me.TLP2_2_1_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP2_2_1_1.BackColor = System.Drawing.Color.Transparent
		Me.TLP2_2_1_1.ColumnCount = 10
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.32323!))
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.28283!))
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.030303!))
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
		Me.TLP2_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.030303!))
		Me.TLP2_2_1_1.Controls.Add(Me.Command3D0, 1, 1)
		Me.TLP2_2_1_1.Controls.Add(Me.Command3d3, 8, 1)
		Me.TLP2_2_1_1.Controls.Add(Me.Command3d4, 6, 1)
		Me.TLP2_2_1_1.Controls.Add(Me.command3d2, 5, 1)
		Me.TLP2_2_1_1.Controls.Add(Me.command3d20, 4, 1)
		Me.TLP2_2_1_1.Controls.Add(Me.Commandsup, 3, 1)
		Me.TLP2_2_1_1.Controls.Add(Me.Command3D1, 2, 1)
		Me.TLP2_2_1_1.Controls.Add(Me.Combodateordo, 6, 0)
		Me.TLP2_2_1_1.Controls.Add(Me.SSCommand3, 0, 1)
		Me.TLP2_2_1_1.Controls.Add(Me._SSPanel3_3, 5, 0)
		Me.TLP2_2_1_1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP2_2_1_1.Location = New System.Drawing.Point(0, 0)
		Me.TLP2_2_1_1.Margin = New System.Windows.Forms.Padding(0)
		Me.TLP2_2_1_1.Name = "TLP2_2_1_1"
		Me.TLP2_2_1_1.RowCount = 2
		Me.TLP2_2_1_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP2_2_1_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP2_2_1_1.Size = New System.Drawing.Size(354, 44)
		Me.TLP2_2_1_1.TabIndex = 178
		Me.Panel8.AutoSize = True
		Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel8.Controls.Add(Me.oldordonnance)
		Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel8.Location = New System.Drawing.Point(1, 45)
		Me.Panel8.Margin = New System.Windows.Forms.Padding(1, 1, 1, 2)
		Me.Panel8.Name = "Panel8"
		Me.Panel8.Size = New System.Drawing.Size(352, 415)
		Me.Panel8.TabIndex = 179
		Me.SSPanelflash.BackColor = System.Drawing.Color.Transparent
		Me.SSPanelflash.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
		Me.SSPanelflash.ColumnCount = 1
		Me.SSPanelflash.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.SSPanelflash.Controls.Add(Me.Comboflash, 0, 0)
		Me.SSPanelflash.Controls.Add(Me.RichTextBoxflash, 0, 1)
		Me.SSPanelflash.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSPanelflash.Location = New System.Drawing.Point(354, 0)
		Me.SSPanelflash.Margin = New System.Windows.Forms.Padding(0)
		Me.SSPanelflash.Name = "SSPanelflash"
		Me.SSPanelflash.RowCount = 2
		Me.SSPanelflash.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.SSPanelflash.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.SSPanelflash.Size = New System.Drawing.Size(354, 500)
		Me.SSPanelflash.TabIndex = 171
		Me.Comboflash.BackColor = System.Drawing.SystemColors.Window
		Me.Comboflash.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Comboflash.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Comboflash.Location = New System.Drawing.Point(1, 1)
		Me.Comboflash.Margin = New System.Windows.Forms.Padding(0)
		Me.Comboflash.Name = "Comboflash"
		Me.Comboflash.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Comboflash.Size = New System.Drawing.Size(352, 21)
		Me.Comboflash.TabIndex = 149
		Me.RichTextBoxflash.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.RichTextBoxflash.Dock = System.Windows.Forms.DockStyle.Fill
		Me.RichTextBoxflash.EnableAutoDragDrop = True
		Me.RichTextBoxflash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me.RichTextBoxflash.Location = New System.Drawing.Point(1, 23)
		Me.RichTextBoxflash.Margin = New System.Windows.Forms.Padding(0)
		Me.RichTextBoxflash.Name = "RichTextBoxflash"
		Me.RichTextBoxflash.Size = New System.Drawing.Size(352, 476)
		Me.RichTextBoxflash.TabIndex = 150
		Me.RichTextBoxflash.Text = ""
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
		Me.AnteStruct1.Location = New System.Drawing.Point(1418, 0)
		Me.AnteStruct1.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
		Me.AnteStruct1.Name = "AnteStruct1"
		Me.AnteStruct1.Size = New System.Drawing.Size(352, 500)
		Me.AnteStruct1.TabIndex = 157
		Me.TLP_info.BackColor = System.Drawing.Color.Transparent
		Me.TLP_info.ColumnCount = 4
		Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
		Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TLP_info.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
		Me.TLP_info.Controls.Add(Me.Label3, 2, 10)
		Me.TLP_info.Controls.Add(Me._textinf2_8, 3, 10)
		Me.TLP_info.Controls.Add(Me._textinf2_7, 3, 3)
		Me.TLP_info.Controls.Add(Me.Label14, 2, 3)
		Me.TLP_info.Controls.Add(Me._textinf1_7, 1, 3)
		Me.TLP_info.Controls.Add(Me.SSCheckDFG, 0, 3)
		Me.TLP_info.Controls.Add(Me.SSCheck2, 2, 16)
		Me.TLP_info.Controls.Add(Me.SSCheck1, 0, 16)
		Me.TLP_info.Controls.Add(Me._textinf2_4, 3, 14)
		Me.TLP_info.Controls.Add(Me.LabelNbSem, 3, 9)
		Me.TLP_info.Controls.Add(Me._textinf2_3, 3, 13)
		Me.TLP_info.Controls.Add(Me._Label9_19, 2, 9)
		Me.TLP_info.Controls.Add(Me._textinf2_2, 3, 12)
		Me.TLP_info.Controls.Add(Me._textinf2_6, 1, 9)
		Me.TLP_info.Controls.Add(Me._Label9_9, 2, 14)
		Me.TLP_info.Controls.Add(Me._textinf1_4, 1, 14)
		Me.TLP_info.Controls.Add(Me._Label9_8, 2, 13)
		Me.TLP_info.Controls.Add(Me._Label9_13, 2, 6)
		Me.TLP_info.Controls.Add(Me._Label9_7, 2, 12)
		Me.TLP_info.Controls.Add(Me._textinf1_3, 1, 13)
		Me.TLP_info.Controls.Add(Me._Label9_18, 0, 9)
		Me.TLP_info.Controls.Add(Me._textinf1_2, 1, 12)
		Me.TLP_info.Controls.Add(Me._Label9_22, 2, 4)
		Me.TLP_info.Controls.Add(Me._Label9_4, 0, 12)
		Me.TLP_info.Controls.Add(Me._Label9_5, 0, 13)
		Me.TLP_info.Controls.Add(Me._Label9_6, 0, 14)
		Me.TLP_info.Controls.Add(Me.SSCheckAllait, 0, 10)
		Me.TLP_info.Controls.Add(Me.Label_Lorentz, 1, 6)
		Me.TLP_info.Controls.Add(Me.Label_IMC, 1, 5)
		Me.TLP_info.Controls.Add(Me.Label_clairance, 1, 4)
		Me.TLP_info.Controls.Add(Me._Label9_23, 0, 7)
		Me.TLP_info.Controls.Add(Me._Label9_12, 0, 6)
		Me.TLP_info.Controls.Add(Me._Label9_11, 0, 5)
		Me.TLP_info.Controls.Add(Me._Label9_21, 0, 4)
		Me.TLP_info.Controls.Add(Me._textinf2_0, 3, 0)
		Me.TLP_info.Controls.Add(Me.Text13, 0, 18)
		Me.TLP_info.Controls.Add(Me._textinf2_1, 3, 1)
		Me.TLP_info.Controls.Add(Me._Label9_10, 0, 17)
		Me.TLP_info.Controls.Add(Me._textinf2_5, 3, 2)
		Me.TLP_info.Controls.Add(Me._textinf1_5, 1, 2)
		Me.TLP_info.Controls.Add(Me._Label9_16, 2, 2)
		Me.TLP_info.Controls.Add(Me._Label9_0, 0, 0)
		Me.TLP_info.Controls.Add(Me._Label9_3, 2, 1)
		Me.TLP_info.Controls.Add(Me._Label9_1, 0, 1)
		Me.TLP_info.Controls.Add(Me._textinf1_1, 1, 1)
		Me.TLP_info.Controls.Add(Me._textinf1_0, 1, 0)
		Me.TLP_info.Controls.Add(Me._Label9_17, 0, 2)
		Me.TLP_info.Controls.Add(Me._Label9_2, 2, 0)
		Me.TLP_info.Controls.Add(Me.Label_commentIMC, 2, 5)
		Me.TLP_info.Controls.Add(Me.ComboHepatique, 2, 7)
		Me.TLP_info.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP_info.Location = New System.Drawing.Point(709, 0)
		Me.TLP_info.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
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
		Me.TLP_info.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.TLP_info.Size = New System.Drawing.Size(353, 500)
		Me.TLP_info.TabIndex = 342
		Me.Label3.AutoSize = True
		Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label3.ForeColor = System.Drawing.Color.Navy
		Me.Label3.Location = New System.Drawing.Point(175, 173)
		Me.Label3.Margin = New System.Windows.Forms.Padding(0)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(102, 20)
		Me.Label3.TabIndex = 363
		Me.Label3.Text = "Date de mise à jour"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._textinf2_8.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_8.Location = New System.Drawing.Point(277, 173)
		Me._textinf2_8.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_8.Name = "_textinf2_8"
		Me._textinf2_8.Size = New System.Drawing.Size(76, 20)
		Me._textinf2_8.TabIndex = 365
		Me._textinf2_7.AcceptsReturn = True
		Me._textinf2_7.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_7.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_7.Location = New System.Drawing.Point(277, 60)
		Me._textinf2_7.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_7.MaxLength = 0
		Me._textinf2_7.Name = "_textinf2_7"
		Me._textinf2_7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_7.Size = New System.Drawing.Size(76, 20)
		Me._textinf2_7.TabIndex = 161
		Me._textinf2_7.TabStop = False
		Me._textinf2_7.Visible = False
		Me._textinf1_7.AcceptsReturn = True
		Me._textinf1_7.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_7.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_7.Location = New System.Drawing.Point(125, 60)
		Me._textinf1_7.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_7.MaxLength = 4
		Me._textinf1_7.Name = "_textinf1_7"
		Me._textinf1_7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_7.Size = New System.Drawing.Size(50, 20)
		Me._textinf1_7.TabIndex = 159
		Me._textinf1_7.Visible = False
		Me.SSCheck2.AutoSize = True
		Me.TLP_info.SetColumnSpan(Me.SSCheck2, 2)
		Me.SSCheck2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCheck2.ForeColor = System.Drawing.Color.Navy
		Me.SSCheck2.Location = New System.Drawing.Point(175, 259)
		Me.SSCheck2.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCheck2.Name = "SSCheck2"
		Me.SSCheck2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.SSCheck2.Size = New System.Drawing.Size(178, 17)
		Me.SSCheck2.TabIndex = 121
		Me.SSCheck2.Text = "Prothèse dentaire"
		Me.SSCheck1.AutoSize = True
		Me.TLP_info.SetColumnSpan(Me.SSCheck1, 2)
		Me.SSCheck1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCheck1.ForeColor = System.Drawing.Color.Navy
		Me.SSCheck1.Location = New System.Drawing.Point(0, 259)
		Me.SSCheck1.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCheck1.Name = "SSCheck1"
		Me.SSCheck1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.SSCheck1.Size = New System.Drawing.Size(175, 17)
		Me.SSCheck1.TabIndex = 120
		Me.SSCheck1.Text = "Lentilles"
		Me._textinf2_4.AcceptsReturn = True
		Me._textinf2_4.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_4.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_4.Location = New System.Drawing.Point(277, 236)
		Me._textinf2_4.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_4.MaxLength = 0
		Me._textinf2_4.Name = "_textinf2_4"
		Me._textinf2_4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_4.Size = New System.Drawing.Size(76, 20)
		Me._textinf2_4.TabIndex = 119
		Me._textinf2_4.TabStop = False
		Me._textinf2_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._textinf2_3.AcceptsReturn = True
		Me._textinf2_3.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_3.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_3.Location = New System.Drawing.Point(277, 216)
		Me._textinf2_3.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_3.MaxLength = 0
		Me._textinf2_3.Name = "_textinf2_3"
		Me._textinf2_3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_3.Size = New System.Drawing.Size(76, 20)
		Me._textinf2_3.TabIndex = 117
		Me._textinf2_3.TabStop = False
		Me._textinf2_2.AcceptsReturn = True
		Me._textinf2_2.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_2.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_2.Location = New System.Drawing.Point(277, 196)
		Me._textinf2_2.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_2.MaxLength = 0
		Me._textinf2_2.Name = "_textinf2_2"
		Me._textinf2_2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_2.Size = New System.Drawing.Size(76, 20)
		Me._textinf2_2.TabIndex = 115
		Me._textinf2_2.TabStop = False
		Me._textinf2_6.AcceptsReturn = True
		Me._textinf2_6.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_6.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_6.Enabled = False
		Me._textinf2_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_6.Location = New System.Drawing.Point(125, 153)
		Me._textinf2_6.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_6.MaxLength = 0
		Me._textinf2_6.Name = "_textinf2_6"
		Me._textinf2_6.Size = New System.Drawing.Size(50, 20)
		Me._textinf2_6.TabIndex = 112
		Me._textinf1_4.AcceptsReturn = True
		Me._textinf1_4.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_4.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_4.Location = New System.Drawing.Point(125, 236)
		Me._textinf1_4.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_4.MaxLength = 0
		Me._textinf1_4.Name = "_textinf1_4"
		Me._textinf1_4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_4.Size = New System.Drawing.Size(50, 20)
		Me._textinf1_4.TabIndex = 118
		Me._textinf1_3.AcceptsReturn = True
		Me._textinf1_3.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_3.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_3.Location = New System.Drawing.Point(125, 216)
		Me._textinf1_3.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_3.MaxLength = 0
		Me._textinf1_3.Name = "_textinf1_3"
		Me._textinf1_3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_3.Size = New System.Drawing.Size(50, 20)
		Me._textinf1_3.TabIndex = 116
		Me._textinf1_2.AcceptsReturn = True
		Me._textinf1_2.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_2.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_2.Location = New System.Drawing.Point(125, 196)
		Me._textinf1_2.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_2.MaxLength = 0
		Me._textinf1_2.Name = "_textinf1_2"
		Me._textinf1_2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_2.Size = New System.Drawing.Size(50, 20)
		Me._textinf1_2.TabIndex = 114
		Me.SSCheckAllait.AutoSize = True
		Me.TLP_info.SetColumnSpan(Me.SSCheckAllait, 2)
		Me.SSCheckAllait.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCheckAllait.Enabled = False
		Me.SSCheckAllait.ForeColor = System.Drawing.Color.Navy
		Me.SSCheckAllait.Location = New System.Drawing.Point(0, 173)
		Me.SSCheckAllait.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCheckAllait.Name = "SSCheckAllait"
		Me.SSCheckAllait.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.SSCheckAllait.Size = New System.Drawing.Size(175, 20)
		Me.SSCheckAllait.TabIndex = 113
		Me.SSCheckAllait.Text = "Allaitement"
		Me._textinf2_0.AcceptsReturn = True
		Me._textinf2_0.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_0.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_0.Location = New System.Drawing.Point(277, 0)
		Me._textinf2_0.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_0.MaxLength = 0
		Me._textinf2_0.Name = "_textinf2_0"
		Me._textinf2_0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_0.Size = New System.Drawing.Size(76, 20)
		Me._textinf2_0.TabIndex = 106
		Me._textinf2_0.TabStop = False
		Me.Text13.AcceptsReturn = True
		Me.Text13.BackColor = System.Drawing.SystemColors.Window
		Me.TLP_info.SetColumnSpan(Me.Text13, 4)
		Me.Text13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text13.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Text13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text13.Location = New System.Drawing.Point(0, 291)
		Me.Text13.Margin = New System.Windows.Forms.Padding(0)
		Me.Text13.MaxLength = 0
		Me.Text13.Multiline = True
		Me.Text13.Name = "Text13"
		Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text13.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.Text13.Size = New System.Drawing.Size(353, 209)
		Me.Text13.TabIndex = 122
		Me.Text13.WordWrap = False
		Me._textinf2_1.AcceptsReturn = True
		Me._textinf2_1.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_1.Location = New System.Drawing.Point(277, 20)
		Me._textinf2_1.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_1.MaxLength = 0
		Me._textinf2_1.Name = "_textinf2_1"
		Me._textinf2_1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_1.Size = New System.Drawing.Size(76, 20)
		Me._textinf2_1.TabIndex = 108
		Me._textinf2_1.TabStop = False
		Me._textinf2_5.AcceptsReturn = True
		Me._textinf2_5.BackColor = System.Drawing.SystemColors.Window
		Me._textinf2_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf2_5.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf2_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf2_5.Location = New System.Drawing.Point(277, 40)
		Me._textinf2_5.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf2_5.MaxLength = 0
		Me._textinf2_5.Name = "_textinf2_5"
		Me._textinf2_5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf2_5.Size = New System.Drawing.Size(76, 20)
		Me._textinf2_5.TabIndex = 110
		Me._textinf2_5.TabStop = False
		Me._textinf1_5.AcceptsReturn = True
		Me._textinf1_5.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_5.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_5.Location = New System.Drawing.Point(125, 40)
		Me._textinf1_5.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_5.MaxLength = 4
		Me._textinf1_5.Name = "_textinf1_5"
		Me._textinf1_5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_5.Size = New System.Drawing.Size(50, 20)
		Me._textinf1_5.TabIndex = 109
		Me._textinf1_1.AcceptsReturn = True
		Me._textinf1_1.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_1.Location = New System.Drawing.Point(125, 20)
		Me._textinf1_1.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_1.MaxLength = 4
		Me._textinf1_1.Name = "_textinf1_1"
		Me._textinf1_1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_1.Size = New System.Drawing.Size(50, 20)
		Me._textinf1_1.TabIndex = 107
		Me._textinf1_0.AcceptsReturn = True
		Me._textinf1_0.BackColor = System.Drawing.SystemColors.Window
		Me._textinf1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._textinf1_0.Dock = System.Windows.Forms.DockStyle.Fill
		Me._textinf1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._textinf1_0.Location = New System.Drawing.Point(125, 0)
		Me._textinf1_0.Margin = New System.Windows.Forms.Padding(0)
		Me._textinf1_0.MaxLength = 6
		Me._textinf1_0.Name = "_textinf1_0"
		Me._textinf1_0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._textinf1_0.Size = New System.Drawing.Size(50, 20)
		Me._textinf1_0.TabIndex = 105
		Me.ComboHepatique.BackColor = System.Drawing.SystemColors.Window
		Me.TLP_info.SetColumnSpan(Me.ComboHepatique, 2)
		Me.ComboHepatique.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ComboHepatique.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboHepatique.Items.AddRange(New Object() {"(aucune)", "Stade A", "Stade B", "Stade C"})
		Me.ComboHepatique.Location = New System.Drawing.Point(175, 129)
		Me.ComboHepatique.Margin = New System.Windows.Forms.Padding(0)
		Me.ComboHepatique.Name = "ComboHepatique"
		Me.ComboHepatique.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboHepatique.Size = New System.Drawing.Size(178, 21)
		Me.ComboHepatique.TabIndex = 111
		Me.ListView_DMP.ContextMenuStrip = Me.legende
		Me.ListView_DMP.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ListView_DMP.FullRowSelect = True
		Me.ListView_DMP.HideSelection = False
		Me.ListView_DMP.Location = New System.Drawing.Point(1770, 0)
		Me.ListView_DMP.Margin = New System.Windows.Forms.Padding(0)
		Me.ListView_DMP.Name = "ListView_DMP"
		Me.ListView_DMP.Size = New System.Drawing.Size(360, 500)
		Me.ListView_DMP.TabIndex = 346
		Me.ListView_DMP.UseCompatibleStateImageBehavior = False
		Me.legende.BackColor = System.Drawing.Color.White
		Me.legende.Font = New System.Drawing.Font("Segoe UI", 10.0!)
		Me.legende.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator6, Me.ToolStripSeparator11, Me.legende1, Me.ToolStripSeparator8, Me.ToolStripSeparator9, Me.legende2, Me.ToolStripSeparator7, Me.ToolStripSeparator10})
		Me.legende.Name = "legende"
		Me.legende.ShowImageMargin = False
		Me.legende.Size = New System.Drawing.Size(445, 88)
		Me.legende.Text = "Légende"
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		Me.ToolStripSeparator6.Size = New System.Drawing.Size(441, 6)
		Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
		Me.ToolStripSeparator11.Size = New System.Drawing.Size(441, 6)
		Me.legende1.Name = "legende1"
		Me.legende1.Size = New System.Drawing.Size(444, 24)
		Me.legende1.Text = "Nouveaux documents depuis la dernière modification du dossier"
		Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
		Me.ToolStripSeparator8.Size = New System.Drawing.Size(441, 6)
		Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
		Me.ToolStripSeparator9.Size = New System.Drawing.Size(441, 6)
		Me.legende2.Name = "legende2"
		Me.legende2.Size = New System.Drawing.Size(444, 24)
		Me.legende2.Text = "Nouveaux documents indiqués sur la fiche descriptive"
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		Me.ToolStripSeparator7.Size = New System.Drawing.Size(441, 6)
		Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
		Me.ToolStripSeparator10.Size = New System.Drawing.Size(441, 6)
		Me.SSLabel_nbrO.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.SSLabel_nbrO.AutoSize = True
		Me.SSLabel_nbrO.BackColor = System.Drawing.Color.Transparent
		Me.SSLabel_nbrO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.SSLabel_nbrO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.SSLabel_nbrO.Location = New System.Drawing.Point(118, 969)
		Me.SSLabel_nbrO.Margin = New System.Windows.Forms.Padding(0)
		Me.SSLabel_nbrO.Name = "SSLabel_nbrO"
		Me.SSLabel_nbrO.Size = New System.Drawing.Size(20, 15)
		Me.SSLabel_nbrO.TabIndex = 179
		Me.SSLabel_nbrO.Tag = ""
		Me.SSLabel_nbrO.Text = "-/-"
		Me.SSLabel_nbrO.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.SSLabel_nbrO.Visible = False
		Me.RichTextBoxTemp.Location = New System.Drawing.Point(1888, 369)
		Me.RichTextBoxTemp.Name = "RichTextBoxTemp"
		Me.RichTextBoxTemp.Size = New System.Drawing.Size(23, 36)
		Me.RichTextBoxTemp.TabIndex = 177
		Me.RichTextBoxTemp.Text = ""
		Me.RichTextBoxTemp.Visible = False
		Me.text4.Interval = 10
		Me.Timer_panel_gauche.Interval = 500
		Me.ListTab.FormattingEnabled = True
		Me.ListTab.Items.AddRange(New Object() {"Dernières consultations", "Données physiologiques", "Antécedents", "Résumés de dossier"})
		Me.ListTab.Location = New System.Drawing.Point(1875, 411)
		Me.ListTab.Name = "ListTab"
		Me.ListTab.Size = New System.Drawing.Size(214, 69)
		Me.ListTab.TabIndex = 178
		Me.ListTab.Visible = False
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(2141, 973)
		Me.Controls.Add(Me.SSLabel_nbrO)
		Me.Controls.Add(Me.ListTab)
		Me.Controls.Add(Me.TLP0)
		Me.Controls.Add(Me.PictureRisize)
		Me.Controls.Add(Me.text0)
		Me.Controls.Add(Me.TLP_ordo)
		Me.Controls.Add(Me.RichTextBoxTemp)
		Me.Controls.Add(Me.TLP2_2)
		Me.DoubleBuffered = True
		Me.ForeColor = System.Drawing.Color.Black
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MinimumSize = New System.Drawing.Size(710, 500)
		Me.Name = "Form4ord"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "0"
		Me.Text = "Ordonnance"
		Me.TLP2.ResumeLayout(False)
		Me.TLP2.PerformLayout()
		Me.TLP2_1.ResumeLayout(False)
		Me.TLP2_1.PerformLayout()
		Me.ContextMenuStrip2.ResumeLayout(False)
		CType(Me.PictureRisize, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.panel_liste.ResumeLayout(False)
		Me.panel_liste.PerformLayout()
		CType(Me._panel_icone_0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panel_new_liste.ResumeLayout(False)
		Me.panel_new_liste.PerformLayout()
		CType(Me._panel_new_icone_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Comboante, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Command3D6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Imagetab, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PA, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Pante, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SSPanel3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SSPanel6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.panel_icone, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.panel_new_icone, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.textante, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.textinf1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.textinf2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuStrip_objet.ResumeLayout(False)
		Me.TLP0.ResumeLayout(False)
		Me.TLP0.PerformLayout()
		Me.TLP1.ResumeLayout(False)
		Me.TLP1.PerformLayout()
		Me.TLP3_3.ResumeLayout(False)
		Me.TLP3_3.PerformLayout()
		Me.P4.ResumeLayout(False)
		Me.P4.PerformLayout()
		Me.TLP3_2.ResumeLayout(False)
		Me.TLP3_2.PerformLayout()
		Me.TLP_Format.ResumeLayout(False)
		Me.TLP_Format.PerformLayout()
		Me.TLP3_1.ResumeLayout(False)
		Me.TLP3_1.PerformLayout()
		Me.TLP_ordo.ResumeLayout(False)
		Me.TLP_ordo.PerformLayout()
		Me.TLP3_ordo.ResumeLayout(False)
		Me.TLP3_ordo.PerformLayout()
		Me.TLP_Combo_Ordo.ResumeLayout(False)
		Me.TLP_Combo_Ordo.PerformLayout()
		Me.TLP_Combo_Poso.ResumeLayout(False)
		Me.TLP_Combo_Poso.PerformLayout()
		Me.TLP_Combo_presc.ResumeLayout(False)
		Me.TLP_Combo_presc.PerformLayout()
		Me.Panel_border1.ResumeLayout(False)
		Me.Panel_Border2.ResumeLayout(False)
		Me.TLP2_2.ResumeLayout(False)
		Me.TLP2_2.PerformLayout()
		Me.TLP_Ante.ResumeLayout(False)
		Me.TLP_Ante.PerformLayout()
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.Panel5.ResumeLayout(False)
		Me.Panel5.PerformLayout()
		Me.Panel6.ResumeLayout(False)
		Me.Panel6.PerformLayout()
		Me.Panel7.ResumeLayout(False)
		Me.Panel7.PerformLayout()
		Me.Panel4.ResumeLayout(False)
		Me.Panel4.PerformLayout()
		Me.Panel3.ResumeLayout(False)
		Me.Panel3.PerformLayout()
		Me.Panel2.ResumeLayout(False)
		Me.Panel2.PerformLayout()
		Me.TLP2_2_1.ResumeLayout(False)
		Me.TLP2_2_1.PerformLayout()
		Me.TLP2_2_1_1.ResumeLayout(False)
		Me.TLP2_2_1_1.PerformLayout()
		Me.Panel8.ResumeLayout(False)
		Me.SSPanelflash.ResumeLayout(False)
		Me.TLP_info.ResumeLayout(False)
		Me.TLP_info.PerformLayout()
		Me.legende.ResumeLayout(False)
		CType(Me.TextBoxArray1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
