Partial Friend Class Form2
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeMiseEnPageIdentite()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ListViewVirtualMode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ListViewVirtualMode.Location = New System.Drawing.Point(0, 0)
        Me.ListViewVirtualMode.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewVirtualMode.MultiSelect = False
        Me.ListViewVirtualMode.Name = "ListViewVirtualMode"
        Me.ListViewVirtualMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListViewVirtualMode.ShowItemToolTips = True
        Me.ListViewVirtualMode.Size = New System.Drawing.Size(348, 276)
        Me.ListViewVirtualMode.TabIndex = 186
        Me.ListViewVirtualMode.UseCompatibleStateImageBehavior = False
        Me.ListViewVirtualMode.View = System.Windows.Forms.View.Details
        Me.ListViewVirtualMode.VirtualMode = True
        Me.ColumnHeader1.Text = "                 Nom"
        Me.ColumnHeader1.Width = 150
        Me.ColumnHeader2.Text = "  Prénom"
        Me.ColumnHeader2.Width = 120
        Me.ColumnHeader14.Text = " Dnaiss"
        Me.ColumnHeader14.Width = 0
        Me.ColumnHeader3.Text = "  C.P."
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 0
        Me.ColumnHeader15.Text = "Sexe"
        Me.ColumnHeader15.Width = 0
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        If Me.ImageList1.Images.Count = 0 Then For i As Integer = 1 To 32 : Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "Img0.bmp")
        Me.ImageList1.Images.SetKeyName(1, "Tlien.bmp")
        Me.ImageList1.Images.SetKeyName(2, "flien.bmp")
        Me.ImageList1.Images.SetKeyName(3, "1lien.bmp")
        Me.ImageList1.Images.SetKeyName(4, "lien0.bmp")
        Me.ImageList1.Images.SetKeyName(5, "lien1.bmp")
        Me.ImageList1.Images.SetKeyName(6, "lien2.bmp")
        Me.ImageList1.Images.SetKeyName(7, "lien3.bmp")
        Me.ImageList1.Images.SetKeyName(8, "lien4.bmp")
        Me.ImageList1.Images.SetKeyName(9, "lien5.bmp")
        Me.ImageList1.Images.SetKeyName(10, "lien6.bmp")
        Me.ImageList1.Images.SetKeyName(11, "lien7.bmp")
        Me.ImageList1.Images.SetKeyName(12, "lien8.bmp")
        Me.ImageList1.Images.SetKeyName(13, "lien9.bmp")
        Me.ImageList1.Images.SetKeyName(14, "lien10.bmp")
        Me.ImageList1.Images.SetKeyName(15, "lien11.bmp")
        Me.ImageList1.Images.SetKeyName(16, "lien12.bmp")
        Me.ImageList1.Images.SetKeyName(17, "lien13.bmp")
        Me.ImageList1.Images.SetKeyName(18, "lien14.bmp")
        Me.ImageList1.Images.SetKeyName(19, "lien15.bmp")
        Me.ImageList1.Images.SetKeyName(20, "lien16.bmp")
        Me.ImageList1.Images.SetKeyName(21, "lien17.bmp")
        Me.ImageList1.Images.SetKeyName(22, "lien18.bmp")
        Me.ImageList1.Images.SetKeyName(23, "F.bmp")
        Me.ImageList1.Images.SetKeyName(24, "M.bmp")
        Me.ImageList1.Images.SetKeyName(25, "liend.bmp")
        Me.ImageList1.Images.SetKeyName(26, "suite_small.bmp")
        Me.ImageList1.Images.SetKeyName(27, "bt_ante_t.gif")
        Me.ImageList1.Images.SetKeyName(28, "bt_physio_t.gif")
        Me.ImageList1.Images.SetKeyName(29, "ico_ordo_sepa.gif")
        Me.ImageList1.Images.SetKeyName(30, "00.ico")
        Me.ImageList1.Images.SetKeyName(31, "info_b_t.gif")
        Me.label7.AutoSize = True
        Me.label7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.label7.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.label7.ForeColor = System.Drawing.Color.Black
        Me.label7.Location = New System.Drawing.Point(24, 0)
        Me.label7.Margin = New System.Windows.Forms.Padding(0)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(70, 23)
        Me.label7.TabIndex = 184
        Me.label7.Text = "&Recherche"
        Me.label7.UseVisualStyleBackColor = False
        Me.Command3D3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command3D3.BackColor = System.Drawing.Color.Transparent
        Me.Command3D3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Command3D3.ForeColor = System.Drawing.Color.Maroon
        Me.Command3D3.Image = CType(resources.GetObject("Command3D3.Image"), System.Drawing.Image)
        Me.Command3D3.Location = New System.Drawing.Point(164, 0)
        Me.Command3D3.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3D3.Name = "Command3D3"
        Me.Command3D3.Size = New System.Drawing.Size(22, 22)
        Me.Command3D3.TabIndex = 186
        Me.Command3D3.Text = "  "
        Me.Command3D3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        ToolTip1.SetToolTip(Me.Command3D3, "Rechercher toute la liste")
        Me.Command3D3.UseVisualStyleBackColor = False
        Me.Check_archive.AutoSize = True
        Me.Check_archive.BackColor = System.Drawing.Color.Transparent
        Me.Check_archive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Check_archive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check_archive.Location = New System.Drawing.Point(3, 1)
        Me.Check_archive.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Check_archive.Name = "Check_archive"
        Me.Check_archive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_archive.Size = New System.Drawing.Size(94, 17)
        Me.Check_archive.TabIndex = 307
        Me.Check_archive.Text = "Avec archive"
        Me.Check_archive.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Check_archive.UseVisualStyleBackColor = False
        Me.Check_archive.Visible = False
        Me.SSlabelEtatListe.AutoEllipsis = True
        Me.SSlabelEtatListe.AutoSize = True
        Me.SSlabelEtatListe.BackColor = System.Drawing.Color.Transparent
        Me.SSlabelEtatListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSlabelEtatListe.ForeColor = System.Drawing.Color.Navy
        Me.SSlabelEtatListe.Location = New System.Drawing.Point(98, 1)
        Me.SSlabelEtatListe.Margin = New System.Windows.Forms.Padding(0)
        Me.SSlabelEtatListe.Name = "SSlabelEtatListe"
        Me.SSlabelEtatListe.Size = New System.Drawing.Size(151, 17)
        Me.SSlabelEtatListe.TabIndex = 308
        Me.SSlabelEtatListe.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ssCommand4_0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._ssCommand4_0.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me._ssCommand4_0.Dock = System.Windows.Forms.DockStyle.Top
        Me._ssCommand4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ssCommand4_0.Image = CType(resources.GetObject("_ssCommand4_0.Image"), System.Drawing.Image)
        Me._ssCommand4_0.Location = New System.Drawing.Point(0, 0)
        Me._ssCommand4_0.Margin = New System.Windows.Forms.Padding(0)
        Me._ssCommand4_0.Name = "_ssCommand4_0"
        Me._ssCommand4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ssCommand4_0.Size = New System.Drawing.Size(24, 27)
        Me._ssCommand4_0.TabIndex = 202
        Me._ssCommand4_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ssCommand4_0.UseCompatibleTextRendering = True
        Me._ssCommand4_0.UseVisualStyleBackColor = False
        Me.Labelacoch.AutoEllipsis = True
        Me.Labelacoch.AutoSize = True
        Me.Labelacoch.BackColor = System.Drawing.Color.Transparent
        Me.Labelacoch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Labelacoch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelacoch.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Labelacoch.Location = New System.Drawing.Point(346, 0)
        Me.Labelacoch.Name = "Labelacoch"
        Me.Labelacoch.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Labelacoch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelacoch.Size = New System.Drawing.Size(1, 27)
        Me.Labelacoch.TabIndex = 187
        Me.Labelacoch.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Panel_Free.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel_Free.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Free.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Free.Controls.Add(Me.TLP)
        Me.Panel_Free.Location = New System.Drawing.Point(755, 698)
        Me.Panel_Free.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Free.Name = "Panel_Free"
        Me.Panel_Free.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Panel_Free.Size = New System.Drawing.Size(325, 111)
        Me.Panel_Free.TabIndex = 288
        Me.Panel_Free.Visible = False
        Me.TLP.AutoSize = True
        Me.TLP.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP.ColumnCount = 2
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP.Controls.Add(Me.SSCommand8, 1, 4)
        Me.TLP.Controls.Add(Me.TLP_free1, 1, 0)
        Me.TLP.Controls.Add(Me.TLP_free3, 1, 2)
        Me.TLP.Controls.Add(Me.TLP_free4, 1, 3)
        Me.TLP.Controls.Add(Me._Label_free_3, 0, 3)
        Me.TLP.Controls.Add(Me._Label_free_2, 0, 2)
        Me.TLP.Controls.Add(Me._Label_free_1, 0, 1)
        Me.TLP.Controls.Add(Me._Label_free_0, 0, 0)
        Me.TLP.Controls.Add(Me.TLP_free2, 1, 1)
        Me.TLP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP.Location = New System.Drawing.Point(0, 1)
        Me.TLP.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP.Name = "TLP"
        Me.TLP.RowCount = 5
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP.Size = New System.Drawing.Size(323, 108)
        Me.TLP.TabIndex = 342
        Me.SSCommand8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCommand8.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand8.Dock = System.Windows.Forms.DockStyle.Right
        Me.SSCommand8.ForeColor = System.Drawing.Color.Black
        Me.SSCommand8.Location = New System.Drawing.Point(242, 85)
        Me.SSCommand8.Margin = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.SSCommand8.MinimumSize = New System.Drawing.Size(80, 0)
        Me.SSCommand8.Name = "SSCommand8"
        Me.SSCommand8.Size = New System.Drawing.Size(80, 22)
        Me.SSCommand8.TabIndex = 312
        Me.SSCommand8.Text = "&Ok"
        Me.SSCommand8.UseVisualStyleBackColor = False
        Me.TLP_free1.AutoSize = True
        Me.TLP_free1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_free1.ColumnCount = 2
        Me.TLP_free1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_free1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_free1.Controls.Add(Me._combo_free_0, 1, 0)
        Me.TLP_free1.Controls.Add(Me._Text_free_0, 0, 0)
        Me.TLP_free1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_free1.Location = New System.Drawing.Point(60, 1)
        Me.TLP_free1.Margin = New System.Windows.Forms.Padding(1)
        Me.TLP_free1.Name = "TLP_free1"
        Me.TLP_free1.RowCount = 1
        Me.TLP_free1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_free1.Size = New System.Drawing.Size(262, 19)
        Me.TLP_free1.TabIndex = 341
        Me._combo_free_0.BackColor = System.Drawing.SystemColors.Window
        Me._combo_free_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._combo_free_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._combo_free_0.Location = New System.Drawing.Point(131, 0)
        Me._combo_free_0.Margin = New System.Windows.Forms.Padding(0)
        Me._combo_free_0.Name = "_combo_free_0"
        Me._combo_free_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._combo_free_0.Size = New System.Drawing.Size(131, 21)
        Me._combo_free_0.Sorted = True
        Me._combo_free_0.TabIndex = 309
        Me._combo_free_0.Visible = False
        Me._Text_free_0.AcceptsReturn = True
        Me._Text_free_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text_free_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_free_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_free_0.Location = New System.Drawing.Point(0, 0)
        Me._Text_free_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_free_0.MaxLength = 50
        Me._Text_free_0.Name = "_Text_free_0"
        Me._Text_free_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_free_0.Size = New System.Drawing.Size(131, 20)
        Me._Text_free_0.TabIndex = 308
        Me.TLP_free3.AutoSize = True
        Me.TLP_free3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_free3.ColumnCount = 2
        Me.TLP_free3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_free3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_free3.Controls.Add(Me._combo_free_2, 1, 0)
        Me.TLP_free3.Controls.Add(Me._Text_free_2, 0, 0)
        Me.TLP_free3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_free3.Location = New System.Drawing.Point(60, 43)
        Me.TLP_free3.Margin = New System.Windows.Forms.Padding(1)
        Me.TLP_free3.Name = "TLP_free3"
        Me.TLP_free3.RowCount = 1
        Me.TLP_free3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_free3.Size = New System.Drawing.Size(262, 19)
        Me.TLP_free3.TabIndex = 343
        Me._combo_free_2.BackColor = System.Drawing.SystemColors.Window
        Me._combo_free_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._combo_free_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._combo_free_2.Location = New System.Drawing.Point(131, 0)
        Me._combo_free_2.Margin = New System.Windows.Forms.Padding(0)
        Me._combo_free_2.Name = "_combo_free_2"
        Me._combo_free_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._combo_free_2.Size = New System.Drawing.Size(131, 21)
        Me._combo_free_2.Sorted = True
        Me._combo_free_2.TabIndex = 312
        Me._combo_free_2.Visible = False
        Me._Text_free_2.AcceptsReturn = True
        Me._Text_free_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text_free_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_free_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_free_2.Location = New System.Drawing.Point(0, 0)
        Me._Text_free_2.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_free_2.MaxLength = 50
        Me._Text_free_2.Name = "_Text_free_2"
        Me._Text_free_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_free_2.Size = New System.Drawing.Size(131, 20)
        Me._Text_free_2.TabIndex = 312
        Me.TLP_free4.AutoSize = True
        Me.TLP_free4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_free4.ColumnCount = 2
        Me.TLP_free4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_free4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_free4.Controls.Add(Me._combo_free_3, 1, 0)
        Me.TLP_free4.Controls.Add(Me._Text_free_3, 0, 0)
        Me.TLP_free4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_free4.Location = New System.Drawing.Point(60, 64)
        Me.TLP_free4.Margin = New System.Windows.Forms.Padding(1)
        Me.TLP_free4.Name = "TLP_free4"
        Me.TLP_free4.RowCount = 1
        Me.TLP_free4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_free4.Size = New System.Drawing.Size(262, 19)
        Me.TLP_free4.TabIndex = 344
        Me._combo_free_3.BackColor = System.Drawing.SystemColors.Window
        Me._combo_free_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._combo_free_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._combo_free_3.Location = New System.Drawing.Point(131, 0)
        Me._combo_free_3.Margin = New System.Windows.Forms.Padding(0)
        Me._combo_free_3.Name = "_combo_free_3"
        Me._combo_free_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._combo_free_3.Size = New System.Drawing.Size(131, 21)
        Me._combo_free_3.Sorted = True
        Me._combo_free_3.TabIndex = 314
        Me._Text_free_3.AcceptsReturn = True
        Me._Text_free_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text_free_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_free_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_free_3.Location = New System.Drawing.Point(0, 0)
        Me._Text_free_3.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_free_3.MaxLength = 50
        Me._Text_free_3.Name = "_Text_free_3"
        Me._Text_free_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_free_3.Size = New System.Drawing.Size(131, 20)
        Me._Text_free_3.TabIndex = 313
        Me._Label_free_3.AutoEllipsis = True
        Me._Label_free_3.AutoSize = True
        Me._Label_free_3.BackColor = System.Drawing.Color.Transparent
        Me._Label_free_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label_free_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label_free_3.Location = New System.Drawing.Point(0, 63)
        Me._Label_free_3.Margin = New System.Windows.Forms.Padding(0)
        Me._Label_free_3.Name = "_Label_free_3"
        Me._Label_free_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_free_3.Size = New System.Drawing.Size(59, 21)
        Me._Label_free_3.TabIndex = 294
        Me._Label_free_3.Text = "label free 3"
        Me._Label_free_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label_free_2.AutoEllipsis = True
        Me._Label_free_2.AutoSize = True
        Me._Label_free_2.BackColor = System.Drawing.Color.Transparent
        Me._Label_free_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label_free_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label_free_2.Location = New System.Drawing.Point(0, 42)
        Me._Label_free_2.Margin = New System.Windows.Forms.Padding(0)
        Me._Label_free_2.Name = "_Label_free_2"
        Me._Label_free_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_free_2.Size = New System.Drawing.Size(59, 21)
        Me._Label_free_2.TabIndex = 295
        Me._Label_free_2.Text = "label free 2"
        Me._Label_free_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label_free_1.AutoEllipsis = True
        Me._Label_free_1.AutoSize = True
        Me._Label_free_1.BackColor = System.Drawing.Color.Transparent
        Me._Label_free_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label_free_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label_free_1.Location = New System.Drawing.Point(0, 21)
        Me._Label_free_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Label_free_1.Name = "_Label_free_1"
        Me._Label_free_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_free_1.Size = New System.Drawing.Size(59, 21)
        Me._Label_free_1.TabIndex = 296
        Me._Label_free_1.Text = "label free 1"
        Me._Label_free_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label_free_0.AutoEllipsis = True
        Me._Label_free_0.AutoSize = True
        Me._Label_free_0.BackColor = System.Drawing.Color.Transparent
        Me._Label_free_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label_free_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label_free_0.Location = New System.Drawing.Point(0, 0)
        Me._Label_free_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Label_free_0.Name = "_Label_free_0"
        Me._Label_free_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_free_0.Size = New System.Drawing.Size(59, 21)
        Me._Label_free_0.TabIndex = 0
        Me._Label_free_0.Text = "label free 0"
        Me._Label_free_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TLP_free2.AutoSize = True
        Me.TLP_free2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP_free2.ColumnCount = 2
        Me.TLP_free2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_free2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_free2.Controls.Add(Me._combo_free_1, 1, 0)
        Me.TLP_free2.Controls.Add(Me._Text_free_1, 0, 0)
        Me.TLP_free2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_free2.Location = New System.Drawing.Point(60, 22)
        Me.TLP_free2.Margin = New System.Windows.Forms.Padding(1)
        Me.TLP_free2.Name = "TLP_free2"
        Me.TLP_free2.RowCount = 1
        Me.TLP_free2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_free2.Size = New System.Drawing.Size(262, 19)
        Me.TLP_free2.TabIndex = 342
        Me._combo_free_1.BackColor = System.Drawing.SystemColors.Window
        Me._combo_free_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._combo_free_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._combo_free_1.Location = New System.Drawing.Point(131, 0)
        Me._combo_free_1.Margin = New System.Windows.Forms.Padding(0)
        Me._combo_free_1.Name = "_combo_free_1"
        Me._combo_free_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._combo_free_1.Size = New System.Drawing.Size(131, 21)
        Me._combo_free_1.Sorted = True
        Me._combo_free_1.TabIndex = 311
        Me._combo_free_1.Visible = False
        Me._Text_free_1.AcceptsReturn = True
        Me._Text_free_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text_free_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_free_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_free_1.Location = New System.Drawing.Point(0, 0)
        Me._Text_free_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_free_1.MaxLength = 50
        Me._Text_free_1.Name = "_Text_free_1"
        Me._Text_free_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_free_1.Size = New System.Drawing.Size(131, 20)
        Me._Text_free_1.TabIndex = 310
        Me.Panel_phone.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel_phone.BackColor = System.Drawing.Color.Transparent
        Me.Panel_phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_phone.Controls.Add(Me.TableLayoutPanel_phone)
        Me.Panel_phone.Location = New System.Drawing.Point(1097, 699)
        Me.Panel_phone.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_phone.Name = "Panel_phone"
        Me.Panel_phone.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Panel_phone.Size = New System.Drawing.Size(343, 110)
        Me.Panel_phone.TabIndex = 232
        Me.Panel_phone.Visible = False
        Me.TableLayoutPanel_phone.AutoSize = True
        Me.TableLayoutPanel_phone.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_phone.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel_phone.ColumnCount = 4
        Me.TableLayoutPanel_phone.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_phone.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel_phone.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_phone.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_phone.Controls.Add(Me.SSCommand7, 3, 4)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Text_phone_6, 3, 2)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Text_phone_7, 3, 3)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Text_phone_5, 3, 1)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Label_phone_0, 0, 0)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Text_phone_4, 3, 0)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Text_phone_3, 1, 3)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Label_phone_1, 0, 1)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Label_phone_2, 0, 2)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Text_phone_2, 1, 2)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Label_phone_7, 2, 3)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Label_phone_3, 0, 3)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Label_phone_6, 2, 2)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Text_phone_0, 1, 0)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Label_phone_5, 2, 1)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Text_phone_1, 1, 1)
        Me.TableLayoutPanel_phone.Controls.Add(Me._Label_phone_4, 2, 0)
        Me.TableLayoutPanel_phone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_phone.Location = New System.Drawing.Point(0, 1)
        Me.TableLayoutPanel_phone.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TableLayoutPanel_phone.Name = "TableLayoutPanel_phone"
        Me.TableLayoutPanel_phone.RowCount = 5
        Me.TableLayoutPanel_phone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_phone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_phone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_phone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_phone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_phone.Size = New System.Drawing.Size(341, 107)
        Me.TableLayoutPanel_phone.TabIndex = 342
        Me.SSCommand7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCommand7.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand7.CausesValidation = False
        Me.SSCommand7.Dock = System.Windows.Forms.DockStyle.Right
        Me.SSCommand7.ForeColor = System.Drawing.Color.Black
        Me.SSCommand7.Location = New System.Drawing.Point(261, 84)
        Me.SSCommand7.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.SSCommand7.MinimumSize = New System.Drawing.Size(80, 0)
        Me.SSCommand7.Name = "SSCommand7"
        Me.SSCommand7.Size = New System.Drawing.Size(80, 22)
        Me.SSCommand7.TabIndex = 247
        Me.SSCommand7.Text = "&Ok"
        Me.SSCommand7.UseVisualStyleBackColor = False
        Me._Text_phone_6.AcceptsReturn = True
        Me._Text_phone_6.BackColor = System.Drawing.SystemColors.Window
        Me._Text_phone_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_phone_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_phone_6.Location = New System.Drawing.Point(170, 42)
        Me._Text_phone_6.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_phone_6.MaxLength = 0
        Me._Text_phone_6.Name = "_Text_phone_6"
        Me._Text_phone_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_phone_6.Size = New System.Drawing.Size(171, 20)
        Me._Text_phone_6.TabIndex = 243
        Me._Text_phone_7.AcceptsReturn = True
        Me._Text_phone_7.BackColor = System.Drawing.SystemColors.Window
        Me._Text_phone_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_phone_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_phone_7.Location = New System.Drawing.Point(170, 63)
        Me._Text_phone_7.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_phone_7.MaxLength = 0
        Me._Text_phone_7.Name = "_Text_phone_7"
        Me._Text_phone_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_phone_7.Size = New System.Drawing.Size(171, 20)
        Me._Text_phone_7.TabIndex = 245
        Me._Text_phone_5.AcceptsReturn = True
        Me._Text_phone_5.BackColor = System.Drawing.SystemColors.Window
        Me._Text_phone_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_phone_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_phone_5.Location = New System.Drawing.Point(170, 21)
        Me._Text_phone_5.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_phone_5.MaxLength = 0
        Me._Text_phone_5.Name = "_Text_phone_5"
        Me._Text_phone_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_phone_5.Size = New System.Drawing.Size(171, 20)
        Me._Text_phone_5.TabIndex = 241
        Me._Text_phone_4.AcceptsReturn = True
        Me._Text_phone_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text_phone_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_phone_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_phone_4.Location = New System.Drawing.Point(170, 0)
        Me._Text_phone_4.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_phone_4.MaxLength = 0
        Me._Text_phone_4.Name = "_Text_phone_4"
        Me._Text_phone_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_phone_4.Size = New System.Drawing.Size(171, 20)
        Me._Text_phone_4.TabIndex = 239
        Me._Text_phone_3.AcceptsReturn = True
        Me._Text_phone_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text_phone_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_phone_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_phone_3.Location = New System.Drawing.Point(34, 63)
        Me._Text_phone_3.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_phone_3.MaxLength = 0
        Me._Text_phone_3.Name = "_Text_phone_3"
        Me._Text_phone_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_phone_3.Size = New System.Drawing.Size(102, 20)
        Me._Text_phone_3.TabIndex = 244
        Me._Text_phone_2.AcceptsReturn = True
        Me._Text_phone_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text_phone_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_phone_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_phone_2.Location = New System.Drawing.Point(34, 42)
        Me._Text_phone_2.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_phone_2.MaxLength = 0
        Me._Text_phone_2.Name = "_Text_phone_2"
        Me._Text_phone_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_phone_2.Size = New System.Drawing.Size(102, 20)
        Me._Text_phone_2.TabIndex = 242
        Me._Text_phone_0.AcceptsReturn = True
        Me._Text_phone_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text_phone_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_phone_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_phone_0.Location = New System.Drawing.Point(34, 0)
        Me._Text_phone_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_phone_0.MaxLength = 0
        Me._Text_phone_0.Name = "_Text_phone_0"
        Me._Text_phone_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_phone_0.Size = New System.Drawing.Size(102, 20)
        Me._Text_phone_0.TabIndex = 238
        Me._Text_phone_1.AcceptsReturn = True
        Me._Text_phone_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text_phone_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Text_phone_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text_phone_1.Location = New System.Drawing.Point(34, 21)
        Me._Text_phone_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Text_phone_1.MaxLength = 0
        Me._Text_phone_1.Name = "_Text_phone_1"
        Me._Text_phone_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text_phone_1.Size = New System.Drawing.Size(102, 20)
        Me._Text_phone_1.TabIndex = 240
        Me.adresse.AcceptsReturn = True
        Me.adresse.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0_2_1.SetColumnSpan(Me.adresse, 10)
        Me.adresse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.adresse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.adresse.Location = New System.Drawing.Point(72, 92)
        Me.adresse.Margin = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.adresse.MaxLength = 0
        Me.adresse.Multiline = True
        Me.adresse.Name = "adresse"
        Me.adresse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.adresse.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.adresse.Size = New System.Drawing.Size(280, 19)
        Me.adresse.TabIndex = 9
        Me.nomjf.AcceptsReturn = True
        Me.nomjf.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0_2_1.SetColumnSpan(Me.nomjf, 5)
        Me.nomjf.Dock = System.Windows.Forms.DockStyle.Top
        Me.nomjf.ForeColor = System.Drawing.Color.Black
        Me.nomjf.Location = New System.Drawing.Point(243, 69)
        Me.nomjf.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.nomjf.MaxLength = 0
        Me.nomjf.Name = "nomjf"
        Me.nomjf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nomjf.Size = New System.Drawing.Size(89, 20)
        Me.nomjf.TabIndex = 7
        Me.divers.AcceptsReturn = True
        Me.divers.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0_2_1.SetColumnSpan(Me.divers, 11)
        Me.divers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.divers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.divers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.divers.Location = New System.Drawing.Point(2, 359)
        Me.divers.Margin = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.divers.MaxLength = 0
        Me.divers.Multiline = True
        Me.divers.Name = "divers"
        Me.divers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.divers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.divers.Size = New System.Drawing.Size(350, 43)
        Me.divers.TabIndex = 33
        Me.Command3D2.AutoSize = True
        Me.Command3D2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command3D2.BackColor = System.Drawing.SystemColors.Control
        Me.Command3D2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3D2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3D2.Location = New System.Drawing.Point(84, 1)
        Me.Command3D2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Command3D2.Name = "Command3D2"
        Me.Command3D2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3D2.Size = New System.Drawing.Size(83, 23)
        Me.Command3D2.TabIndex = 107
        Me.Command3D2.Text = "Impr&imer"
        Me.Command3D2.UseVisualStyleBackColor = True
        Me.BTsupprimer.AutoSize = True
        Me.BTsupprimer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTsupprimer.BackColor = System.Drawing.SystemColors.Control
        Me.BTsupprimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTsupprimer.Enabled = False
        Me.BTsupprimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTsupprimer.Location = New System.Drawing.Point(167, 1)
        Me.BTsupprimer.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.BTsupprimer.Name = "BTsupprimer"
        Me.BTsupprimer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTsupprimer.Size = New System.Drawing.Size(83, 23)
        Me.BTsupprimer.TabIndex = 108
        Me.BTsupprimer.Text = "&Supprimer"
        Me.BTsupprimer.UseVisualStyleBackColor = True
        Me.BTannuler.AutoSize = True
        Me.BTannuler.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTannuler.BackColor = System.Drawing.SystemColors.Control
        Me.BTannuler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTannuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTannuler.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BTannuler.Location = New System.Drawing.Point(250, 1)
        Me.BTannuler.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.BTannuler.Name = "BTannuler"
        Me.BTannuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTannuler.Size = New System.Drawing.Size(83, 23)
        Me.BTannuler.TabIndex = 109
        Me.BTannuler.Text = "&Retour"
        Me.BTannuler.UseVisualStyleBackColor = True
        Me.BTenregistrer2.AutoSize = True
        Me.BTenregistrer2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTenregistrer2.BackColor = System.Drawing.SystemColors.Control
        Me.BTenregistrer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTenregistrer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTenregistrer2.Location = New System.Drawing.Point(1, 1)
        Me.BTenregistrer2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.BTenregistrer2.Name = "BTenregistrer2"
        Me.BTenregistrer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTenregistrer2.Size = New System.Drawing.Size(83, 23)
        Me.BTenregistrer2.TabIndex = 106
        Me.BTenregistrer2.Text = "Enre&gistrer"
        Me.BTenregistrer2.UseVisualStyleBackColor = True
        Me.feminin.AutoSize = True
        Me.feminin.BackColor = System.Drawing.Color.White
        Me.feminin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.feminin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.feminin.ForeColor = System.Drawing.SystemColors.ControlText
        ErrorProvider1.SetIconAlignment(Me.feminin, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.feminin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.feminin.Location = New System.Drawing.Point(62, 1)
        Me.feminin.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.feminin.Name = "feminin"
        Me.feminin.Size = New System.Drawing.Size(52, 17)
        Me.feminin.TabIndex = 23
        Me.feminin.TabStop = True
        Me.feminin.Text = "Féminin"
        Me.feminin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ToolTip1.SetToolTip(Me.feminin, "Féminin")
        Me.feminin.UseVisualStyleBackColor = False
        Me.masculin.AutoSize = True
        Me.masculin.BackColor = System.Drawing.Color.White
        Me.masculin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.masculin.ForeColor = System.Drawing.SystemColors.ControlText
        ErrorProvider1.SetIconAlignment(Me.masculin, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.masculin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.masculin.Location = New System.Drawing.Point(3, 1)
        Me.masculin.Margin = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.masculin.Name = "masculin"
        Me.masculin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.masculin.Size = New System.Drawing.Size(56, 17)
        Me.masculin.TabIndex = 22
        Me.masculin.TabStop = True
        Me.masculin.Text = "Masculin"
        Me.masculin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ToolTip1.SetToolTip(Me.masculin, "Masculin")
        Me.masculin.UseVisualStyleBackColor = False
        Me.nom.AcceptsReturn = True
        Me.nom.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0_2_1.SetColumnSpan(Me.nom, 5)
        Me.nom.Dock = System.Windows.Forms.DockStyle.Top
        Me.nom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nom.HideSelection = False
        Me.nom.Location = New System.Drawing.Point(72, 26)
        Me.nom.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.nom.MaxLength = 0
        Me.nom.Name = "nom"
        Me.nom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nom.Size = New System.Drawing.Size(188, 20)
        Me.nom.TabIndex = 2
        Me.CP.AcceptsReturn = True
        Me.CP.BackColor = System.Drawing.SystemColors.Window
        Me.CP.Dock = System.Windows.Forms.DockStyle.Top
        Me.CP.ForeColor = System.Drawing.Color.Black
        Me.CP.Location = New System.Drawing.Point(72, 114)
        Me.CP.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.CP.MaxLength = 0
        Me.CP.Name = "CP"
        Me.CP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CP.Size = New System.Drawing.Size(75, 20)
        Me.CP.TabIndex = 10
        Me.CP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tel.AcceptsReturn = True
        Me.tel.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0_2_1.SetColumnSpan(Me.tel, 3)
        Me.tel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tel.Location = New System.Drawing.Point(72, 137)
        Me.tel.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.tel.MaxLength = 0
        Me.tel.Name = "tel"
        Me.tel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tel.Size = New System.Drawing.Size(128, 20)
        Me.tel.TabIndex = 13
        Me.secu.AcceptsReturn = True
        Me.secu.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0_2_1.SetColumnSpan(Me.secu, 5)
        Me.secu.Dock = System.Windows.Forms.DockStyle.Top
        Me.secu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.secu.HideSelection = False
        Me.secu.Location = New System.Drawing.Point(72, 251)
        Me.secu.Margin = New System.Windows.Forms.Padding(0, 0, 1, 2)
        Me.secu.MaxLength = 30
        Me.secu.Name = "secu"
        Me.secu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.secu.Size = New System.Drawing.Size(187, 20)
        Me.secu.TabIndex = 26
        Me.Prenom.AcceptsReturn = True
        Me.Prenom.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0_2_1.SetColumnSpan(Me.Prenom, 3)
        Me.Prenom.Dock = System.Windows.Forms.DockStyle.Top
        Me.Prenom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Prenom.Location = New System.Drawing.Point(72, 69)
        Me.Prenom.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Prenom.MaxLength = 0
        Me.Prenom.Name = "Prenom"
        Me.Prenom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Prenom.Size = New System.Drawing.Size(128, 20)
        Me.Prenom.TabIndex = 6
        Me.TLP0_3.SetColumnSpan(Me.SSTab1, 5)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.TabPage1)
        Me.SSTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SSTab1.HotTrack = True
        Me.SSTab1.ImageList = Me.ImageList1
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 24)
        Me.SSTab1.Location = New System.Drawing.Point(1, 24)
        Me.SSTab1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.Padding = New System.Drawing.Point(2, 2)
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(354, 452)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.TabIndex = 29
        Me._SSTab1_TabPage0.BackColor = System.Drawing.Color.Transparent
        Me._SSTab1_TabPage0.Controls.Add(Me.TLP_Ante)
        Me._SSTab1_TabPage0.ImageIndex = 27
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 28)
        Me._SSTab1_TabPage0.Margin = New System.Windows.Forms.Padding(0)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(346, 420)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Antécédents"
        Me._SSTab1_TabPage0.UseVisualStyleBackColor = True
        Me.TLP_Ante.BackColor = System.Drawing.Color.Transparent
        Me.TLP_Ante.ColumnCount = 1
        Me.TLP_Ante.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Ante.Controls.Add(Me.TLP_Ante_1, 0, 1)
        Me.TLP_Ante.Controls.Add(Me.AnteStruct1, 0, 0)
        Me.TLP_Ante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Ante.Location = New System.Drawing.Point(0, 0)
        Me.TLP_Ante.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Ante.Name = "TLP_Ante"
        Me.TLP_Ante.RowCount = 2
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.353223!))
        Me.TLP_Ante.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 91.64678!))
        Me.TLP_Ante.Size = New System.Drawing.Size(346, 420)
        Me.TLP_Ante.TabIndex = 343
        Me.TLP_Ante_1.BackColor = System.Drawing.SystemColors.Control
        Me.TLP_Ante_1.ColumnCount = 1
        Me.TLP_Ante_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Ante_1.Controls.Add(Me._PA_6, 0, 18)
        Me.TLP_Ante_1.Controls.Add(Me.ante5, 0, 19)
        Me.TLP_Ante_1.Controls.Add(Me._PA_5, 0, 15)
        Me.TLP_Ante_1.Controls.Add(Me.antecedent, 0, 1)
        Me.TLP_Ante_1.Controls.Add(Me._PA_4, 0, 12)
        Me.TLP_Ante_1.Controls.Add(Me._PA_0, 0, 0)
        Me.TLP_Ante_1.Controls.Add(Me._PA_3, 0, 9)
        Me.TLP_Ante_1.Controls.Add(Me.antechi, 0, 4)
        Me.TLP_Ante_1.Controls.Add(Me._PA_2, 0, 6)
        Me.TLP_Ante_1.Controls.Add(Me.anteobste, 0, 7)
        Me.TLP_Ante_1.Controls.Add(Me.antefa, 0, 10)
        Me.TLP_Ante_1.Controls.Add(Me.antetrans, 0, 13)
        Me.TLP_Ante_1.Controls.Add(Me.allergies, 0, 16)
        Me.TLP_Ante_1.Controls.Add(Me._PA_1, 0, 3)
        Me.TLP_Ante_1.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.TLP_Ante_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Ante_1.Location = New System.Drawing.Point(1, 36)
        Me.TLP_Ante_1.Margin = New System.Windows.Forms.Padding(1)
        Me.TLP_Ante_1.Name = "TLP_Ante_1"
        Me.TLP_Ante_1.RowCount = 20
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Ante_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TLP_Ante_1.Size = New System.Drawing.Size(344, 383)
        Me.TLP_Ante_1.TabIndex = 344
        Me._PA_6.AutoSize = True
        Me._PA_6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._PA_6.ColumnCount = 2
        Me._PA_6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._PA_6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me._PA_6.Controls.Add(Me.Comboante5, 1, 0)
        Me._PA_6.Controls.Add(Me.Panel3D9, 0, 0)
        Me._PA_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PA_6.Location = New System.Drawing.Point(0, 330)
        Me._PA_6.Margin = New System.Windows.Forms.Padding(0)
        Me._PA_6.Name = "_PA_6"
        Me._PA_6.RowCount = 1
        Me._PA_6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me._PA_6.Size = New System.Drawing.Size(344, 23)
        Me._PA_6.TabIndex = 346
        Me._PA_5.AutoSize = True
        Me._PA_5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._PA_5.ColumnCount = 2
        Me._PA_5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._PA_5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me._PA_5.Controls.Add(Me.Comboallergies, 1, 0)
        Me._PA_5.Controls.Add(Me.Panel3D6, 0, 0)
        Me._PA_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PA_5.Location = New System.Drawing.Point(0, 275)
        Me._PA_5.Margin = New System.Windows.Forms.Padding(0)
        Me._PA_5.Name = "_PA_5"
        Me._PA_5.RowCount = 1
        Me._PA_5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me._PA_5.Size = New System.Drawing.Size(344, 23)
        Me._PA_5.TabIndex = 345
        Me._PA_4.AutoSize = True
        Me._PA_4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._PA_4.ColumnCount = 2
        Me._PA_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._PA_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me._PA_4.Controls.Add(Me.Combotrans, 1, 0)
        Me._PA_4.Controls.Add(Me.SSPanel5, 0, 0)
        Me._PA_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PA_4.Location = New System.Drawing.Point(0, 220)
        Me._PA_4.Margin = New System.Windows.Forms.Padding(0)
        Me._PA_4.Name = "_PA_4"
        Me._PA_4.RowCount = 1
        Me._PA_4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me._PA_4.Size = New System.Drawing.Size(344, 23)
        Me._PA_4.TabIndex = 344
        Me._PA_0.AutoSize = True
        Me._PA_0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._PA_0.ColumnCount = 2
        Me._PA_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._PA_0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me._PA_0.Controls.Add(Me.Comboantecedent, 1, 0)
        Me._PA_0.Controls.Add(Me.Panel3D3, 0, 0)
        Me._PA_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PA_0.Location = New System.Drawing.Point(0, 0)
        Me._PA_0.Margin = New System.Windows.Forms.Padding(0)
        Me._PA_0.Name = "_PA_0"
        Me._PA_0.RowCount = 1
        Me._PA_0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me._PA_0.Size = New System.Drawing.Size(344, 23)
        Me._PA_0.TabIndex = 341
        Me._PA_3.AutoSize = True
        Me._PA_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._PA_3.ColumnCount = 2
        Me._PA_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._PA_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me._PA_3.Controls.Add(Me.Comboantefa, 1, 0)
        Me._PA_3.Controls.Add(Me.Panel3D5, 0, 0)
        Me._PA_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PA_3.Location = New System.Drawing.Point(0, 165)
        Me._PA_3.Margin = New System.Windows.Forms.Padding(0)
        Me._PA_3.Name = "_PA_3"
        Me._PA_3.RowCount = 1
        Me._PA_3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me._PA_3.Size = New System.Drawing.Size(344, 23)
        Me._PA_3.TabIndex = 343
        Me._PA_2.AutoSize = True
        Me._PA_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._PA_2.ColumnCount = 2
        Me._PA_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._PA_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me._PA_2.Controls.Add(Me.Comboobste, 1, 0)
        Me._PA_2.Controls.Add(Me.SSPanel4, 0, 0)
        Me._PA_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PA_2.Location = New System.Drawing.Point(0, 110)
        Me._PA_2.Margin = New System.Windows.Forms.Padding(0)
        Me._PA_2.Name = "_PA_2"
        Me._PA_2.RowCount = 1
        Me._PA_2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me._PA_2.Size = New System.Drawing.Size(344, 23)
        Me._PA_2.TabIndex = 342
        Me._PA_1.AutoSize = True
        Me._PA_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._PA_1.ColumnCount = 2
        Me._PA_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._PA_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me._PA_1.Controls.Add(Me.Comboantechi, 1, 0)
        Me._PA_1.Controls.Add(Me.Panel3D4, 0, 0)
        Me._PA_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PA_1.Location = New System.Drawing.Point(0, 55)
        Me._PA_1.Margin = New System.Windows.Forms.Padding(0)
        Me._PA_1.Name = "_PA_1"
        Me._PA_1.RowCount = 1
    End Sub
#End Region
End Class
