Partial Class Form3
    Inherits System.Windows.Forms.Form

    Public WithEvents ListView_DMP As System.Windows.Forms.ListView
    Friend WithEvents SSPanelflash As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents WebView22 As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents RichTextBoxTemp As RichTextBox
    Friend WithEvents Label_line_info1 As Label
    Friend WithEvents Label_line_info2 As Label
    Friend WithEvents Label_line_info3 As Label
    Public WithEvents ListTab As ListBox
    Private WithEvents Label7 As Label
    Private WithEvents _textinf2_8 As TextBox
    Private WithEvents legende As ContextMenuStrip
    Private WithEvents ToolStripSeparator6 As ToolStripSeparator
    Private WithEvents ToolStripSeparator11 As ToolStripSeparator
    Private WithEvents legende1 As ToolStripMenuItem
    Private WithEvents ToolStripSeparator8 As ToolStripSeparator
    Private WithEvents ToolStripSeparator9 As ToolStripSeparator
    Private WithEvents legende2 As ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As ToolStripSeparator
    Private WithEvents ToolStripSeparator10 As ToolStripSeparator
    Private WithEvents legende3 As ToolStripMenuItem
    Private WithEvents ToolStripSeparator12 As ToolStripSeparator
    Private WithEvents ToolStripSeparator13 As ToolStripSeparator
    Public WithEvents TimerBtChrono As Timer
    Public WithEvents Timer_panel_gauche As Timer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeMiseEnPageInfosDMP()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me._textinf2_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textinf2_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf2_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._textinf2_5.Location = New System.Drawing.Point(233, 46)
        Me._textinf2_5.Margin = New System.Windows.Forms.Padding(0)
        Me._textinf2_5.MaxLength = 0
        Me._textinf2_5.Name = "_textinf2_5"
        Me._textinf2_5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf2_5.Size = New System.Drawing.Size(16, 20)
        Me._textinf2_5.TabIndex = 347
        Me._textinf2_5.TabStop = False
        Me.Label53.AutoEllipsis = True
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label53.Location = New System.Drawing.Point(135, 276)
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
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label52.Location = New System.Drawing.Point(135, 254)
        Me.Label52.Margin = New System.Windows.Forms.Padding(0)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(98, 22)
        Me.Label52.TabIndex = 336
        Me.Label52.Text = "Date de mise à jour"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._textinf1_4.AcceptsReturn = True
        Me._textinf1_4.BackColor = System.Drawing.SystemColors.Window
        Me._textinf1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textinf1_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._textinf1_4.Location = New System.Drawing.Point(125, 276)
        Me._textinf1_4.Margin = New System.Windows.Forms.Padding(0)
        Me._textinf1_4.MaxLength = 0
        Me._textinf1_4.Name = "_textinf1_4"
        Me._textinf1_4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf1_4.Size = New System.Drawing.Size(10, 20)
        Me._textinf1_4.TabIndex = 344
        Me.Label51.AutoEllipsis = True
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label51.Location = New System.Drawing.Point(135, 232)
        Me.Label51.Margin = New System.Windows.Forms.Padding(0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(98, 22)
        Me.Label51.TabIndex = 335
        Me.Label51.Text = "Date de mise à jour"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label50.AutoEllipsis = True
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label50.Location = New System.Drawing.Point(0, 276)
        Me.Label50.Margin = New System.Windows.Forms.Padding(0)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(125, 22)
        Me.Label50.TabIndex = 334
        Me.Label50.Text = "T.A. Min"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._textinf1_3.AcceptsReturn = True
        Me._textinf1_3.BackColor = System.Drawing.SystemColors.Window
        Me._textinf1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textinf1_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._textinf1_3.Location = New System.Drawing.Point(125, 254)
        Me._textinf1_3.Margin = New System.Windows.Forms.Padding(0)
        Me._textinf1_3.MaxLength = 0
        Me._textinf1_3.Name = "_textinf1_3"
        Me._textinf1_3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf1_3.Size = New System.Drawing.Size(10, 20)
        Me._textinf1_3.TabIndex = 343
        Me.Label49.AutoEllipsis = True
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label49.Location = New System.Drawing.Point(0, 254)
        Me.Label49.Margin = New System.Windows.Forms.Padding(0)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(125, 22)
        Me.Label49.TabIndex = 333
        Me.Label49.Text = "T.A. Max"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._textinf1_2.AcceptsReturn = True
        Me._textinf1_2.BackColor = System.Drawing.SystemColors.Window
        Me._textinf1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textinf1_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._textinf1_2.Location = New System.Drawing.Point(125, 232)
        Me._textinf1_2.Margin = New System.Windows.Forms.Padding(0)
        Me._textinf1_2.MaxLength = 0
        Me._textinf1_2.Name = "_textinf1_2"
        Me._textinf1_2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf1_2.Size = New System.Drawing.Size(10, 20)
        Me._textinf1_2.TabIndex = 342
        Me.Label48.AutoEllipsis = True
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label48.Location = New System.Drawing.Point(0, 232)
        Me.Label48.Margin = New System.Windows.Forms.Padding(0)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(125, 22)
        Me.Label48.TabIndex = 332
        Me.Label48.Text = "Pouls"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_Lorentz.AutoEllipsis = True
        Me.Label_Lorentz.BackColor = System.Drawing.SystemColors.Info
        Me.Label_Lorentz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Lorentz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Lorentz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Lorentz.Location = New System.Drawing.Point(125, 134)
        Me.Label_Lorentz.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_Lorentz.Name = "Label_Lorentz"
        Me.Label_Lorentz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Lorentz.Size = New System.Drawing.Size(10, 21)
        Me.Label_Lorentz.TabIndex = 105
        Me.Label_Lorentz.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label_clairance.BackColor = System.Drawing.SystemColors.Info
        Me.Label_clairance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_clairance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_clairance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_clairance.Location = New System.Drawing.Point(125, 92)
        Me.Label_clairance.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_clairance.Name = "Label_clairance"
        Me.Label_clairance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_clairance.Size = New System.Drawing.Size(10, 21)
        Me.Label_clairance.TabIndex = 93
        Me.Label_clairance.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label21.AutoEllipsis = True
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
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
        Me.Label_IMC.Location = New System.Drawing.Point(125, 113)
        Me.Label_IMC.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_IMC.Name = "Label_IMC"
        Me.Label_IMC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_IMC.Size = New System.Drawing.Size(10, 21)
        Me.Label_IMC.TabIndex = 104
        Me.Label_IMC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._textinf2_0.AcceptsReturn = True
        Me._textinf2_0.BackColor = System.Drawing.SystemColors.Window
        Me._textinf2_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textinf2_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf2_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._textinf2_0.Location = New System.Drawing.Point(233, 2)
        Me._textinf2_0.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._textinf2_0.MaxLength = 0
        Me._textinf2_0.Name = "_textinf2_0"
        Me._textinf2_0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf2_0.Size = New System.Drawing.Size(16, 20)
        Me._textinf2_0.TabIndex = 345
        Me._textinf2_0.TabStop = False
        Me.Label43.AutoEllipsis = True
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label43.Location = New System.Drawing.Point(0, 46)
        Me.Label43.Margin = New System.Windows.Forms.Padding(0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(125, 24)
        Me.Label43.TabIndex = 328
        Me.Label43.Text = "Créatininémie (μmol/L)"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.AutoEllipsis = True
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_info.SetColumnSpan(Me.Label25, 2)
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label25.Location = New System.Drawing.Point(135, 134)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(114, 21)
        Me.Label25.TabIndex = 277
        Me.Label25.Text = " = poids idéal"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.AutoEllipsis = True
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_info.SetColumnSpan(Me.Label6, 2)
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label6.Location = New System.Drawing.Point(135, 92)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(114, 21)
        Me.Label6.TabIndex = 320
        Me.Label6.Text = " en  ml/minute"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label46.AutoEllipsis = True
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label46.Location = New System.Drawing.Point(135, 46)
        Me.Label46.Margin = New System.Windows.Forms.Padding(0)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(98, 24)
        Me.Label46.TabIndex = 331
        Me.Label46.Text = "Date de mise à jour"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_commentIMC.AutoEllipsis = True
        Me.Label_commentIMC.AutoSize = True
        Me.Label_commentIMC.BackColor = System.Drawing.Color.Transparent
        Me.Label_commentIMC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_info.SetColumnSpan(Me.Label_commentIMC, 2)
        Me.Label_commentIMC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_commentIMC.ForeColor = System.Drawing.Color.FromArgb(192, 64, 0)
        Me.Label_commentIMC.Location = New System.Drawing.Point(135, 113)
        Me.Label_commentIMC.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_commentIMC.Name = "Label_commentIMC"
        Me.Label_commentIMC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_commentIMC.Size = New System.Drawing.Size(114, 21)
        Me.Label_commentIMC.TabIndex = 276
        Me.Label_commentIMC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._textinf1_0.AcceptsReturn = True
        Me._textinf1_0.BackColor = System.Drawing.SystemColors.Window
        Me._textinf1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textinf1_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._textinf1_0.Location = New System.Drawing.Point(125, 2)
        Me._textinf1_0.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me._textinf1_0.MaxLength = 6
        Me._textinf1_0.Name = "_textinf1_0"
        Me._textinf1_0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf1_0.Size = New System.Drawing.Size(10, 20)
        Me._textinf1_0.TabIndex = 339
        Me.Label45.AutoEllipsis = True
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label45.Location = New System.Drawing.Point(135, 24)
        Me.Label45.Margin = New System.Windows.Forms.Padding(0)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(98, 22)
        Me.Label45.TabIndex = 330
        Me.Label45.Text = "Date de mise à jour"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._textinf1_1.AcceptsReturn = True
        Me._textinf1_1.BackColor = System.Drawing.SystemColors.Window
        Me._textinf1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textinf1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._textinf1_1.Location = New System.Drawing.Point(125, 24)
        Me._textinf1_1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me._textinf1_1.MaxLength = 4
        Me._textinf1_1.Name = "_textinf1_1"
        Me._textinf1_1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf1_1.Size = New System.Drawing.Size(10, 20)
        Me._textinf1_1.TabIndex = 340
        Me.Label44.AutoEllipsis = True
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label44.Location = New System.Drawing.Point(135, 0)
        Me.Label44.Margin = New System.Windows.Forms.Padding(0)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(98, 24)
        Me.Label44.TabIndex = 329
        Me.Label44.Text = "Date de mise à jour"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._textinf1_5.AcceptsReturn = True
        Me._textinf1_5.BackColor = System.Drawing.SystemColors.Window
        Me._textinf1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textinf1_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._textinf1_5.Location = New System.Drawing.Point(125, 46)
        Me._textinf1_5.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me._textinf1_5.MaxLength = 3
        Me._textinf1_5.Name = "_textinf1_5"
        Me._textinf1_5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf1_5.Size = New System.Drawing.Size(10, 20)
        Me._textinf1_5.TabIndex = 341
        Me.SSCheckAllait.AutoSize = True
        Me.SSCheckAllait.BackColor = System.Drawing.Color.Transparent
        Me.TLP_info.SetColumnSpan(Me.SSCheckAllait, 2)
        Me.SSCheckAllait.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheckAllait.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.SSCheckAllait.Location = New System.Drawing.Point(0, 209)
        Me.SSCheckAllait.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCheckAllait.Name = "SSCheckAllait"
        Me.SSCheckAllait.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SSCheckAllait.Size = New System.Drawing.Size(135, 20)
        Me.SSCheckAllait.TabIndex = 94
        Me.SSCheckAllait.Text = "Allaitement"
        Me.SSCheckAllait.UseVisualStyleBackColor = False
        Me.Label_line_info1.AutoSize = True
        Me.Label_line_info1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_info.SetColumnSpan(Me.Label_line_info1, 4)
        Me.Label_line_info1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_line_info1.Location = New System.Drawing.Point(0, 183)
        Me.Label_line_info1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Label_line_info1.Name = "Label_line_info1"
        Me.Label_line_info1.Size = New System.Drawing.Size(249, 1)
        Me.Label_line_info1.TabIndex = 352
        Me.Label_line_info2.AutoSize = True
        Me.Label_line_info2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_info.SetColumnSpan(Me.Label_line_info2, 4)
        Me.Label_line_info2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_line_info2.Location = New System.Drawing.Point(0, 230)
        Me.Label_line_info2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Label_line_info2.Name = "Label_line_info2"
        Me.Label_line_info2.Size = New System.Drawing.Size(249, 1)
        Me.Label_line_info2.TabIndex = 353
        Me.Label_line_info3.AutoSize = True
        Me.Label_line_info3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_info.SetColumnSpan(Me.Label_line_info3, 4)
        Me.Label_line_info3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_line_info3.Location = New System.Drawing.Point(0, 299)
        Me.Label_line_info3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Label_line_info3.Name = "Label_line_info3"
        Me.Label_line_info3.Size = New System.Drawing.Size(249, 1)
        Me.Label_line_info3.TabIndex = 354
        Me.LabelNbSem.BackColor = System.Drawing.SystemColors.Info
        Me.LabelNbSem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelNbSem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelNbSem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelNbSem.Location = New System.Drawing.Point(233, 185)
        Me.LabelNbSem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.LabelNbSem.Name = "LabelNbSem"
        Me.LabelNbSem.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LabelNbSem.Size = New System.Drawing.Size(16, 22)
        Me.LabelNbSem.TabIndex = 313
        Me.LabelNbSem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._Label9_19.AutoEllipsis = True
        Me._Label9_19.AutoSize = True
        Me._Label9_19.BackColor = System.Drawing.Color.Transparent
        Me._Label9_19.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_19.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me._Label9_19.Location = New System.Drawing.Point(135, 185)
        Me._Label9_19.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me._Label9_19.Name = "_Label9_19"
        Me._Label9_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_19.Size = New System.Drawing.Size(98, 22)
        Me._Label9_19.TabIndex = 314
        Me._Label9_19.Text = " Nbre de semaines "
        Me._Label9_19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._textinf2_1.AcceptsReturn = True
        Me._textinf2_1.BackColor = System.Drawing.SystemColors.Window
        Me._textinf2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._textinf2_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf2_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._textinf2_1.Location = New System.Drawing.Point(233, 24)
        Me._textinf2_1.Margin = New System.Windows.Forms.Padding(0)
        Me._textinf2_1.MaxLength = 0
        Me._textinf2_1.Name = "_textinf2_1"
        Me._textinf2_1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._textinf2_1.Size = New System.Drawing.Size(16, 20)
        Me._textinf2_1.TabIndex = 346
        Me._textinf2_1.TabStop = False
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label7.Location = New System.Drawing.Point(135, 209)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 20)
        Me.Label7.TabIndex = 362
        Me.Label7.Text = "Date de mise à jour"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._textinf2_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me._textinf2_8.Location = New System.Drawing.Point(233, 209)
        Me._textinf2_8.Margin = New System.Windows.Forms.Padding(0)
        Me._textinf2_8.Name = "_textinf2_8"
        Me._textinf2_8.Size = New System.Drawing.Size(16, 20)
        Me._textinf2_8.TabIndex = 363
        Me._textinf2_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SSPanelflash.BackColor = System.Drawing.Color.Transparent
        Me.SSPanelflash.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single
        Me.SSPanelflash.ColumnCount = 1
        Me.SSPanelflash.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SSPanelflash.Controls.Add(Me.Comboflash, 0, 0)
        Me.SSPanelflash.Controls.Add(Me.RichTextBoxflash, 0, 1)
        Me.SSPanelflash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSPanelflash.Location = New System.Drawing.Point(249, 0)
        Me.SSPanelflash.Margin = New System.Windows.Forms.Padding(0)
        Me.SSPanelflash.Name = "SSPanelflash"
        Me.SSPanelflash.RowCount = 2
        Me.SSPanelflash.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.SSPanelflash.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SSPanelflash.Size = New System.Drawing.Size(249, 423)
        Me.SSPanelflash.TabIndex = 171
        Me.ListView_DMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_DMP.ContextMenuStrip = Me.legende
        Me.ListView_DMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_DMP.FullRowSelect = True
        Me.ListView_DMP.GridLines = True
        Me.ListView_DMP.HideSelection = False
        Me.ListView_DMP.Location = New System.Drawing.Point(1245, 0)
        Me.ListView_DMP.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView_DMP.Name = "ListView_DMP"
        Me.ListView_DMP.Size = New System.Drawing.Size(249, 423)
        Me.ListView_DMP.TabIndex = 346
        Me.ListView_DMP.UseCompatibleStateImageBehavior = False
        Me.ListView_DMP.View = System.Windows.Forms.View.Details
        Me.legende.BackColor = System.Drawing.Color.White
        Me.legende.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.legende.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator6, Me.ToolStripSeparator11, Me.legende1, Me.ToolStripSeparator8, Me.ToolStripSeparator9, Me.legende2, Me.ToolStripSeparator7, Me.ToolStripSeparator10, Me.legende3, Me.ToolStripSeparator12, Me.ToolStripSeparator13})
        Me.legende.Name = "legende"
        Me.legende.ShowImageMargin = False
        Me.legende.Size = New System.Drawing.Size(445, 124)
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
        Me.legende2.Text = "Nouveaux documents Choisis d'indiqués sur la fiche descriptive"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(441, 6)
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(441, 6)
        Me.legende3.BackColor = System.Drawing.Color.LightBlue
        Me.legende3.Name = "legende3"
        Me.legende3.Size = New System.Drawing.Size(444, 24)
        Me.legende3.Text = "Documents ajoutés par le patient"
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(441, 6)
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(441, 6)
        Me.WebView22.AllowExternalDrop = True
        Me.WebView22.CreationProperties = Nothing
        Me.WebView22.DefaultBackgroundColor = System.Drawing.Color.White
        Me.WebView22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebView22.Location = New System.Drawing.Point(1497, 3)
        Me.WebView22.Name = "WebView22"
        Me.WebView22.Size = New System.Drawing.Size(245, 417)
        Me.WebView22.TabIndex = 347
        Me.WebView22.ZoomFactor = 1.0R
        Me._Label9_1.AutoEllipsis = True
        Me._Label9_1.AutoSize = True
        Me._Label9_1.BackColor = System.Drawing.Color.Transparent
        Me._Label9_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me._Label9_1.Location = New System.Drawing.Point(0, 157)
        Me._Label9_1.Margin = New System.Windows.Forms.Padding(0, 2, 0, 4)
        Me._Label9_1.Name = "_Label9_1"
        Me._Label9_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_1.Size = New System.Drawing.Size(135, 21)
        Me._Label9_1.TabIndex = 324
        Me._Label9_1.Text = "Insuffisance hépatique "
        Me._Label9_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.TableLayoutPanel2.AccessibleDescription = "TLP1_tlp0_ab0_or0_sp3"
        Me.TableLayoutPanel2.ColumnCount = 9
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(823, 27)
        Me.TableLayoutPanel2.TabIndex = 170
        Me.RichTextBoxTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxTemp.EnableAutoDragDrop = True
        Me.RichTextBoxTemp.Location = New System.Drawing.Point(1508, 6)
        Me.RichTextBoxTemp.Name = "RichTextBoxTemp"
        Me.RichTextBoxTemp.Size = New System.Drawing.Size(112, 36)
        Me.RichTextBoxTemp.TabIndex = 171
        Me.RichTextBoxTemp.Text = ""
        Me.RichTextBoxTemp.Visible = False
        Me.ListTab.FormattingEnabled = True
        Me.ListTab.Items.AddRange(New Object() {"Dernières consultations", "Données physiologiques", "Antécedents", "Résumés de dossier"})
        Me.ListTab.Location = New System.Drawing.Point(1448, 45)
        Me.ListTab.Name = "ListTab"
        Me.ListTab.Size = New System.Drawing.Size(214, 69)
        Me.ListTab.TabIndex = 172
        Me.ListTab.Visible = False
        Me.TimerBtChrono.Interval = 2000
        Me.Timer_panel_gauche.Interval = 500
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DarkKhaki
        Me.ClientSize = New System.Drawing.Size(1811, 970)
        Me.Controls.Add(Me.SSLabel_nbrC)
        Me.Controls.Add(Me.TLP0)
        Me.Controls.Add(Me.PanelChrono)
        Me.Controls.Add(Me.TLP2_2)
        Me.Controls.Add(Me.RichTextBoxTemp)
        Me.Controls.Add(Me.text0)
        Me.Controls.Add(Me.PictureRisize)
        Me.Controls.Add(Me.ListTab)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(710, 500)
        Me.Name = "Form3"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "0"
        Me.Text = "Consultation"
        Me.TLP2.ResumeLayout(False)
        Me.TLP2.PerformLayout()
        Me.TLP2_1.ResumeLayout(False)
        Me.TLP2_1.PerformLayout()
        Me.PanelChrono.ResumeLayout(False)
        Me.PanelChrono.PerformLayout()
        Me.TLP_labelchrono.ResumeLayout(False)
        Me.TLP_labelchrono.PerformLayout()
        Me.TLP_Ante.ResumeLayout(False)
        Me.TLP_Ante.PerformLayout()
        Me.Panel1.ResumeLayout(False)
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
        CType(Me.PictureRisize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.panel_new_liste.ResumeLayout(False)
        Me.panel_new_liste.PerformLayout()
        CType(Me._panel_new_icone_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._panel_icone_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_objet.ResumeLayout(False)
        CType(Me.PA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSPanel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TLP1.ResumeLayout(False)
        Me.TLP1.PerformLayout()
        Me.TLP3.ResumeLayout(False)
        Me.TLP3.PerformLayout()
        Me.TLP3_3.ResumeLayout(False)
        Me.TLP3_3.PerformLayout()
        Me.P4.ResumeLayout(False)
        Me.P4.PerformLayout()
        Me.TLP3_2.ResumeLayout(False)
        Me.TLP3_2.PerformLayout()
        Me.panelformat.ResumeLayout(False)
        Me.TLP3_1.ResumeLayout(False)
        Me.TLP3_1.PerformLayout()
        Me.TLP3_1_consultType.ResumeLayout(False)
        Me.TLP3_1_consultType.PerformLayout()
        Me.TLP3_1_detail.ResumeLayout(False)
        Me.TLP3_1_detail.PerformLayout()
        Me.TLP3_1_pathologie.ResumeLayout(False)
        Me.TLP3_1_pathologie.PerformLayout()
        Me.Panel_Border.ResumeLayout(False)
        Me.TLP2_2.ResumeLayout(False)
        Me.TLP2_2.PerformLayout()
        Me.TLP2_2_1.ResumeLayout(False)
        Me.TLP2_2_1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.TLP2_2_1_3.ResumeLayout(False)
        Me.TLP2_2_1_3.PerformLayout()
        Me.panel_liste.ResumeLayout(False)
        Me.TLP2_2_1_1.ResumeLayout(False)
        Me.TLP2_2_1_1.PerformLayout()
        Me.TLP2_2_1_2.ResumeLayout(False)
        Me.TLP2_2_1_2.PerformLayout()
        Me.TLP_info.ResumeLayout(False)
        Me.TLP_info.PerformLayout()
        Me.SSPanelflash.ResumeLayout(False)
        Me.legende.ResumeLayout(False)
        CType(Me.WebView22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
