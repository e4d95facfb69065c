Partial Friend Class Form6cor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListType = New System.Windows.Forms.ImageList(Me.components)
        Me.timeDragDrop = New System.Windows.Forms.Timer(Me.components)
        Me.timeAnnuleDragDrop = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConfigurerLesDossiersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendreInvisibleAuxAutresUtilisateursToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI2_Importer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2_Visualiser = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2_Renommer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2_Supprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2_Courrier = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI2_Classer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me._SSPanel3_0 = New System.Windows.Forms.Label()
        Me.text1 = New System.Windows.Forms.DateTimePicker()
        Me._SSPanel3_1 = New System.Windows.Forms.Label()
        Me.text2 = New System.Windows.Forms.Label()
        Me._SSPanel3_2 = New System.Windows.Forms.Label()
        Me.text3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.text0 = New System.Windows.Forms.Label()
        Me.BTfermer = New System.Windows.Forms.Button()
        Me.Bt_suite = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1_2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_2_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_2_1_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Ribbon12_T = New System.Windows.Forms.Button()
        Me.RibbonAB_T = New System.Windows.Forms.Button()
        Me.Btconsultype = New System.Windows.Forms.Button()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.SSPanel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1_2_2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_2_2_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btimporter = New System.Windows.Forms.Button()
        Me.Btscan = New System.Windows.Forms.Button()
        Me.btsaisie = New System.Windows.Forms.Button()
        Me.BTVisualiser = New System.Windows.Forms.Button()
        Me.BTsupprimer = New System.Windows.Forms.Button()
        Me.Btactualiser = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1_2_2_2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Command3D3 = New System.Windows.Forms.Button()
        Me.Ribbon12 = New System.Windows.Forms.Button()
        Me.RibbonAB = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.Shape1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TLP0.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1_2.SuspendLayout()
        Me.TableLayoutPanel1_2_1.SuspendLayout()
        Me.TableLayoutPanel1_2_1_1.SuspendLayout()
        Me.SSPanel1.SuspendLayout()
        Me.TableLayoutPanel1_2_2.SuspendLayout()
        Me.TableLayoutPanel1_2_2_1.SuspendLayout()
        Me.TableLayoutPanel1_2_2_2.SuspendLayout()
        Me.Shape1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList3
        '
        Me.ImageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList3.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        ' Blank placeholders for the four list views Button1 cycles through (its ImageIndex is the view).
        For i As Integer = 0 To 3
            Me.ImageList3.Images.Add(New System.Drawing.Bitmap(16, 16))
        Next
        '
        'ImageListType
        '
        Me.ImageListType.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListType.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListType.TransparentColor = System.Drawing.Color.Transparent
        '
        'timeDragDrop
        '
        Me.timeDragDrop.Interval = 200
        '
        'timeAnnuleDragDrop
        '
        Me.timeAnnuleDragDrop.Interval = 3000
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurerLesDossiersToolStripMenuItem, Me.RendreInvisibleAuxAutresUtilisateursToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'ConfigurerLesDossiersToolStripMenuItem
        '
        Me.ConfigurerLesDossiersToolStripMenuItem.Text = "Configurer les dossiers"
        Me.ConfigurerLesDossiersToolStripMenuItem.Name = "ConfigurerLesDossiersToolStripMenuItem"
        '
        'RendreInvisibleAuxAutresUtilisateursToolStripMenuItem
        '
        Me.RendreInvisibleAuxAutresUtilisateursToolStripMenuItem.Text = "Rendre invisible aux autres utilisateurs"
        Me.RendreInvisibleAuxAutresUtilisateursToolStripMenuItem.Name = "RendreInvisibleAuxAutresUtilisateursToolStripMenuItem"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI2_Importer, Me.TSMI2_Visualiser, Me.TSMI2_Renommer, Me.TSMI2_Supprimer, Me.TSMI2_Courrier, Me.ToolStripSeparator1, Me.TSMI2_Classer})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        '
        'TSMI2_Importer
        '
        Me.TSMI2_Importer.Text = "Importer"
        Me.TSMI2_Importer.Name = "TSMI2_Importer"
        '
        'TSMI2_Visualiser
        '
        Me.TSMI2_Visualiser.Text = "Visualiser"
        Me.TSMI2_Visualiser.Name = "TSMI2_Visualiser"
        '
        'TSMI2_Renommer
        '
        Me.TSMI2_Renommer.Text = "Renommer"
        Me.TSMI2_Renommer.Name = "TSMI2_Renommer"
        '
        'TSMI2_Supprimer
        '
        Me.TSMI2_Supprimer.Text = "Supprimer"
        Me.TSMI2_Supprimer.Name = "TSMI2_Supprimer"
        '
        'TSMI2_Courrier
        '
        Me.TSMI2_Courrier.Text = "Courrier"
        Me.TSMI2_Courrier.Name = "TSMI2_Courrier"
        '
        'ToolStripSeparator1
        '
        '
        'TSMI2_Classer
        '
        Me.TSMI2_Classer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZzToolStripMenuItem})
        Me.TSMI2_Classer.Text = "Classer dans"
        Me.TSMI2_Classer.Name = "TSMI2_Classer"
        '
        'ZzToolStripMenuItem
        '
        Me.ZzToolStripMenuItem.Text = "zz"
        Me.ZzToolStripMenuItem.Name = "ZzToolStripMenuItem"
        '
        'TLP0
        '
        Me.TLP0.ColumnCount = 1
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TLP0.Controls.Add(Me.TableLayoutPanel1_2, 0, 1)
        Me.TLP0.RowCount = 2
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Size = New System.Drawing.Size(800, 500)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 11
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.Controls.Add(Me._SSPanel3_0, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.text1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me._SSPanel3_1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.text2, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me._SSPanel3_2, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.text3, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.text0, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BTfermer, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Bt_suite, 10, 0)
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.TabIndex = 1
        '
        '_SSPanel3_0
        '
        Me._SSPanel3_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_0.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_0.AutoSize = True
        Me._SSPanel3_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_0.Text = "Date"
        Me._SSPanel3_0.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel3_0.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_0.Name = "_SSPanel3_0"
        Me._SSPanel3_0.TabIndex = 2
        '
        'text1
        '
        Me.text1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text1.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.text1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.text1.Name = "text1"
        Me.text1.TabIndex = 3
        '
        '_SSPanel3_1
        '
        Me._SSPanel3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_1.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_1.AutoSize = True
        Me._SSPanel3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_1.Text = "Nom"
        Me._SSPanel3_1.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel3_1.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_1.Name = "_SSPanel3_1"
        Me._SSPanel3_1.TabIndex = 4
        '
        'text2
        '
        Me.text2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text2.Margin = New System.Windows.Forms.Padding(0)
        Me.text2.AutoSize = True
        Me.text2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.text2.Text = ""
        Me.text2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.text2.BackColor = System.Drawing.Color.Transparent
        Me.text2.Name = "text2"
        Me.text2.TabIndex = 5
        '
        '_SSPanel3_2
        '
        Me._SSPanel3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_2.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_2.AutoSize = True
        Me._SSPanel3_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_2.Text = "Prénom"
        Me._SSPanel3_2.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel3_2.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_2.Name = "_SSPanel3_2"
        Me._SSPanel3_2.TabIndex = 6
        '
        'text3
        '
        Me.text3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text3.Margin = New System.Windows.Forms.Padding(0)
        Me.text3.AutoSize = True
        Me.text3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.text3.Text = ""
        Me.text3.BackColor = System.Drawing.Color.Transparent
        Me.text3.Name = "text3"
        Me.text3.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.AutoSize = True
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Text = ""
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.AutoSize = True
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Text = ""
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 9
        '
        'text0
        '
        Me.text0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text0.Margin = New System.Windows.Forms.Padding(0)
        Me.text0.AutoSize = True
        Me.text0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.text0.Text = ""
        Me.text0.Visible = False
        Me.text0.BackColor = System.Drawing.SystemColors.Window
        Me.text0.Name = "text0"
        Me.text0.TabIndex = 10
        '
        'BTfermer
        '
        Me.BTfermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTfermer.UseVisualStyleBackColor = False
        Me.BTfermer.Text = "Fer&mer"
        Me.BTfermer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.TabIndex = 11
        '
        'Bt_suite
        '
        Me.Bt_suite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_suite.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_suite.UseVisualStyleBackColor = False
        Me.Bt_suite.Text = "&Suite"
        Me.Bt_suite.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Bt_suite.Name = "Bt_suite"
        Me.Bt_suite.TabIndex = 12
        '
        'TableLayoutPanel1_2
        '
        Me.TableLayoutPanel1_2.ColumnCount = 3
        Me.TableLayoutPanel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1_2.Controls.Add(Me.TableLayoutPanel1_2_1, 0, 0)
        Me.TableLayoutPanel1_2.Controls.Add(Me.SSPanel1, 1, 0)
        Me.TableLayoutPanel1_2.Controls.Add(Me.TableLayoutPanel1_2_2, 2, 0)
        Me.TableLayoutPanel1_2.RowCount = 1
        Me.TableLayoutPanel1_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_2.Name = "TableLayoutPanel1_2"
        Me.TableLayoutPanel1_2.TabIndex = 13
        '
        'TableLayoutPanel1_2_1
        '
        Me.TableLayoutPanel1_2_1.ColumnCount = 1
        Me.TableLayoutPanel1_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2_1.Controls.Add(Me.TableLayoutPanel1_2_1_1, 0, 0)
        Me.TableLayoutPanel1_2_1.Controls.Add(Me.ListView2, 0, 1)
        Me.TableLayoutPanel1_2_1.Controls.Add(Me.Text5, 0, 2)
        Me.TableLayoutPanel1_2_1.RowCount = 3
        Me.TableLayoutPanel1_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1_2_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_2_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_2_1.Name = "TableLayoutPanel1_2_1"
        Me.TableLayoutPanel1_2_1.TabIndex = 14
        '
        'TableLayoutPanel1_2_1_1
        '
        Me.TableLayoutPanel1_2_1_1.ColumnCount = 3
        Me.TableLayoutPanel1_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1_2_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2_1_1.Controls.Add(Me.Ribbon12_T, 0, 0)
        Me.TableLayoutPanel1_2_1_1.Controls.Add(Me.RibbonAB_T, 1, 0)
        Me.TableLayoutPanel1_2_1_1.Controls.Add(Me.Btconsultype, 2, 0)
        Me.TableLayoutPanel1_2_1_1.RowCount = 1
        Me.TableLayoutPanel1_2_1_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2_1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_2_1_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_2_1_1.Name = "TableLayoutPanel1_2_1_1"
        Me.TableLayoutPanel1_2_1_1.TabIndex = 15
        '
        'Ribbon12_T
        '
        Me.Ribbon12_T.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ribbon12_T.Margin = New System.Windows.Forms.Padding(0)
        Me.Ribbon12_T.UseVisualStyleBackColor = False
        Me.Ribbon12_T.Text = "1-2"
        Me.Ribbon12_T.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Ribbon12_T.Name = "Ribbon12_T"
        Me.Ribbon12_T.TabIndex = 16
        '
        'RibbonAB_T
        '
        Me.RibbonAB_T.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonAB_T.Margin = New System.Windows.Forms.Padding(0)
        Me.RibbonAB_T.UseVisualStyleBackColor = False
        Me.RibbonAB_T.Text = "A-Z"
        Me.RibbonAB_T.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RibbonAB_T.Name = "RibbonAB_T"
        Me.RibbonAB_T.TabIndex = 17
        '
        'Btconsultype
        '
        Me.Btconsultype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btconsultype.Margin = New System.Windows.Forms.Padding(0)
        Me.Btconsultype.UseVisualStyleBackColor = False
        Me.Btconsultype.Text = "Dossiers"
        Me.Btconsultype.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Btconsultype.Name = "Btconsultype"
        Me.Btconsultype.TabIndex = 18
        '
        'ListView2
        '
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView2.AllowDrop = True
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView2.HideSelection = False
        Me.ListView2.MultiSelect = False
        Me.ListView2.SmallImageList = Me.ImageListType
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView2.Name = "ListView2"
        Me.ListView2.TabIndex = 19
        '
        'Text5
        '
        Me.Text5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text5.Margin = New System.Windows.Forms.Padding(0)
        Me.Text5.Visible = False
        Me.Text5.Name = "Text5"
        Me.Text5.TabIndex = 20
        '
        'SSPanel1
        '
        Me.SSPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.SSPanel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.SSPanel1.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.TabIndex = 21
        '
        'TableLayoutPanel1_2_2
        '
        Me.TableLayoutPanel1_2_2.ColumnCount = 1
        Me.TableLayoutPanel1_2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2_2.Controls.Add(Me.TableLayoutPanel1_2_2_1, 0, 0)
        Me.TableLayoutPanel1_2_2.Controls.Add(Me.TableLayoutPanel1_2_2_2, 0, 1)
        Me.TableLayoutPanel1_2_2.Controls.Add(Me.ListView1, 0, 2)
        Me.TableLayoutPanel1_2_2.RowCount = 3
        Me.TableLayoutPanel1_2_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1_2_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1_2_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_2_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_2_2.Name = "TableLayoutPanel1_2_2"
        Me.TableLayoutPanel1_2_2.TabIndex = 22
        '
        'TableLayoutPanel1_2_2_1
        '
        Me.TableLayoutPanel1_2_2_1.ColumnCount = 8
        Me.TableLayoutPanel1_2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel1_2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel1_2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel1_2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel1_2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel1_2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel1_2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1_2_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1_2_2_1.Controls.Add(Me.Btimporter, 0, 0)
        Me.TableLayoutPanel1_2_2_1.Controls.Add(Me.Btscan, 1, 0)
        Me.TableLayoutPanel1_2_2_1.Controls.Add(Me.btsaisie, 2, 0)
        Me.TableLayoutPanel1_2_2_1.Controls.Add(Me.BTVisualiser, 3, 0)
        Me.TableLayoutPanel1_2_2_1.Controls.Add(Me.BTsupprimer, 4, 0)
        Me.TableLayoutPanel1_2_2_1.Controls.Add(Me.Btactualiser, 5, 0)
        Me.TableLayoutPanel1_2_2_1.Controls.Add(Me.Button1, 6, 0)
        Me.TableLayoutPanel1_2_2_1.Controls.Add(Me.Command1, 7, 0)
        Me.TableLayoutPanel1_2_2_1.RowCount = 1
        Me.TableLayoutPanel1_2_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2_2_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_2_2_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_2_2_1.Name = "TableLayoutPanel1_2_2_1"
        Me.TableLayoutPanel1_2_2_1.TabIndex = 23
        '
        'Btimporter
        '
        Me.Btimporter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btimporter.Margin = New System.Windows.Forms.Padding(0)
        Me.Btimporter.UseVisualStyleBackColor = False
        Me.Btimporter.Text = "&Importer"
        Me.Btimporter.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Btimporter.Name = "Btimporter"
        Me.Btimporter.TabIndex = 24
        '
        'Btscan
        '
        Me.Btscan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btscan.Margin = New System.Windows.Forms.Padding(0)
        Me.Btscan.UseVisualStyleBackColor = False
        Me.Btscan.Text = "S&canner"
        Me.Btscan.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Btscan.Name = "Btscan"
        Me.Btscan.TabIndex = 25
        '
        'btsaisie
        '
        Me.btsaisie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btsaisie.Margin = New System.Windows.Forms.Padding(0)
        Me.btsaisie.UseVisualStyleBackColor = False
        Me.btsaisie.Text = "Sai&sir"
        Me.btsaisie.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btsaisie.Name = "btsaisie"
        Me.btsaisie.TabIndex = 26
        '
        'BTVisualiser
        '
        Me.BTVisualiser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTVisualiser.Margin = New System.Windows.Forms.Padding(0)
        Me.BTVisualiser.UseVisualStyleBackColor = False
        Me.BTVisualiser.Text = "&Visualiser"
        Me.BTVisualiser.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTVisualiser.Name = "BTVisualiser"
        Me.BTVisualiser.TabIndex = 27
        '
        'BTsupprimer
        '
        Me.BTsupprimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTsupprimer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTsupprimer.UseVisualStyleBackColor = False
        Me.BTsupprimer.Text = "Su&pprimer"
        Me.BTsupprimer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTsupprimer.Name = "BTsupprimer"
        Me.BTsupprimer.TabIndex = 28
        '
        'Btactualiser
        '
        Me.Btactualiser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btactualiser.Margin = New System.Windows.Forms.Padding(0)
        Me.Btactualiser.UseVisualStyleBackColor = False
        Me.Btactualiser.Text = "&Actualiser"
        Me.Btactualiser.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Btactualiser.Name = "Btactualiser"
        Me.Btactualiser.TabIndex = 29
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.ImageList = Me.ImageList3
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 30
        '
        'Command1
        '
        Me.Command1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command1.Margin = New System.Windows.Forms.Padding(0)
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Text = "..."
        Me.Command1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Command1.Name = "Command1"
        Me.Command1.TabIndex = 31
        '
        'TableLayoutPanel1_2_2_2
        '
        Me.TableLayoutPanel1_2_2_2.ColumnCount = 4
        Me.TableLayoutPanel1_2_2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2_2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1_2_2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1_2_2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1_2_2_2.Controls.Add(Me.Text4, 0, 0)
        Me.TableLayoutPanel1_2_2_2.Controls.Add(Me.Command3D3, 1, 0)
        Me.TableLayoutPanel1_2_2_2.Controls.Add(Me.Ribbon12, 2, 0)
        Me.TableLayoutPanel1_2_2_2.Controls.Add(Me.RibbonAB, 3, 0)
        Me.TableLayoutPanel1_2_2_2.RowCount = 1
        Me.TableLayoutPanel1_2_2_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2_2_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_2_2_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_2_2_2.Name = "TableLayoutPanel1_2_2_2"
        Me.TableLayoutPanel1_2_2_2.TabIndex = 32
        '
        'Text4
        '
        Me.Text4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text4.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Text4.Name = "Text4"
        Me.Text4.TabIndex = 33
        '
        'Command3D3
        '
        Me.Command3D3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3D3.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3D3.UseVisualStyleBackColor = False
        Me.Command3D3.Text = "x"
        Me.Command3D3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Command3D3.Name = "Command3D3"
        Me.Command3D3.TabIndex = 34
        '
        'Ribbon12
        '
        Me.Ribbon12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ribbon12.Margin = New System.Windows.Forms.Padding(0)
        Me.Ribbon12.UseVisualStyleBackColor = False
        Me.Ribbon12.Text = "1-2"
        Me.Ribbon12.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Ribbon12.Name = "Ribbon12"
        Me.Ribbon12.TabIndex = 35
        '
        'RibbonAB
        '
        Me.RibbonAB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonAB.Margin = New System.Windows.Forms.Padding(0)
        Me.RibbonAB.UseVisualStyleBackColor = False
        Me.RibbonAB.Text = "A-Z"
        Me.RibbonAB.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RibbonAB.Name = "RibbonAB"
        Me.RibbonAB.TabIndex = 36
        '
        'ListView1
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView1.AllowDrop = True
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.LargeImageList = Me.ImageList2
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ListView1.Name = "ListView1"
        Me.ListView1.TabIndex = 37
        '
        'ListView3
        '
        Me.ListView3.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView3.Location = New System.Drawing.Point(500, 60)
        Me.ListView3.Size = New System.Drawing.Size(150, 110)
        Me.ListView3.SmallImageList = Me.ImageList3
        Me.ListView3.View = System.Windows.Forms.View.List
        Me.ListView3.Visible = False
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.TabIndex = 38
        '
        'Shape1
        '
        Me.Shape1.Margin = New System.Windows.Forms.Padding(0)
        Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape1.Location = New System.Drawing.Point(0, 0)
        Me.Shape1.Size = New System.Drawing.Size(10, 10)
        Me.Shape1.Visible = False
        Me.Shape1.Name = "Shape1"
        Me.Shape1.TabIndex = 39
        '
        'Form6cor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.ListView3)
        Me.Controls.Add(Me.Shape1)
        Me.Controls.Add(Me.TLP0)
        Me.KeyPreview = True
        Me.Name = "Form6cor"
        Me.Text = "Correspondance"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1_2.ResumeLayout(False)
        Me.TableLayoutPanel1_2.PerformLayout()
        Me.TableLayoutPanel1_2_1.ResumeLayout(False)
        Me.TableLayoutPanel1_2_1.PerformLayout()
        Me.TableLayoutPanel1_2_1_1.ResumeLayout(False)
        Me.TableLayoutPanel1_2_1_1.PerformLayout()
        Me.SSPanel1.ResumeLayout(False)
        Me.SSPanel1.PerformLayout()
        Me.TableLayoutPanel1_2_2.ResumeLayout(False)
        Me.TableLayoutPanel1_2_2.PerformLayout()
        Me.TableLayoutPanel1_2_2_1.ResumeLayout(False)
        Me.TableLayoutPanel1_2_2_1.PerformLayout()
        Me.TableLayoutPanel1_2_2_2.ResumeLayout(False)
        Me.TableLayoutPanel1_2_2_2.PerformLayout()
        Me.Shape1.ResumeLayout(False)
        Me.Shape1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
