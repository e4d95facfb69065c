Partial Class Formcptabilisation
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Formcptabilisation))
        Dim ListViewItem41 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"C1", "", "", "", "", "CCAM", ""}, -1)
        Dim ListViewItem42 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"C2", "", "", "", "", "CCAM", ""}, -1)
        Dim ListViewItem43 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"C3", "", "", "", "", "CCAM", ""}, -1)
        Dim ListViewItem44 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"C4", "", "", "", "", "CCAM", ""}, -1)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Bt_suite = New System.Windows.Forms.Button()
        Me.PictureRisize = New System.Windows.Forms.PictureBox()
        Me.panel_saisieccam = New System.Windows.Forms.Panel()
        Me.Text_saisiemt = New System.Windows.Forms.TextBox()
        Me.Text_saisieccam = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.textMT = New System.Windows.Forms.TextBox()
        Me.TextMTE = New System.Windows.Forms.TextBox()
        Me.TextMDE = New System.Windows.Forms.TextBox()
        Me.TextMPE = New System.Windows.Forms.TextBox()
        Me.TextMD = New System.Windows.Forms.TextBox()
        Me._Option_f_e_0 = New System.Windows.Forms.RadioButton()
        Me._Option_f_e_1 = New System.Windows.Forms.RadioButton()
        Me.Combobanque = New System.Windows.Forms.ComboBox()
        Me.Combotype = New System.Windows.Forms.ComboBox()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.btfermer = New System.Windows.Forms.Button()
        Me.btannuler = New System.Windows.Forms.Button()
        Me.btenregistrer = New System.Windows.Forms.Button()
        Me.Panel3D5 = New System.Windows.Forms.Panel()
        Me.Text_ENC = New System.Windows.Forms.TextBox()
        Me.Checkhp = New System.Windows.Forms.CheckBox()
        Me.Option3D3 = New System.Windows.Forms.RadioButton()
        Me.Option3d4 = New System.Windows.Forms.RadioButton()
        Me.Option3D2 = New System.Windows.Forms.RadioButton()
        Me.Option3d1 = New System.Windows.Forms.RadioButton()
        Me.Label_ENC = New System.Windows.Forms.Label()
        Me.btsoins = New System.Windows.Forms.Button()
        Me.Command3D2 = New System.Windows.Forms.Button()
        Me.Text10 = New System.Windows.Forms.DateTimePicker()
        Me.BTconfigorga = New System.Windows.Forms.Button()
        Me.TextMP = New System.Windows.Forms.TextBox()
        Me.BtAg2035 = New System.Windows.Forms.Button()
        Me.text2 = New System.Windows.Forms.DateTimePicker()
        Me.listccam = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Grid1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(components)
        Me.TSMI_Monter = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Descendre = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Nouveau = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Modifier_acte = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Modifier_prix = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Supprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Supprimer_LignesVides = New System.Windows.Forms.ToolStripMenuItem()
        Me.text0 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Option_f_e = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
        Me.EditBox = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3_3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3_4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3_2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(components)
        CType(Me.PictureRisize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_saisieccam.SuspendLayout()
        Me.Panel3D5.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Option_f_e, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TLP0.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel3_3.SuspendLayout()
        Me.TableLayoutPanel3_4.SuspendLayout()
        Me.TableLayoutPanel3_2.SuspendLayout()
        Me.TableLayoutPanel3_1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel1_1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Info
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(34, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(2, 15)
        Me.Label3.TabIndex = 19
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label3, "Cliquer pour ajouter au montant payé")
        Me.Label3.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoEllipsis = True
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(70, 10)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(2, 15)
        Me.Label17.TabIndex = 11
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label17, "Cliquer pour ajouter au montant payé")
        Me.Label17.Visible = False
        '
        'Bt_suite
        '
        Me.Bt_suite.AutoSize = True
        Me.Bt_suite.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_suite.BackColor = System.Drawing.Color.Transparent
        Me.Bt_suite.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bt_suite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_suite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bt_suite.Image = CType(resources.GetObject("Bt_suite.Image"), System.Drawing.Image)
        Me.Bt_suite.Location = New System.Drawing.Point(307, 0)
        Me.Bt_suite.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_suite.MinimumSize = New System.Drawing.Size(56, 0)
        Me.Bt_suite.Name = "Bt_suite"
        Me.Bt_suite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Bt_suite.Size = New System.Drawing.Size(56, 21)
        Me.Bt_suite.TabIndex = 40
        Me.Bt_suite.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Bt_suite, "Suite...")
        Me.Bt_suite.UseVisualStyleBackColor = False
        '
        'PictureRisize
        '
        Me.PictureRisize.BackColor = System.Drawing.SystemColors.Desktop
        Me.PictureRisize.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureRisize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureRisize.Location = New System.Drawing.Point(763, 5)
        Me.PictureRisize.Name = "PictureRisize"
        Me.PictureRisize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureRisize.Size = New System.Drawing.Size(27, 33)
        Me.PictureRisize.TabIndex = 65
        Me.PictureRisize.TabStop = False
        Me.PictureRisize.Visible = False
        '
        'panel_saisieccam
        '
        Me.panel_saisieccam.Controls.Add(Me.Text_saisiemt)
        Me.panel_saisieccam.Controls.Add(Me.Text_saisieccam)
        Me.panel_saisieccam.Controls.Add(Me.Label28)
        Me.panel_saisieccam.Location = New System.Drawing.Point(8, 511)
        Me.panel_saisieccam.Name = "panel_saisieccam"
        Me.panel_saisieccam.Size = New System.Drawing.Size(349, 19)
        Me.panel_saisieccam.TabIndex = 61
        Me.panel_saisieccam.Visible = False
        '
        'Text_saisiemt
        '
        Me.Text_saisiemt.AcceptsReturn = True
        Me.Text_saisiemt.BackColor = System.Drawing.SystemColors.Window
        Me.Text_saisiemt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text_saisiemt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_saisiemt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_saisiemt.Location = New System.Drawing.Point(270, -1)
        Me.Text_saisiemt.MaxLength = 0
        Me.Text_saisiemt.Name = "Text_saisiemt"
        Me.Text_saisiemt.ReadOnly = True
        Me.Text_saisiemt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_saisiemt.Size = New System.Drawing.Size(79, 20)
        Me.Text_saisiemt.TabIndex = 64
        '
        'Text_saisieccam
        '
        Me.Text_saisieccam.AcceptsReturn = True
        Me.Text_saisieccam.BackColor = System.Drawing.SystemColors.Window
        Me.Text_saisieccam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text_saisieccam.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_saisieccam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_saisieccam.Location = New System.Drawing.Point(70, -1)
        Me.Text_saisieccam.MaxLength = 0
        Me.Text_saisieccam.Name = "Text_saisieccam"
        Me.Text_saisieccam.ReadOnly = True
        Me.Text_saisieccam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_saisieccam.Size = New System.Drawing.Size(203, 20)
        Me.Text_saisieccam.TabIndex = 63
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(228, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(189, 19)
        Me.Label28.TabIndex = 62
        Me.Label28.Text = "Acte"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(36, 9)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(34, 16)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "Euros"
        Me.Label4.Visible = False
        '
        'Text8
        '
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.Color.White
        Me.Text8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.Location = New System.Drawing.Point(229, 5)
        Me.Text8.Margin = New System.Windows.Forms.Padding(0)
        Me.Text8.MaxLength = 0
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(136, 20)
        Me.Text8.TabIndex = 2
        Me.Text8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(109, 9)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(42, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Francs "
        Me.Label2.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoEllipsis = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(151, 0)
        Me.Label19.Margin = New System.Windows.Forms.Padding(0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(78, 25)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "TOTAL"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label18
        '
        Me.Label18.AutoEllipsis = True
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(0, 9)
        Me.Label18.Margin = New System.Windows.Forms.Padding(0)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(34, 16)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Solde"
        Me.Label18.Visible = False
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3_1.SetColumnSpan(Me.Text3, 3)
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(93, 23)
        Me.Text3.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(214, 20)
        Me.Text3.TabIndex = 4
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3_1.SetColumnSpan(Me.Text1, 3)
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(93, 1)
        Me.Text1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(214, 20)
        Me.Text1.TabIndex = 3
        '
        'textMT
        '
        Me.textMT.AcceptsReturn = True
        Me.textMT.BackColor = System.Drawing.SystemColors.Window
        Me.textMT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.textMT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.textMT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textMT.Location = New System.Drawing.Point(92, 32)
        Me.textMT.Margin = New System.Windows.Forms.Padding(1)
        Me.textMT.MaxLength = 0
        Me.textMT.Name = "textMT"
        Me.textMT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.textMT.Size = New System.Drawing.Size(89, 20)
        Me.textMT.TabIndex = 17
        Me.textMT.Text = "0.00"
        Me.textMT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMTE
        '
        Me.TextMTE.AcceptsReturn = True
        Me.TextMTE.BackColor = System.Drawing.SystemColors.Window
        Me.TextMTE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMTE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextMTE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMTE.Location = New System.Drawing.Point(183, 32)
        Me.TextMTE.Margin = New System.Windows.Forms.Padding(1)
        Me.TextMTE.MaxLength = 0
        Me.TextMTE.Name = "TextMTE"
        Me.TextMTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMTE.Size = New System.Drawing.Size(89, 20)
        Me.TextMTE.TabIndex = 21
        Me.TextMTE.Text = "0.00"
        Me.TextMTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMDE
        '
        Me.TextMDE.AcceptsReturn = True
        Me.TextMDE.BackColor = System.Drawing.SystemColors.Window
        Me.TextMDE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMDE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextMDE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMDE.Location = New System.Drawing.Point(183, 54)
        Me.TextMDE.Margin = New System.Windows.Forms.Padding(1)
        Me.TextMDE.MaxLength = 0
        Me.TextMDE.Name = "TextMDE"
        Me.TextMDE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMDE.Size = New System.Drawing.Size(89, 20)
        Me.TextMDE.TabIndex = 22
        Me.TextMDE.Text = "0.00"
        Me.TextMDE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMPE
        '
        Me.TextMPE.AcceptsReturn = True
        Me.TextMPE.BackColor = System.Drawing.SystemColors.Window
        Me.TextMPE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMPE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextMPE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMPE.Location = New System.Drawing.Point(183, 76)
        Me.TextMPE.Margin = New System.Windows.Forms.Padding(1)
        Me.TextMPE.MaxLength = 0
        Me.TextMPE.Name = "TextMPE"
        Me.TextMPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMPE.Size = New System.Drawing.Size(89, 20)
        Me.TextMPE.TabIndex = 23
        Me.TextMPE.Text = "0.00"
        Me.TextMPE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMD
        '
        Me.TextMD.AcceptsReturn = True
        Me.TextMD.BackColor = System.Drawing.SystemColors.Window
        Me.TextMD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextMD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMD.Location = New System.Drawing.Point(92, 54)
        Me.TextMD.Margin = New System.Windows.Forms.Padding(1)
        Me.TextMD.MaxLength = 0
        Me.TextMD.Name = "TextMD"
        Me.TextMD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMD.Size = New System.Drawing.Size(89, 20)
        Me.TextMD.TabIndex = 18
        Me.TextMD.Text = "0.00"
        Me.TextMD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Option_f_e_0
        '
        Me._Option_f_e_0.Appearance = System.Windows.Forms.Appearance.Button
        Me._Option_f_e_0.BackColor = System.Drawing.Color.Transparent
        Me._Option_f_e_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_f_e_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option_f_e_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Option_f_e_0.ForeColor = System.Drawing.Color.Navy
        Me.Option_f_e.SetIndex(Me._Option_f_e_0, CType(0, Short))
        Me._Option_f_e_0.Location = New System.Drawing.Point(91, 13)
        Me._Option_f_e_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Option_f_e_0.MinimumSize = New System.Drawing.Size(85, 0)
        Me._Option_f_e_0.Name = "_Option_f_e_0"
        Me._Option_f_e_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_f_e_0.Size = New System.Drawing.Size(91, 18)
        Me._Option_f_e_0.TabIndex = 16
        Me._Option_f_e_0.TabStop = True
        Me._Option_f_e_0.Text = "Francs"
        Me._Option_f_e_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._Option_f_e_0.UseVisualStyleBackColor = False
        '
        '_Option_f_e_1
        '
        Me._Option_f_e_1.Appearance = System.Windows.Forms.Appearance.Button
        Me._Option_f_e_1.AutoSize = True
        Me._Option_f_e_1.BackColor = System.Drawing.Color.Transparent
        Me._Option_f_e_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_f_e_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Option_f_e_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Option_f_e_1.ForeColor = System.Drawing.Color.Navy
        Me.Option_f_e.SetIndex(Me._Option_f_e_1, CType(1, Short))
        Me._Option_f_e_1.Location = New System.Drawing.Point(182, 13)
        Me._Option_f_e_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Option_f_e_1.MinimumSize = New System.Drawing.Size(85, 0)
        Me._Option_f_e_1.Name = "_Option_f_e_1"
        Me._Option_f_e_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_f_e_1.Size = New System.Drawing.Size(91, 18)
        Me._Option_f_e_1.TabIndex = 20
        Me._Option_f_e_1.TabStop = True
        Me._Option_f_e_1.Text = "Euros"
        Me._Option_f_e_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._Option_f_e_1.UseVisualStyleBackColor = False
        '
        'Combobanque
        '
        Me.Combobanque.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3_3.SetColumnSpan(Me.Combobanque, 4)
        Me.Combobanque.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combobanque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combobanque.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combobanque.Location = New System.Drawing.Point(93, 85)
        Me.Combobanque.Margin = New System.Windows.Forms.Padding(0, 8, 1, 0)
        Me.Combobanque.Name = "Combobanque"
        Me.Combobanque.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combobanque.Size = New System.Drawing.Size(269, 21)
        Me.Combobanque.Sorted = True
        Me.Combobanque.TabIndex = 15
        '
        'Combotype
        '
        Me.Combotype.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystem
        Me.Combotype.BackColor = System.Drawing.SystemColors.Window
        Me.Combotype.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combotype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combotype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combotype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combotype.Location = New System.Drawing.Point(93, 17)
        Me.Combotype.Margin = New System.Windows.Forms.Padding(0, 1, 1, 0)
        Me.Combotype.Name = "Combotype"
        Me.Combotype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combotype.Size = New System.Drawing.Size(269, 21)
        Me.Combotype.TabIndex = 25
        '
        'Text9
        '
        Me.Text9.AcceptsReturn = True
        Me.Text9.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3_1.SetColumnSpan(Me.Text9, 3)
        Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.Location = New System.Drawing.Point(93, 67)
        Me.Text9.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Text9.MaxLength = 0
        Me.Text9.Name = "Text9"
        Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text9.Size = New System.Drawing.Size(214, 20)
        Me.Text9.TabIndex = 6
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(221, 89)
        Me.Text4.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(86, 20)
        Me.Text4.TabIndex = 8
        Me.Text4.Visible = False
        '
        'Command1
        '
        Me.Command1.AutoSize = True
        Me.Command1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command1.BackColor = System.Drawing.Color.Transparent
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(92, 0)
        Me.Command1.Margin = New System.Windows.Forms.Padding(0)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(92, 27)
        Me.Command1.TabIndex = 28
        Me.Command1.Tag = "false"
        Me.Command1.Text = "&suppression"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'btfermer
        '
        Me.btfermer.AutoSize = True
        Me.btfermer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btfermer.BackColor = System.Drawing.Color.Transparent
        Me.btfermer.Cursor = System.Windows.Forms.Cursors.Default
        Me.btfermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btfermer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btfermer.Location = New System.Drawing.Point(276, 0)
        Me.btfermer.Margin = New System.Windows.Forms.Padding(0)
        Me.btfermer.Name = "btfermer"
        Me.btfermer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btfermer.Size = New System.Drawing.Size(92, 27)
        Me.btfermer.TabIndex = 30
        Me.btfermer.Text = "Fer&mer"
        Me.btfermer.UseVisualStyleBackColor = False
        '
        'btannuler
        '
        Me.btannuler.AutoSize = True
        Me.btannuler.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btannuler.BackColor = System.Drawing.Color.Transparent
        Me.btannuler.Cursor = System.Windows.Forms.Cursors.Default
        Me.btannuler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btannuler.Enabled = False
        Me.btannuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btannuler.Location = New System.Drawing.Point(0, 0)
        Me.btannuler.Margin = New System.Windows.Forms.Padding(0)
        Me.btannuler.Name = "btannuler"
        Me.btannuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btannuler.Size = New System.Drawing.Size(92, 27)
        Me.btannuler.TabIndex = 27
        Me.btannuler.Text = "Ann&uler"
        Me.btannuler.UseVisualStyleBackColor = False
        '
        'btenregistrer
        '
        Me.btenregistrer.AutoSize = True
        Me.btenregistrer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btenregistrer.BackColor = System.Drawing.Color.Transparent
        Me.btenregistrer.Cursor = System.Windows.Forms.Cursors.Default
        Me.btenregistrer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btenregistrer.Enabled = False
        Me.btenregistrer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btenregistrer.Location = New System.Drawing.Point(184, 0)
        Me.btenregistrer.Margin = New System.Windows.Forms.Padding(0)
        Me.btenregistrer.Name = "btenregistrer"
        Me.btenregistrer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btenregistrer.Size = New System.Drawing.Size(92, 27)
        Me.btenregistrer.TabIndex = 29
        Me.btenregistrer.Text = "Enre&gistrer"
        Me.btenregistrer.UseVisualStyleBackColor = False
        '
        'Panel3D5
        '
        Me.Panel3D5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TableLayoutPanel3_3.SetColumnSpan(Me.Panel3D5, 2)
        Me.Panel3D5.Controls.Add(Me.Text_ENC)
        Me.Panel3D5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3D5.Location = New System.Drawing.Point(239, 47)
        Me.Panel3D5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3D5.Name = "Panel3D5"
        Me.Panel3D5.Size = New System.Drawing.Size(124, 30)
        Me.Panel3D5.TabIndex = 5
        Me.Panel3D5.Visible = False
        '
        'Text_ENC
        '
        Me.Text_ENC.AcceptsReturn = True
        Me.Text_ENC.BackColor = System.Drawing.SystemColors.Window
        Me.Text_ENC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text_ENC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_ENC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text_ENC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_ENC.Location = New System.Drawing.Point(0, 0)
        Me.Text_ENC.Margin = New System.Windows.Forms.Padding(0)
        Me.Text_ENC.MaxLength = 0
        Me.Text_ENC.Name = "Text_ENC"
        Me.Text_ENC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_ENC.Size = New System.Drawing.Size(124, 20)
        Me.Text_ENC.TabIndex = 14
        Me.Text_ENC.Tag = "Date d'encaissement souhaité par le patient"
        Me.Text_ENC.Visible = False
        '
        'Checkhp
        '
        Me.Checkhp.AutoSize = True
        Me.Checkhp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TableLayoutPanel3_3.SetColumnSpan(Me.Checkhp, 4)
        Me.Checkhp.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkhp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Checkhp.Enabled = False
        Me.Checkhp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Checkhp.Location = New System.Drawing.Point(93, 30)
        Me.Checkhp.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.Checkhp.Name = "Checkhp"
        Me.Checkhp.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Checkhp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkhp.Size = New System.Drawing.Size(269, 17)
        Me.Checkhp.TabIndex = 13
        Me.Checkhp.Text = "Hors place"
        Me.Checkhp.UseVisualStyleBackColor = False
        '
        'Option3D3
        '
        Me.Option3D3.AutoSize = True
        Me.Option3D3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Option3D3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3D3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Option3D3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option3D3.Location = New System.Drawing.Point(300, 13)
        Me.Option3D3.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.Option3D3.Name = "Option3D3"
        Me.Option3D3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3D3.Size = New System.Drawing.Size(62, 17)
        Me.Option3D3.TabIndex = 12
        Me.Option3D3.TabStop = True
        Me.Option3D3.Text = "Autre"
        Me.Option3D3.UseVisualStyleBackColor = False
        '
        'Option3d4
        '
        Me.Option3d4.AutoSize = True
        Me.Option3d4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Option3d4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3d4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Option3d4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option3d4.Location = New System.Drawing.Point(239, 13)
        Me.Option3d4.Margin = New System.Windows.Forms.Padding(0)
        Me.Option3d4.Name = "Option3d4"
        Me.Option3d4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3d4.Size = New System.Drawing.Size(61, 17)
        Me.Option3d4.TabIndex = 11
        Me.Option3d4.TabStop = True
        Me.Option3d4.Text = "C.B."
        Me.Option3d4.UseVisualStyleBackColor = False
        '
        'Option3D2
        '
        Me.Option3D2.AutoSize = True
        Me.Option3D2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Option3D2.Checked = True
        Me.Option3D2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3D2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Option3D2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option3D2.Location = New System.Drawing.Point(166, 13)
        Me.Option3D2.Margin = New System.Windows.Forms.Padding(0)
        Me.Option3D2.Name = "Option3D2"
        Me.Option3D2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3D2.Size = New System.Drawing.Size(73, 17)
        Me.Option3D2.TabIndex = 10
        Me.Option3D2.TabStop = True
        Me.Option3D2.Text = "Chèque"
        Me.Option3D2.UseVisualStyleBackColor = False
        '
        'Option3d1
        '
        Me.Option3d1.AutoSize = True
        Me.Option3d1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Option3d1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3d1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Option3d1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option3d1.Location = New System.Drawing.Point(93, 13)
        Me.Option3d1.Margin = New System.Windows.Forms.Padding(0)
        Me.Option3d1.Name = "Option3d1"
        Me.Option3d1.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Option3d1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3d1.Size = New System.Drawing.Size(73, 17)
        Me.Option3d1.TabIndex = 9
        Me.Option3d1.TabStop = True
        Me.Option3d1.Text = "Espèces"
        Me.Option3d1.UseVisualStyleBackColor = False
        '
        'Label_ENC
        '
        Me.Label_ENC.AutoSize = True
        Me.Label_ENC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TableLayoutPanel3_3.SetColumnSpan(Me.Label_ENC, 2)
        Me.Label_ENC.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_ENC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_ENC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label_ENC.Location = New System.Drawing.Point(93, 47)
        Me.Label_ENC.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_ENC.Name = "Label_ENC"
        Me.Label_ENC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_ENC.Size = New System.Drawing.Size(146, 30)
        Me.Label_ENC.TabIndex = 36
        Me.Label_ENC.Tag = "Date d'encaissement souhaité par le patient"
        Me.Label_ENC.Text = "Date d'encaissement"
        Me.Label_ENC.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label_ENC.Visible = False
        '
        'btsoins
        '
        Me.btsoins.AutoSize = True
        Me.btsoins.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btsoins.BackColor = System.Drawing.Color.Transparent
        Me.btsoins.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btsoins.ForeColor = System.Drawing.Color.Black
        Me.btsoins.Image = CType(resources.GetObject("btsoins.Image"), System.Drawing.Image)
        Me.btsoins.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btsoins.Location = New System.Drawing.Point(275, 53)
        Me.btsoins.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btsoins.Name = "btsoins"
        Me.TableLayoutPanel3_4.SetRowSpan(Me.btsoins, 2)
        Me.btsoins.Size = New System.Drawing.Size(88, 44)
        Me.btsoins.TabIndex = 25
        Me.btsoins.Text = " S&oins..."
        Me.btsoins.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btsoins.UseVisualStyleBackColor = False
        '
        'Command3D2
        '
        Me.Command3D2.AutoSize = True
        Me.Command3D2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command3D2.BackColor = System.Drawing.Color.Transparent
        Me.Command3D2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3D2.ForeColor = System.Drawing.Color.Black
        Me.Command3D2.Image = CType(resources.GetObject("Command3D2.Image"), System.Drawing.Image)
        Me.Command3D2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Command3D2.Location = New System.Drawing.Point(275, 13)
        Me.Command3D2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Command3D2.Name = "Command3D2"
        Me.TableLayoutPanel3_4.SetRowSpan(Me.Command3D2, 2)
        Me.Command3D2.Size = New System.Drawing.Size(88, 40)
        Me.Command3D2.TabIndex = 24
        Me.Command3D2.Text = " Et&ats..."
        Me.Command3D2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Command3D2.UseVisualStyleBackColor = False
        '
        'Text10
        '
        Me.Text10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text10.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Text10.Location = New System.Drawing.Point(93, 89)
        Me.Text10.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(107, 20)
        Me.Text10.TabIndex = 7
        '
        'BTconfigorga
        '
        Me.BTconfigorga.AutoSize = True
        Me.BTconfigorga.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTconfigorga.BackColor = System.Drawing.Color.Transparent
        Me.BTconfigorga.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTconfigorga.Location = New System.Drawing.Point(0, 16)
        Me.BTconfigorga.Margin = New System.Windows.Forms.Padding(0)
        Me.BTconfigorga.Name = "BTconfigorga"
        Me.BTconfigorga.Size = New System.Drawing.Size(93, 23)
        Me.BTconfigorga.TabIndex = 26
        Me.BTconfigorga.Text = "Configuration"
        Me.BTconfigorga.UseVisualStyleBackColor = False
        Me.BTconfigorga.Visible = False
        '
        'TextMP
        '
        Me.TextMP.AcceptsReturn = True
        Me.TextMP.BackColor = System.Drawing.SystemColors.Window
        Me.TextMP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextMP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMP.Location = New System.Drawing.Point(92, 76)
        Me.TextMP.Margin = New System.Windows.Forms.Padding(1)
        Me.TextMP.MaxLength = 0
        Me.TextMP.Name = "TextMP"
        Me.TextMP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMP.Size = New System.Drawing.Size(89, 20)
        Me.TextMP.TabIndex = 19
        Me.TextMP.Text = "0.00"
        Me.TextMP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtAg2035
        '
        Me.BtAg2035.ForeColor = System.Drawing.Color.Black
        Me.BtAg2035.Image = My.Resources.Resources.Ag2035
        Me.BtAg2035.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAg2035.Location = New System.Drawing.Point(895, 234)
        Me.BtAg2035.Name = "BtAg2035"
        Me.BtAg2035.Size = New System.Drawing.Size(86, 42)
        Me.BtAg2035.TabIndex = 26
        Me.BtAg2035.Text = "&Ag2035..."
        Me.BtAg2035.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAg2035.UseVisualStyleBackColor = True
        Me.BtAg2035.Visible = False
        '
        'text2
        '
        Me.text2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.text2.Location = New System.Drawing.Point(93, 45)
        Me.text2.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.text2.Name = "text2"
        Me.text2.Size = New System.Drawing.Size(107, 20)
        Me.text2.TabIndex = 5
        Me.text2.Value = New Date(2013, 2, 20, 0, 0, 0, 0)
        '
        'listccam
        '
        Me.listccam.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader15, Me.ColumnHeader14})
        Me.listccam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listccam.FullRowSelect = True
        Me.listccam.GridLines = True
        Me.listccam.HideSelection = False
        Me.listccam.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem41, ListViewItem42, ListViewItem43, ListViewItem44})
        Me.listccam.Location = New System.Drawing.Point(0, 284)
        Me.listccam.Margin = New System.Windows.Forms.Padding(0)
        Me.listccam.MultiSelect = False
        Me.listccam.Name = "listccam"
        Me.listccam.Scrollable = False
        Me.listccam.ShowItemToolTips = True
        Me.listccam.Size = New System.Drawing.Size(370, 95)
        Me.listccam.TabIndex = 1
        Me.listccam.UseCompatibleStateImageBehavior = False
        Me.listccam.View = System.Windows.Forms.View.Details
        Me.listccam.Visible = False
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = ""
        Me.ColumnHeader9.Width = 22
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Listes des actes CCAM"
        Me.ColumnHeader10.Width = 117
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Activités"
        Me.ColumnHeader11.Width = 23
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Modificateurs"
        Me.ColumnHeader12.Width = 52
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Association"
        Me.ColumnHeader13.Width = 23
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Assistant"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Somme"
        Me.ColumnHeader14.Width = 49
        '
        'Grid1
        '
        Me.Grid1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.Grid1.AllowColumnReorder = True
        Me.Grid1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.Grid1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Grid1.FullRowSelect = True
        Me.Grid1.GridLines = True
        Me.Grid1.HideSelection = False
        Me.Grid1.Location = New System.Drawing.Point(0, 0)
        Me.Grid1.Margin = New System.Windows.Forms.Padding(0)
        Me.Grid1.MultiSelect = False
        Me.Grid1.Name = "Grid1"
        Me.Grid1.ShowItemToolTips = True
        Me.Grid1.Size = New System.Drawing.Size(370, 284)
        Me.Grid1.TabIndex = 0
        Me.Grid1.UseCompatibleStateImageBehavior = False
        Me.Grid1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "N°"
        Me.ColumnHeader1.Width = 22
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Liste des actes"
        Me.ColumnHeader2.Width = 112
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Montant"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 52
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "-"
        Me.ColumnHeader4.Width = 18
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Quantité"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 52
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "+"
        Me.ColumnHeader6.Width = 18
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Somme"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Id"
        Me.ColumnHeader8.Width = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Monter, Me.TSMI_Descendre, Me.TSMI_Nouveau, Me.TSMI_Modifier_acte, Me.TSMI_Modifier_prix, Me.TSMI_Supprimer, Me.TSMI_Supprimer_LignesVides})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(211, 158)
        '
        'TSMI_Monter
        '
        Me.TSMI_Monter.Image = My.Resources.Resources.vert_H16
        Me.TSMI_Monter.Name = "TSMI_Monter"
        Me.TSMI_Monter.Size = New System.Drawing.Size(210, 22)
        Me.TSMI_Monter.Text = "Monter"
        Me.TSMI_Monter.Visible = False
        '
        'TSMI_Descendre
        '
        Me.TSMI_Descendre.Image = My.Resources.Resources.vert_B16
        Me.TSMI_Descendre.Name = "TSMI_Descendre"
        Me.TSMI_Descendre.Size = New System.Drawing.Size(210, 22)
        Me.TSMI_Descendre.Text = "Descendre"
        Me.TSMI_Descendre.Visible = False
        '
        'TSMI_Nouveau
        '
        Me.TSMI_Nouveau.Image = CType(resources.GetObject("TSMI_Nouveau.Image"), System.Drawing.Image)
        Me.TSMI_Nouveau.Name = "TSMI_Nouveau"
        Me.TSMI_Nouveau.Size = New System.Drawing.Size(210, 22)
        Me.TSMI_Nouveau.Text = "Nouvel acte"
        '
        'TSMI_Modifier_acte
        '
        Me.TSMI_Modifier_acte.Image = CType(resources.GetObject("TSMI_Modifier_acte.Image"), System.Drawing.Image)
        Me.TSMI_Modifier_acte.Name = "TSMI_Modifier_acte"
        Me.TSMI_Modifier_acte.Size = New System.Drawing.Size(210, 22)
        Me.TSMI_Modifier_acte.Text = "Modifier le nom de l'acte"
        '
        'TSMI_Modifier_prix
        '
        Me.TSMI_Modifier_prix.Image = My.Resources.Resources._12_t
        Me.TSMI_Modifier_prix.Name = "TSMI_Modifier_prix"
        Me.TSMI_Modifier_prix.Size = New System.Drawing.Size(210, 22)
        Me.TSMI_Modifier_prix.Text = "Modifier le prix de l'acte"
        '
        'TSMI_Supprimer
        '
        Me.TSMI_Supprimer.Image = CType(resources.GetObject("TSMI_Supprimer.Image"), System.Drawing.Image)
        Me.TSMI_Supprimer.Name = "TSMI_Supprimer"
        Me.TSMI_Supprimer.Size = New System.Drawing.Size(210, 22)
        Me.TSMI_Supprimer.Text = "Supprimer la ligne"
        '
        'TSMI_Supprimer_LignesVides
        '
        Me.TSMI_Supprimer_LignesVides.Image = My.Resources.Resources.supps_16_t
        Me.TSMI_Supprimer_LignesVides.Name = "TSMI_Supprimer_LignesVides"
        Me.TSMI_Supprimer_LignesVides.Size = New System.Drawing.Size(210, 22)
        Me.TSMI_Supprimer_LignesVides.Text = "Supprimer les lignes vides"
        '
        'text0
        '
        Me.text0.BackColor = System.Drawing.SystemColors.Window
        Me.text0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.text0.Cursor = System.Windows.Forms.Cursors.Default
        Me.text0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.text0.Location = New System.Drawing.Point(69, 463)
        Me.text0.Name = "text0"
        Me.text0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.text0.Size = New System.Drawing.Size(54, 19)
        Me.text0.TabIndex = 66
        Me.text0.Text = "text0"
        Me.text0.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(0, 1)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Label6.MinimumSize = New System.Drawing.Size(93, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(93, 20)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Nom patient"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(0, 21)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(93, 22)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Prénom"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(0, 43)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(93, 22)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Date de visite"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoEllipsis = True
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(0, 89)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0, 12, 0, 0)
        Me.Label16.MinimumSize = New System.Drawing.Size(93, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(93, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Banque payeur"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Image1
        '
        Me.Image1.BackColor = System.Drawing.Color.Transparent
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(0, 30)
        Me.Image1.Margin = New System.Windows.Forms.Padding(0)
        Me.Image1.Name = "Image1"
        Me.TableLayoutPanel3_3.SetRowSpan(Me.Image1, 2)
        Me.Image1.Size = New System.Drawing.Size(93, 47)
        Me.Image1.TabIndex = 67
        Me.Image1.TabStop = False
        Me.Image1.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoEllipsis = True
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(0, 31)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(91, 22)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Montant total"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(0, 53)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(91, 22)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Montant dû"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(0, 75)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(91, 22)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Montant payé"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoEllipsis = True
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(93, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Mode règlement:"
        '
        'Label11
        '
        Me.Label11.AutoEllipsis = True
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.MinimumSize = New System.Drawing.Size(93, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(93, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Type règlement:"
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(0, 87)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(93, 22)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "  Date paiement"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoEllipsis = True
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(0, 65)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(93, 22)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Nom payeur"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.MinimumSize = New System.Drawing.Size(93, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Réglé en:"
        '
        'EditBox
        '
        Me.EditBox.BackColor = System.Drawing.Color.Aquamarine
        Me.EditBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EditBox.Location = New System.Drawing.Point(8, 463)
        Me.EditBox.Name = "EditBox"
        Me.EditBox.Size = New System.Drawing.Size(55, 20)
        Me.EditBox.TabIndex = 0
        Me.EditBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EditBox.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Maroon
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(135, 463)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 22)
        Me.Button1.TabIndex = 69
        Me.Button1.Text = "CCAM"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TLP0
        '
        Me.TLP0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.ColumnCount = 2
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TLP0.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TLP0.Controls.Add(Me.TableLayoutPanel4, 1, 2)
        Me.TLP0.Controls.Add(Me.TableLayoutPanel1_1, 0, 0)
        Me.TLP0.Location = New System.Drawing.Point(3, 3)
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.RowCount = 3
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.Size = New System.Drawing.Size(741, 409)
        Me.TLP0.TabIndex = 70
        Me.TLP0.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Text8, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 379)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(0, 0, 5, 5)
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(370, 30)
        Me.TableLayoutPanel2.TabIndex = 71
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(72, 9)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(37, 16)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = " Euros"
        Me.Label5.Visible = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel3_3, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel3_4, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel3_2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel3_1, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(370, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 31.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(369, 379)
        Me.TableLayoutPanel3.TabIndex = 72
        '
        'TableLayoutPanel3_3
        '
        Me.TableLayoutPanel3_3.AutoSize = True
        Me.TableLayoutPanel3_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3_3.ColumnCount = 5
        Me.TableLayoutPanel3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.16535!))
        Me.TableLayoutPanel3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.16535!))
        Me.TableLayoutPanel3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.83464!))
        Me.TableLayoutPanel3_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.83464!))
        Me.TableLayoutPanel3_3.Controls.Add(Me.Option3D3, 4, 1)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Label16, 0, 4)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Option3d4, 3, 1)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Option3D2, 2, 1)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Option3d1, 1, 1)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Image1, 0, 2)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Checkhp, 1, 2)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Label_ENC, 1, 3)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Panel3D5, 3, 3)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Combobanque, 1, 4)
        Me.TableLayoutPanel3_3.Controls.Add(Me.Label15, 0, 0)
        Me.TableLayoutPanel3_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3_3.Location = New System.Drawing.Point(3, 163)
        Me.TableLayoutPanel3_3.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.TableLayoutPanel3_3.Name = "TableLayoutPanel3_3"
        Me.TableLayoutPanel3_3.RowCount = 5
        Me.TableLayoutPanel3_3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3_3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3_3.Size = New System.Drawing.Size(363, 108)
        Me.TableLayoutPanel3_3.TabIndex = 71
        '
        'TableLayoutPanel3_4
        '
        Me.TableLayoutPanel3_4.AutoSize = True
        Me.TableLayoutPanel3_4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3_4.ColumnCount = 4
        Me.TableLayoutPanel3_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3_4.Controls.Add(Me.Command3D2, 3, 1)
        Me.TableLayoutPanel3_4.Controls.Add(Me.btsoins, 3, 3)
        Me.TableLayoutPanel3_4.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3_4.Controls.Add(Me.TextMPE, 2, 4)
        Me.TableLayoutPanel3_4.Controls.Add(Me.TextMP, 1, 4)
        Me.TableLayoutPanel3_4.Controls.Add(Me.Label14, 0, 4)
        Me.TableLayoutPanel3_4.Controls.Add(Me.Label13, 0, 3)
        Me.TableLayoutPanel3_4.Controls.Add(Me.Label12, 0, 2)
        Me.TableLayoutPanel3_4.Controls.Add(Me.TextMD, 1, 3)
        Me.TableLayoutPanel3_4.Controls.Add(Me.textMT, 1, 2)
        Me.TableLayoutPanel3_4.Controls.Add(Me._Option_f_e_0, 1, 1)
        Me.TableLayoutPanel3_4.Controls.Add(Me.TextMDE, 2, 3)
        Me.TableLayoutPanel3_4.Controls.Add(Me.TextMTE, 2, 2)
        Me.TableLayoutPanel3_4.Controls.Add(Me._Option_f_e_1, 2, 1)
        Me.TableLayoutPanel3_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3_4.Location = New System.Drawing.Point(2, 277)
        Me.TableLayoutPanel3_4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TableLayoutPanel3_4.Name = "TableLayoutPanel3_4"
        Me.TableLayoutPanel3_4.RowCount = 6
        Me.TableLayoutPanel3_4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3_4.Size = New System.Drawing.Size(365, 99)
        Me.TableLayoutPanel3_4.TabIndex = 73
        '
        'TableLayoutPanel3_2
        '
        Me.TableLayoutPanel3_2.AutoSize = True
        Me.TableLayoutPanel3_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3_2.ColumnCount = 2
        Me.TableLayoutPanel3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3_2.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel3_2.Controls.Add(Me.BTconfigorga, 0, 2)
        Me.TableLayoutPanel3_2.Controls.Add(Me.Combotype, 1, 2)
        Me.TableLayoutPanel3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3_2.Location = New System.Drawing.Point(3, 115)
        Me.TableLayoutPanel3_2.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel3_2.Name = "TableLayoutPanel3_2"
        Me.TableLayoutPanel3_2.RowCount = 4
        Me.TableLayoutPanel3_2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3_2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3_2.Size = New System.Drawing.Size(363, 42)
        Me.TableLayoutPanel3_2.TabIndex = 73
        '
        'TableLayoutPanel3_1
        '
        Me.TableLayoutPanel3_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3_1.ColumnCount = 5
        Me.TableLayoutPanel3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel3_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel3_1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Label10, 0, 4)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Text1, 1, 0)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Bt_suite, 4, 0)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Text3, 1, 1)
        Me.TableLayoutPanel3_1.Controls.Add(Me.text2, 1, 2)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Text9, 1, 3)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Text10, 1, 4)
        Me.TableLayoutPanel3_1.Controls.Add(Me.Text4, 3, 4)
        Me.TableLayoutPanel3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3_1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3_1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel3_1.Name = "TableLayoutPanel3_1"
        Me.TableLayoutPanel3_1.RowCount = 6
        Me.TableLayoutPanel3_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3_1.Size = New System.Drawing.Size(363, 108)
        Me.TableLayoutPanel3_1.TabIndex = 73
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 5
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.btannuler, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Command1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btenregistrer, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btfermer, 3, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(371, 381)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(1, 2, 0, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(370, 27)
        Me.TableLayoutPanel4.TabIndex = 73
        '
        'TableLayoutPanel1_1
        '
        Me.TableLayoutPanel1_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1_1.ColumnCount = 1
        Me.TableLayoutPanel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_1.Controls.Add(Me.listccam, 0, 1)
        Me.TableLayoutPanel1_1.Controls.Add(Me.Grid1, 0, 0)
        Me.TableLayoutPanel1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_1.Name = "TableLayoutPanel1_1"
        Me.TableLayoutPanel1_1.RowCount = 2
        Me.TLP0.SetRowSpan(Me.TableLayoutPanel1_1, 2)
        Me.TableLayoutPanel1_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel1_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1_1.Size = New System.Drawing.Size(370, 379)
        Me.TableLayoutPanel1_1.TabIndex = 72
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Formcptabilisation
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(747, 423)
        Me.Controls.Add(Me.EditBox)
        Me.Controls.Add(Me.TLP0)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureRisize)
        Me.Controls.Add(Me.panel_saisieccam)
        Me.Controls.Add(Me.BtAg2035)
        Me.Controls.Add(Me.text0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(717, 462)
        Me.Name = "Formcptabilisation"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Comptabilisation"
        CType(Me.PictureRisize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_saisieccam.ResumeLayout(False)
        Me.panel_saisieccam.PerformLayout()
        Me.Panel3D5.ResumeLayout(False)
        Me.Panel3D5.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option_f_e, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel3_3.ResumeLayout(False)
        Me.TableLayoutPanel3_3.PerformLayout()
        Me.TableLayoutPanel3_4.ResumeLayout(False)
        Me.TableLayoutPanel3_4.PerformLayout()
        Me.TableLayoutPanel3_2.ResumeLayout(False)
        Me.TableLayoutPanel3_2.PerformLayout()
        Me.TableLayoutPanel3_1.ResumeLayout(False)
        Me.TableLayoutPanel3_1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel1_1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
