Partial Friend Class Form7cou
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImagesListeCourrier = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_Nouveau = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Modifier = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Renommer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Supprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI2_Importer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2_Visualiser = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2_Dupliquer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2_Renommer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI2_Supprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TypeToolStripMenuItem = New System.Windows.Forms.ToolStripComboBox()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.BTdestinataire = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_titre = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Gauche = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Boutons_anciens = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Boutons_Types = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Droite = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Liste_desti = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Infos_patient = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Formules = New System.Windows.Forms.TableLayoutPanel()
        Me.Line6 = New System.Windows.Forms.Panel()
        Me.Line1 = New System.Windows.Forms.Panel()
        Me.Line5 = New System.Windows.Forms.Panel()
        Me.icone_cou = New System.Windows.Forms.PictureBox()
        Me.icone_cro = New System.Windows.Forms.PictureBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.nom = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.prenom = New System.Windows.Forms.Label()
        Me.text0 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me.ladate = New System.Windows.Forms.DateTimePicker()
        Me.BTenvoyer = New System.Windows.Forms.Button()
        Me.Btdirectprint = New System.Windows.Forms.Button()
        Me.BTfermer = New System.Windows.Forms.Button()
        Me.Bt_suite = New System.Windows.Forms.Button()
        Me.Combocourrier = New System.Windows.Forms.ListView()
        Me.Line2 = New System.Windows.Forms.Panel()
        Me.Combotextcourrier = New System.Windows.Forms.ComboBox()
        Me.Comboinfos = New System.Windows.Forms.ComboBox()
        Me.Grid2 = New System.Windows.Forms.ListView()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Command3D3 = New System.Windows.Forms.Button()
        Me.Ribbon12 = New System.Windows.Forms.Button()
        Me.RibbonAB = New System.Windows.Forms.Button()
        Me.BTvisuancien = New System.Windows.Forms.Button()
        Me.BTsupprimer = New System.Windows.Forms.Button()
        Me.btsupcourt = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SSCommand5 = New System.Windows.Forms.Button()
        Me.Bt_flash = New System.Windows.Forms.Button()
        Me.combomedtrait = New System.Windows.Forms.ListView()
        Me.Line3 = New System.Windows.Forms.Panel()
        Me.Line4 = New System.Windows.Forms.Panel()
        Me._BTdestinataire_0 = New System.Windows.Forms.Button()
        Me._BTdestinataire_1 = New System.Windows.Forms.Button()
        Me._BTdestinataire_2 = New System.Windows.Forms.Button()
        Me._BTdestinataire_3 = New System.Windows.Forms.Button()
        Me._BTdestinataire_4 = New System.Windows.Forms.Button()
        Me._BTdestinataire_5 = New System.Windows.Forms.Button()
        Me.Panel3D4 = New System.Windows.Forms.Button()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.SSCommand1 = New System.Windows.Forms.Button()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._SSPanel1_1 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me._SSPanel1_2 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me._SSPanel1_3 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me._SSPanel1_4 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me._SSPanel1_5 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me._SSPanel1_6 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me._SSPanel1_7 = New System.Windows.Forms.Label()
        Me.text8 = New System.Windows.Forms.ComboBox()
        Me._SSPanel1_8 = New System.Windows.Forms.Label()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me._SSPanel1_9 = New System.Windows.Forms.Label()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me._SSPanel1_10 = New System.Windows.Forms.Label()
        Me.TextBox_mail = New System.Windows.Forms.TextBox()
        Me._SSPanel1_11 = New System.Windows.Forms.Label()
        Me.TextBox_RPPS = New System.Windows.Forms.TextBox()
        Me._SSPanel1_12 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Panelinfos = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.SSCommand9 = New System.Windows.Forms.Button()
        Me.SSCommand8 = New System.Windows.Forms.Button()
        Me.SSCommand7 = New System.Windows.Forms.Button()
        Me.SSCommand6 = New System.Windows.Forms.Button()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.text_renommer = New System.Windows.Forms.TextBox()
        Me.PictureRisize = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TLP0.SuspendLayout()
        Me.TLP_titre.SuspendLayout()
        Me.TLP_Gauche.SuspendLayout()
        Me.TLP_Boutons_anciens.SuspendLayout()
        Me.TLP_Boutons_Types.SuspendLayout()
        Me.TLP_Droite.SuspendLayout()
        Me.TLP_Liste_desti.SuspendLayout()
        Me.TLP_Infos_patient.SuspendLayout()
        Me.TLP_Formules.SuspendLayout()
        Me.Line6.SuspendLayout()
        Me.Line1.SuspendLayout()
        Me.Line5.SuspendLayout()
        Me.Line2.SuspendLayout()
        Me.Line3.SuspendLayout()
        Me.Line4.SuspendLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTdestinataire, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList3
        '
        Me.ImageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList3.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImagesListeCourrier
        '
        Me.ImagesListeCourrier.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImagesListeCourrier.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImagesListeCourrier.TransparentColor = System.Drawing.Color.Transparent
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Nouveau, Me.TSMI_Modifier, Me.TSMI_Renommer, Me.TSMI_Supprimer})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'TSMI_Nouveau
        '
        Me.TSMI_Nouveau.Text = "Nouveau"
        Me.TSMI_Nouveau.Name = "TSMI_Nouveau"
        '
        'TSMI_Modifier
        '
        Me.TSMI_Modifier.Text = "Modifier"
        Me.TSMI_Modifier.Name = "TSMI_Modifier"
        '
        'TSMI_Renommer
        '
        Me.TSMI_Renommer.Text = "Renommer"
        Me.TSMI_Renommer.Name = "TSMI_Renommer"
        '
        'TSMI_Supprimer
        '
        Me.TSMI_Supprimer.Text = "Supprimer"
        Me.TSMI_Supprimer.Name = "TSMI_Supprimer"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI2_Importer, Me.TSMI2_Visualiser, Me.TSMI2_Dupliquer, Me.TSMI2_Renommer, Me.TSMI2_Supprimer, Me.TypeToolStripMenuItem})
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
        'TSMI2_Dupliquer
        '
        Me.TSMI2_Dupliquer.Text = "Dupliquer"
        Me.TSMI2_Dupliquer.Name = "TSMI2_Dupliquer"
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
        'TypeToolStripMenuItem
        '
        Me.TypeToolStripMenuItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeToolStripMenuItem.Name = "TypeToolStripMenuItem"
        '
        'TLP0
        '
        Me.TLP0.ColumnCount = 3
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TLP0.Controls.Add(Me.TLP_titre, 0, 0)
        Me.TLP0.SetColumnSpan(Me.TLP_titre, 3)
        Me.TLP0.Controls.Add(Me.Line1, 0, 1)
        Me.TLP0.SetColumnSpan(Me.Line1, 3)
        Me.TLP0.Controls.Add(Me.TLP_Gauche, 0, 2)
        Me.TLP0.Controls.Add(Me.Line5, 1, 2)
        Me.TLP0.Controls.Add(Me.TLP_Droite, 2, 2)
        Me.TLP0.RowCount = 3
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Size = New System.Drawing.Size(900, 560)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.TabIndex = 2
        '
        'TLP_titre
        '
        Me.TLP_titre.ColumnCount = 13
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TLP_titre.Controls.Add(Me.icone_cou, 0, 0)
        Me.TLP_titre.Controls.Add(Me.icone_cro, 1, 0)
        Me.TLP_titre.Controls.Add(Me._Label1_0, 2, 0)
        Me.TLP_titre.Controls.Add(Me.nom, 3, 0)
        Me.TLP_titre.Controls.Add(Me._Label1_1, 4, 0)
        Me.TLP_titre.Controls.Add(Me.prenom, 5, 0)
        Me.TLP_titre.Controls.Add(Me.text0, 6, 0)
        Me.TLP_titre.Controls.Add(Me._Label1_3, 7, 0)
        Me.TLP_titre.Controls.Add(Me.ladate, 8, 0)
        Me.TLP_titre.Controls.Add(Me.BTenvoyer, 9, 0)
        Me.TLP_titre.Controls.Add(Me.Btdirectprint, 10, 0)
        Me.TLP_titre.Controls.Add(Me.BTfermer, 11, 0)
        Me.TLP_titre.Controls.Add(Me.Bt_suite, 12, 0)
        Me.TLP_titre.RowCount = 1
        Me.TLP_titre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_titre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_titre.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_titre.Name = "TLP_titre"
        Me.TLP_titre.TabIndex = 3
        '
        'TLP_Gauche
        '
        Me.TLP_Gauche.ColumnCount = 1
        Me.TLP_Gauche.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Gauche.Controls.Add(Me.TLP_Boutons_anciens, 0, 0)
        Me.TLP_Gauche.Controls.Add(Me.Combocourrier, 0, 1)
        Me.TLP_Gauche.Controls.Add(Me.Line2, 0, 2)
        Me.TLP_Gauche.Controls.Add(Me.TLP_Boutons_Types, 0, 3)
        Me.TLP_Gauche.Controls.Add(Me.Combotextcourrier, 0, 4)
        Me.TLP_Gauche.Controls.Add(Me.Comboinfos, 0, 5)
        Me.TLP_Gauche.Controls.Add(Me.Grid2, 0, 6)
        Me.TLP_Gauche.RowCount = 7
        Me.TLP_Gauche.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP_Gauche.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TLP_Gauche.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TLP_Gauche.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP_Gauche.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP_Gauche.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP_Gauche.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TLP_Gauche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Gauche.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Gauche.Name = "TLP_Gauche"
        Me.TLP_Gauche.TabIndex = 4
        '
        'TLP_Boutons_anciens
        '
        Me.TLP_Boutons_anciens.ColumnCount = 7
        Me.TLP_Boutons_anciens.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Boutons_anciens.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP_Boutons_anciens.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP_Boutons_anciens.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP_Boutons_anciens.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TLP_Boutons_anciens.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TLP_Boutons_anciens.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP_Boutons_anciens.Controls.Add(Me.Text1, 0, 0)
        Me.TLP_Boutons_anciens.Controls.Add(Me.Command3D3, 1, 0)
        Me.TLP_Boutons_anciens.Controls.Add(Me.Ribbon12, 2, 0)
        Me.TLP_Boutons_anciens.Controls.Add(Me.RibbonAB, 3, 0)
        Me.TLP_Boutons_anciens.Controls.Add(Me.BTvisuancien, 4, 0)
        Me.TLP_Boutons_anciens.Controls.Add(Me.BTsupprimer, 5, 0)
        Me.TLP_Boutons_anciens.Controls.Add(Me.btsupcourt, 6, 0)
        Me.TLP_Boutons_anciens.RowCount = 1
        Me.TLP_Boutons_anciens.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Boutons_anciens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Boutons_anciens.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Boutons_anciens.Name = "TLP_Boutons_anciens"
        Me.TLP_Boutons_anciens.TabIndex = 5
        '
        'TLP_Boutons_Types
        '
        Me.TLP_Boutons_Types.ColumnCount = 5
        Me.TLP_Boutons_Types.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP_Boutons_Types.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP_Boutons_Types.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP_Boutons_Types.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP_Boutons_Types.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP_Boutons_Types.Controls.Add(Me.Button1, 0, 0)
        Me.TLP_Boutons_Types.Controls.Add(Me.Button2, 1, 0)
        Me.TLP_Boutons_Types.Controls.Add(Me.Button3, 2, 0)
        Me.TLP_Boutons_Types.Controls.Add(Me.SSCommand5, 3, 0)
        Me.TLP_Boutons_Types.Controls.Add(Me.Bt_flash, 4, 0)
        Me.TLP_Boutons_Types.RowCount = 1
        Me.TLP_Boutons_Types.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Boutons_Types.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Boutons_Types.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Boutons_Types.Name = "TLP_Boutons_Types"
        Me.TLP_Boutons_Types.TabIndex = 6
        '
        'TLP_Droite
        '
        Me.TLP_Droite.ColumnCount = 1
        Me.TLP_Droite.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Droite.Controls.Add(Me.TLP_Liste_desti, 0, 0)
        Me.TLP_Droite.Controls.Add(Me.TLP_Infos_patient, 0, 1)
        Me.TLP_Droite.Controls.Add(Me.combomedtrait, 0, 2)
        Me.TLP_Droite.Controls.Add(Me.Line3, 0, 3)
        Me.TLP_Droite.Controls.Add(Me.TLP_Formules, 0, 4)
        Me.TLP_Droite.Controls.Add(Me.Line4, 0, 5)
        Me.TLP_Droite.Controls.Add(Me.Line6, 0, 6)
        Me.TLP_Droite.RowCount = 7
        Me.TLP_Droite.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP_Droite.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP_Droite.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Droite.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TLP_Droite.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Droite.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TLP_Droite.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TLP_Droite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Droite.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Droite.Name = "TLP_Droite"
        Me.TLP_Droite.TabIndex = 7
        '
        'TLP_Liste_desti
        '
        Me.TLP_Liste_desti.ColumnCount = 7
        Me.TLP_Liste_desti.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TLP_Liste_desti.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TLP_Liste_desti.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TLP_Liste_desti.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TLP_Liste_desti.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TLP_Liste_desti.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TLP_Liste_desti.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP_Liste_desti.Controls.Add(Me._BTdestinataire_0, 0, 0)
        Me.TLP_Liste_desti.Controls.Add(Me._BTdestinataire_1, 1, 0)
        Me.TLP_Liste_desti.Controls.Add(Me._BTdestinataire_2, 2, 0)
        Me.TLP_Liste_desti.Controls.Add(Me._BTdestinataire_3, 3, 0)
        Me.TLP_Liste_desti.Controls.Add(Me._BTdestinataire_4, 4, 0)
        Me.TLP_Liste_desti.Controls.Add(Me._BTdestinataire_5, 5, 0)
        Me.TLP_Liste_desti.Controls.Add(Me.Panel3D4, 6, 0)
        Me.TLP_Liste_desti.RowCount = 1
        Me.TLP_Liste_desti.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Liste_desti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Liste_desti.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Liste_desti.Name = "TLP_Liste_desti"
        Me.TLP_Liste_desti.TabIndex = 8
        '
        'TLP_Infos_patient
        '
        Me.TLP_Infos_patient.ColumnCount = 4
        Me.TLP_Infos_patient.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Infos_patient.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP_Infos_patient.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_Infos_patient.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_Infos_patient.Controls.Add(Me.Text3, 0, 0)
        Me.TLP_Infos_patient.Controls.Add(Me.SSCommand1, 1, 0)
        Me.TLP_Infos_patient.Controls.Add(Me._Label1_4, 2, 0)
        Me.TLP_Infos_patient.Controls.Add(Me._Label1_5, 3, 0)
        Me.TLP_Infos_patient.RowCount = 1
        Me.TLP_Infos_patient.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Infos_patient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Infos_patient.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Infos_patient.Name = "TLP_Infos_patient"
        Me.TLP_Infos_patient.TabIndex = 9
        '
        'TLP_Formules
        '
        Me.TLP_Formules.ColumnCount = 4
        Me.TLP_Formules.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TLP_Formules.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Formules.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TLP_Formules.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_1, 0, 0)
        Me.TLP_Formules.Controls.Add(Me.Combo2, 1, 0)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_2, 2, 0)
        Me.TLP_Formules.Controls.Add(Me.Combo1, 3, 0)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_3, 0, 1)
        Me.TLP_Formules.Controls.Add(Me.Text4, 1, 1)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_4, 2, 1)
        Me.TLP_Formules.Controls.Add(Me.Text5, 3, 1)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_5, 0, 2)
        Me.TLP_Formules.Controls.Add(Me.Text6, 1, 2)
        Me.TLP_Formules.SetColumnSpan(Me.Text6, 3)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_6, 0, 3)
        Me.TLP_Formules.Controls.Add(Me.Text7, 1, 3)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_7, 2, 3)
        Me.TLP_Formules.Controls.Add(Me.text8, 3, 3)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_8, 0, 4)
        Me.TLP_Formules.Controls.Add(Me.Text10, 1, 4)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_9, 2, 4)
        Me.TLP_Formules.Controls.Add(Me.Text9, 3, 4)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_10, 0, 5)
        Me.TLP_Formules.Controls.Add(Me.TextBox_mail, 1, 5)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_11, 2, 5)
        Me.TLP_Formules.Controls.Add(Me.TextBox_RPPS, 3, 5)
        Me.TLP_Formules.Controls.Add(Me._SSPanel1_12, 0, 6)
        Me.TLP_Formules.Controls.Add(Me.Text2, 1, 6)
        Me.TLP_Formules.SetColumnSpan(Me.Text2, 3)
        Me.TLP_Formules.Controls.Add(Me.Panelinfos, 0, 7)
        Me.TLP_Formules.Controls.Add(Me.Command1, 1, 7)
        Me.TLP_Formules.Controls.Add(Me.Command2, 2, 7)
        Me.TLP_Formules.Controls.Add(Me.Command3, 3, 7)
        Me.TLP_Formules.RowCount = 8
        Me.TLP_Formules.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Formules.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Formules.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Formules.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Formules.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Formules.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Formules.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Formules.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP_Formules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Formules.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Formules.Name = "TLP_Formules"
        Me.TLP_Formules.TabIndex = 10
        '
        'Line6
        '
        Me.Line6.Controls.Add(Me.SSCommand9)
        Me.Line6.Controls.Add(Me.SSCommand8)
        Me.Line6.Controls.Add(Me.SSCommand7)
        Me.Line6.Controls.Add(Me.SSCommand6)
        Me.Line6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line6.Margin = New System.Windows.Forms.Padding(0)
        Me.Line6.BackColor = System.Drawing.Color.Transparent
        Me.Line6.Name = "Line6"
        Me.Line6.TabIndex = 11
        '
        'Line1
        '
        Me.Line1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line1.Margin = New System.Windows.Forms.Padding(0)
        Me.Line1.BackColor = System.Drawing.Color.Gray
        Me.Line1.Name = "Line1"
        Me.Line1.TabIndex = 12
        '
        'Line5
        '
        Me.Line5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line5.Margin = New System.Windows.Forms.Padding(0)
        Me.Line5.BackColor = System.Drawing.Color.Gray
        Me.Line5.Name = "Line5"
        Me.Line5.TabIndex = 13
        '
        'icone_cou
        '
        Me.icone_cou.Dock = System.Windows.Forms.DockStyle.Fill
        Me.icone_cou.Margin = New System.Windows.Forms.Padding(0)
        Me.icone_cou.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.icone_cou.Name = "icone_cou"
        Me.icone_cou.TabIndex = 14
        '
        'icone_cro
        '
        Me.icone_cro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.icone_cro.Margin = New System.Windows.Forms.Padding(0)
        Me.icone_cro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.icone_cro.Visible = False
        Me.icone_cro.Name = "icone_cro"
        Me.icone_cro.TabIndex = 15
        '
        '_Label1_0
        '
        Me._Label1_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Label1_0.AutoSize = True
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label1_0.Text = "Patient :"
        Me._Label1_0.ForeColor = System.Drawing.Color.Navy
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.TabIndex = 16
        '
        'nom
        '
        Me.nom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nom.Margin = New System.Windows.Forms.Padding(0)
        Me.nom.AutoSize = True
        Me.nom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.nom.Text = ""
        Me.nom.BackColor = System.Drawing.Color.Transparent
        Me.nom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nom.Name = "nom"
        Me.nom.TabIndex = 17
        '
        '_Label1_1
        '
        Me._Label1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Label1_1.AutoSize = True
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label1_1.Text = ""
        Me._Label1_1.ForeColor = System.Drawing.Color.Navy
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.TabIndex = 18
        '
        'prenom
        '
        Me.prenom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.prenom.Margin = New System.Windows.Forms.Padding(0)
        Me.prenom.AutoSize = True
        Me.prenom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.prenom.Text = ""
        Me.prenom.BackColor = System.Drawing.Color.Transparent
        Me.prenom.Name = "prenom"
        Me.prenom.TabIndex = 19
        '
        'text0
        '
        Me.text0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text0.Margin = New System.Windows.Forms.Padding(0)
        Me.text0.AutoSize = True
        Me.text0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.text0.Text = ""
        Me.text0.BackColor = System.Drawing.Color.Transparent
        Me.text0.Name = "text0"
        Me.text0.TabIndex = 20
        '
        '_Label1_3
        '
        Me._Label1_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_3.Margin = New System.Windows.Forms.Padding(0)
        Me._Label1_3.AutoSize = True
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label1_3.Text = "Date"
        Me._Label1_3.ForeColor = System.Drawing.Color.Navy
        Me._Label1_3.BackColor = System.Drawing.Color.Transparent
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.TabIndex = 21
        '
        'ladate
        '
        Me.ladate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ladate.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.ladate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.ladate.Name = "ladate"
        Me.ladate.TabIndex = 22
        '
        'BTenvoyer
        '
        Me.BTenvoyer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTenvoyer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTenvoyer.UseVisualStyleBackColor = False
        Me.BTenvoyer.Text = "&Envoyer"
        Me.BTenvoyer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTenvoyer.Name = "BTenvoyer"
        Me.BTenvoyer.TabIndex = 23
        '
        'Btdirectprint
        '
        Me.Btdirectprint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btdirectprint.Margin = New System.Windows.Forms.Padding(0)
        Me.Btdirectprint.UseVisualStyleBackColor = False
        Me.Btdirectprint.Text = "I"
        Me.Btdirectprint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Btdirectprint.Name = "Btdirectprint"
        Me.Btdirectprint.TabIndex = 24
        '
        'BTfermer
        '
        Me.BTfermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTfermer.UseVisualStyleBackColor = False
        Me.BTfermer.Text = "Fer&mer"
        Me.BTfermer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.TabIndex = 25
        '
        'Bt_suite
        '
        Me.Bt_suite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_suite.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_suite.UseVisualStyleBackColor = False
        Me.Bt_suite.Text = "&Suite"
        Me.Bt_suite.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Bt_suite.Name = "Bt_suite"
        Me.Bt_suite.TabIndex = 26
        '
        'Combocourrier
        '
        Me.Combocourrier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combocourrier.Margin = New System.Windows.Forms.Padding(0)
        Me.Combocourrier.FullRowSelect = True
        Me.Combocourrier.HideSelection = False
        Me.Combocourrier.View = System.Windows.Forms.View.Details
        Me.Combocourrier.SmallImageList = Me.ImagesListeCourrier
        Me.Combocourrier.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Combocourrier.MultiSelect = False
        Me.Combocourrier.Name = "Combocourrier"
        Me.Combocourrier.TabIndex = 27
        '
        'Line2
        '
        Me.Line2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line2.Margin = New System.Windows.Forms.Padding(0)
        Me.Line2.BackColor = System.Drawing.Color.Gray
        Me.Line2.Name = "Line2"
        Me.Line2.TabIndex = 28
        '
        'Combotextcourrier
        '
        Me.Combotextcourrier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combotextcourrier.Margin = New System.Windows.Forms.Padding(0)
        Me.Combotextcourrier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combotextcourrier.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Combotextcourrier.Name = "Combotextcourrier"
        Me.Combotextcourrier.TabIndex = 29
        '
        'Comboinfos
        '
        Me.Comboinfos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Comboinfos.Margin = New System.Windows.Forms.Padding(0)
        Me.Comboinfos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboinfos.Name = "Comboinfos"
        Me.Comboinfos.TabIndex = 30
        '
        'Grid2
        '
        Me.Grid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid2.Margin = New System.Windows.Forms.Padding(0)
        Me.Grid2.FullRowSelect = True
        Me.Grid2.HideSelection = False
        Me.Grid2.View = System.Windows.Forms.View.Details
        Me.Grid2.Visible = False
        Me.Grid2.Name = "Grid2"
        Me.Grid2.TabIndex = 31
        '
        'Text1
        '
        Me.Text1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Text1.Name = "Text1"
        Me.Text1.TabIndex = 32
        '
        'Command3D3
        '
        Me.Command3D3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3D3.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3D3.UseVisualStyleBackColor = False
        Me.Command3D3.Text = "x"
        Me.Command3D3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Command3D3.Name = "Command3D3"
        Me.Command3D3.TabIndex = 33
        '
        'Ribbon12
        '
        Me.Ribbon12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ribbon12.Margin = New System.Windows.Forms.Padding(0)
        Me.Ribbon12.UseVisualStyleBackColor = False
        Me.Ribbon12.Text = "1-2"
        Me.Ribbon12.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Ribbon12.Name = "Ribbon12"
        Me.Ribbon12.TabIndex = 34
        '
        'RibbonAB
        '
        Me.RibbonAB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonAB.Margin = New System.Windows.Forms.Padding(0)
        Me.RibbonAB.UseVisualStyleBackColor = False
        Me.RibbonAB.Text = "A-Z"
        Me.RibbonAB.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RibbonAB.Name = "RibbonAB"
        Me.RibbonAB.TabIndex = 35
        '
        'BTvisuancien
        '
        Me.BTvisuancien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTvisuancien.Margin = New System.Windows.Forms.Padding(0)
        Me.BTvisuancien.UseVisualStyleBackColor = False
        Me.BTvisuancien.Text = "&Visualiser"
        Me.BTvisuancien.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTvisuancien.Name = "BTvisuancien"
        Me.BTvisuancien.TabIndex = 36
        '
        'BTsupprimer
        '
        Me.BTsupprimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTsupprimer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTsupprimer.UseVisualStyleBackColor = False
        Me.BTsupprimer.Text = "Su&pprimer"
        Me.BTsupprimer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTsupprimer.Name = "BTsupprimer"
        Me.BTsupprimer.TabIndex = 37
        '
        'btsupcourt
        '
        Me.btsupcourt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btsupcourt.Margin = New System.Windows.Forms.Padding(0)
        Me.btsupcourt.UseVisualStyleBackColor = False
        Me.btsupcourt.Text = "X"
        Me.btsupcourt.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btsupcourt.Name = "btsupcourt"
        Me.btsupcourt.TabIndex = 38
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Text = "Modèles"
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 39
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Margin = New System.Windows.Forms.Padding(0)
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Text = "Paragraphes"
        Me.Button2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 40
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Margin = New System.Windows.Forms.Padding(0)
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Text = "Informations"
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 41
        '
        'SSCommand5
        '
        Me.SSCommand5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand5.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand5.UseVisualStyleBackColor = False
        Me.SSCommand5.Text = "&Nouveau courrier"
        Me.SSCommand5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SSCommand5.Name = "SSCommand5"
        Me.SSCommand5.TabIndex = 42
        '
        'Bt_flash
        '
        Me.Bt_flash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_flash.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_flash.UseVisualStyleBackColor = False
        Me.Bt_flash.Text = "F"
        Me.Bt_flash.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Bt_flash.Name = "Bt_flash"
        Me.Bt_flash.TabIndex = 43
        '
        'combomedtrait
        '
        Me.combomedtrait.Dock = System.Windows.Forms.DockStyle.Fill
        Me.combomedtrait.Margin = New System.Windows.Forms.Padding(0)
        Me.combomedtrait.FullRowSelect = True
        Me.combomedtrait.HideSelection = False
        Me.combomedtrait.View = System.Windows.Forms.View.Details
        Me.combomedtrait.SmallImageList = Me.ImageList1
        Me.combomedtrait.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.combomedtrait.MultiSelect = True
        Me.combomedtrait.Name = "combomedtrait"
        Me.combomedtrait.TabIndex = 44
        '
        'Line3
        '
        Me.Line3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line3.Margin = New System.Windows.Forms.Padding(0)
        Me.Line3.BackColor = System.Drawing.Color.Gray
        Me.Line3.Name = "Line3"
        Me.Line3.TabIndex = 45
        '
        'Line4
        '
        Me.Line4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line4.Margin = New System.Windows.Forms.Padding(0)
        Me.Line4.BackColor = System.Drawing.Color.Gray
        Me.Line4.Name = "Line4"
        Me.Line4.TabIndex = 46
        '
        '_BTdestinataire_0
        '
        Me._BTdestinataire_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BTdestinataire_0.Margin = New System.Windows.Forms.Padding(0)
        Me._BTdestinataire_0.UseVisualStyleBackColor = False
        Me._BTdestinataire_0.Text = "Confrères"
        Me._BTdestinataire_0.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me._BTdestinataire_0.Name = "_BTdestinataire_0"
        Me._BTdestinataire_0.TabIndex = 47
        '
        '_BTdestinataire_1
        '
        Me._BTdestinataire_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BTdestinataire_1.Margin = New System.Windows.Forms.Padding(0)
        Me._BTdestinataire_1.UseVisualStyleBackColor = False
        Me._BTdestinataire_1.Text = "Traitants"
        Me._BTdestinataire_1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me._BTdestinataire_1.Name = "_BTdestinataire_1"
        Me._BTdestinataire_1.TabIndex = 48
        '
        '_BTdestinataire_2
        '
        Me._BTdestinataire_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BTdestinataire_2.Margin = New System.Windows.Forms.Padding(0)
        Me._BTdestinataire_2.UseVisualStyleBackColor = False
        Me._BTdestinataire_2.Text = "Autres"
        Me._BTdestinataire_2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me._BTdestinataire_2.Name = "_BTdestinataire_2"
        Me._BTdestinataire_2.TabIndex = 49
        '
        '_BTdestinataire_3
        '
        Me._BTdestinataire_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BTdestinataire_3.Margin = New System.Windows.Forms.Padding(0)
        Me._BTdestinataire_3.UseVisualStyleBackColor = False
        Me._BTdestinataire_3.Text = "Liens"
        Me._BTdestinataire_3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me._BTdestinataire_3.Name = "_BTdestinataire_3"
        Me._BTdestinataire_3.TabIndex = 50
        '
        '_BTdestinataire_4
        '
        Me._BTdestinataire_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BTdestinataire_4.Margin = New System.Windows.Forms.Padding(0)
        Me._BTdestinataire_4.UseVisualStyleBackColor = False
        Me._BTdestinataire_4.Text = "Aucun"
        Me._BTdestinataire_4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me._BTdestinataire_4.Name = "_BTdestinataire_4"
        Me._BTdestinataire_4.TabIndex = 51
        '
        '_BTdestinataire_5
        '
        Me._BTdestinataire_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BTdestinataire_5.Margin = New System.Windows.Forms.Padding(0)
        Me._BTdestinataire_5.UseVisualStyleBackColor = False
        Me._BTdestinataire_5.Text = "Patient"
        Me._BTdestinataire_5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me._BTdestinataire_5.Name = "_BTdestinataire_5"
        Me._BTdestinataire_5.TabIndex = 52
        '
        'Panel3D4
        '
        Me.Panel3D4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3D4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3D4.UseVisualStyleBackColor = False
        Me.Panel3D4.Text = "?"
        Me.Panel3D4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel3D4.Name = "Panel3D4"
        Me.Panel3D4.TabIndex = 53
        '
        'Text3
        '
        Me.Text3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text3.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Text3.Name = "Text3"
        Me.Text3.TabIndex = 54
        '
        'SSCommand1
        '
        Me.SSCommand1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand1.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand1.UseVisualStyleBackColor = False
        Me.SSCommand1.Text = "&C"
        Me.SSCommand1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.TabIndex = 55
        '
        '_Label1_4
        '
        Me._Label1_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_4.Margin = New System.Windows.Forms.Padding(0)
        Me._Label1_4.AutoSize = True
        Me._Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Label1_4.Text = ""
        Me._Label1_4.ForeColor = System.Drawing.Color.Navy
        Me._Label1_4.BackColor = System.Drawing.Color.Transparent
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.TabIndex = 56
        '
        '_Label1_5
        '
        Me._Label1_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_5.Margin = New System.Windows.Forms.Padding(0)
        Me._Label1_5.AutoSize = True
        Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Label1_5.Text = ""
        Me._Label1_5.ForeColor = System.Drawing.Color.Navy
        Me._Label1_5.BackColor = System.Drawing.Color.Transparent
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.TabIndex = 57
        '
        '_SSPanel1_1
        '
        Me._SSPanel1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_1.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_1.AutoSize = True
        Me._SSPanel1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_1.Text = "Civilité"
        Me._SSPanel1_1.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_1.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_1.Name = "_SSPanel1_1"
        Me._SSPanel1_1.TabIndex = 58
        '
        'Combo2
        '
        Me.Combo2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combo2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.TabIndex = 59
        '
        '_SSPanel1_2
        '
        Me._SSPanel1_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_2.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_2.AutoSize = True
        Me._SSPanel1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_2.Text = "Titre"
        Me._SSPanel1_2.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_2.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_2.Name = "_SSPanel1_2"
        Me._SSPanel1_2.TabIndex = 60
        '
        'Combo1
        '
        Me.Combo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combo1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.TabIndex = 61
        '
        '_SSPanel1_3
        '
        Me._SSPanel1_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_3.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_3.AutoSize = True
        Me._SSPanel1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_3.Text = "Nom"
        Me._SSPanel1_3.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_3.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_3.Name = "_SSPanel1_3"
        Me._SSPanel1_3.TabIndex = 62
        '
        'Text4
        '
        Me.Text4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text4.Name = "Text4"
        Me.Text4.TabIndex = 63
        '
        '_SSPanel1_4
        '
        Me._SSPanel1_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_4.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_4.AutoSize = True
        Me._SSPanel1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_4.Text = "Prénom"
        Me._SSPanel1_4.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_4.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_4.Name = "_SSPanel1_4"
        Me._SSPanel1_4.TabIndex = 64
        '
        'Text5
        '
        Me.Text5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text5.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text5.Name = "Text5"
        Me.Text5.TabIndex = 65
        '
        '_SSPanel1_5
        '
        Me._SSPanel1_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_5.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_5.AutoSize = True
        Me._SSPanel1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_5.Text = "Adresse"
        Me._SSPanel1_5.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_5.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_5.Name = "_SSPanel1_5"
        Me._SSPanel1_5.TabIndex = 66
        '
        'Text6
        '
        Me.Text6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text6.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text6.Name = "Text6"
        Me.Text6.TabIndex = 67
        '
        '_SSPanel1_6
        '
        Me._SSPanel1_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_6.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_6.AutoSize = True
        Me._SSPanel1_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_6.Text = "Code postal"
        Me._SSPanel1_6.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_6.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_6.Name = "_SSPanel1_6"
        Me._SSPanel1_6.TabIndex = 68
        '
        'Text7
        '
        Me.Text7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text7.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text7.Name = "Text7"
        Me.Text7.TabIndex = 69
        '
        '_SSPanel1_7
        '
        Me._SSPanel1_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_7.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_7.AutoSize = True
        Me._SSPanel1_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_7.Text = "Ville"
        Me._SSPanel1_7.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_7.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_7.Name = "_SSPanel1_7"
        Me._SSPanel1_7.TabIndex = 70
        '
        'text8
        '
        Me.text8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text8.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.text8.Name = "text8"
        Me.text8.TabIndex = 71
        '
        '_SSPanel1_8
        '
        Me._SSPanel1_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_8.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_8.AutoSize = True
        Me._SSPanel1_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_8.Text = "Téléphone"
        Me._SSPanel1_8.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_8.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_8.Name = "_SSPanel1_8"
        Me._SSPanel1_8.TabIndex = 72
        '
        'Text10
        '
        Me.Text10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text10.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text10.Name = "Text10"
        Me.Text10.TabIndex = 73
        '
        '_SSPanel1_9
        '
        Me._SSPanel1_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_9.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_9.AutoSize = True
        Me._SSPanel1_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_9.Text = "Fax"
        Me._SSPanel1_9.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_9.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_9.Name = "_SSPanel1_9"
        Me._SSPanel1_9.TabIndex = 74
        '
        'Text9
        '
        Me.Text9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text9.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text9.Name = "Text9"
        Me.Text9.TabIndex = 75
        '
        '_SSPanel1_10
        '
        Me._SSPanel1_10.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_10.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_10.AutoSize = True
        Me._SSPanel1_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_10.Text = "E-mail"
        Me._SSPanel1_10.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_10.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_10.Name = "_SSPanel1_10"
        Me._SSPanel1_10.TabIndex = 76
        '
        'TextBox_mail
        '
        Me.TextBox_mail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_mail.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_mail.Name = "TextBox_mail"
        Me.TextBox_mail.TabIndex = 77
        '
        '_SSPanel1_11
        '
        Me._SSPanel1_11.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_11.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_11.AutoSize = True
        Me._SSPanel1_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_11.Text = "RPPS"
        Me._SSPanel1_11.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_11.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_11.Name = "_SSPanel1_11"
        Me._SSPanel1_11.TabIndex = 78
        '
        'TextBox_RPPS
        '
        Me.TextBox_RPPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_RPPS.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_RPPS.Name = "TextBox_RPPS"
        Me.TextBox_RPPS.TabIndex = 79
        '
        '_SSPanel1_12
        '
        Me._SSPanel1_12.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel1_12.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel1_12.AutoSize = True
        Me._SSPanel1_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel1_12.Text = "Divers"
        Me._SSPanel1_12.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel1_12.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel1_12.Name = "_SSPanel1_12"
        Me._SSPanel1_12.TabIndex = 80
        '
        'Text2
        '
        Me.Text2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text2.Multiline = True
        Me.Text2.Height = 40
        Me.Text2.Name = "Text2"
        Me.Text2.TabIndex = 81
        '
        'Panelinfos
        '
        Me.Panelinfos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panelinfos.Margin = New System.Windows.Forms.Padding(0)
        Me.Panelinfos.UseVisualStyleBackColor = False
        Me.Panelinfos.Text = "Infos"
        Me.Panelinfos.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panelinfos.Name = "Panelinfos"
        Me.Panelinfos.TabIndex = 82
        '
        'Command1
        '
        Me.Command1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command1.Margin = New System.Windows.Forms.Padding(0)
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Text = "&Nouveau"
        Me.Command1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Command1.Name = "Command1"
        Me.Command1.TabIndex = 83
        '
        'Command2
        '
        Me.Command2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command2.Margin = New System.Windows.Forms.Padding(0)
        Me.Command2.UseVisualStyleBackColor = False
        Me.Command2.Text = "&Modifier"
        Me.Command2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Command2.Name = "Command2"
        Me.Command2.TabIndex = 84
        '
        'Command3
        '
        Me.Command3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3.UseVisualStyleBackColor = False
        Me.Command3.Text = "Supprimer"
        Me.Command3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Command3.Name = "Command3"
        Me.Command3.TabIndex = 85
        '
        'SSCommand9
        '
        Me.SSCommand9.Dock = System.Windows.Forms.DockStyle.Left
        Me.SSCommand9.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand9.UseVisualStyleBackColor = False
        Me.SSCommand9.Text = "Imprimer"
        Me.SSCommand9.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SSCommand9.Width = 80
        Me.SSCommand9.Name = "SSCommand9"
        Me.SSCommand9.TabIndex = 86
        '
        'SSCommand8
        '
        Me.SSCommand8.Dock = System.Windows.Forms.DockStyle.Left
        Me.SSCommand8.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand8.UseVisualStyleBackColor = False
        Me.SSCommand8.Text = "Aperçu"
        Me.SSCommand8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SSCommand8.Width = 80
        Me.SSCommand8.Name = "SSCommand8"
        Me.SSCommand8.TabIndex = 87
        '
        'SSCommand7
        '
        Me.SSCommand7.Dock = System.Windows.Forms.DockStyle.Left
        Me.SSCommand7.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand7.UseVisualStyleBackColor = False
        Me.SSCommand7.Text = "Courrier"
        Me.SSCommand7.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SSCommand7.Width = 80
        Me.SSCommand7.Name = "SSCommand7"
        Me.SSCommand7.TabIndex = 88
        '
        'SSCommand6
        '
        Me.SSCommand6.Dock = System.Windows.Forms.DockStyle.Left
        Me.SSCommand6.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand6.UseVisualStyleBackColor = False
        Me.SSCommand6.Text = "Ecrire"
        Me.SSCommand6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SSCommand6.Width = 80
        Me.SSCommand6.Name = "SSCommand6"
        Me.SSCommand6.TabIndex = 89
        '
        'ListView2
        '
        Me.ListView2.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HideSelection = False
        Me.ListView2.View = System.Windows.Forms.View.List
        Me.ListView2.Location = New System.Drawing.Point(300, 100)
        Me.ListView2.Size = New System.Drawing.Size(200, 150)
        Me.ListView2.SmallImageList = Me.ImageList3
        Me.ListView2.Visible = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.TabIndex = 90
        '
        'text_renommer
        '
        Me.text_renommer.Margin = New System.Windows.Forms.Padding(0)
        Me.text_renommer.Location = New System.Drawing.Point(0, 0)
        Me.text_renommer.Size = New System.Drawing.Size(200, 20)
        Me.text_renommer.Visible = False
        Me.text_renommer.Name = "text_renommer"
        Me.text_renommer.TabIndex = 91
        '
        'PictureRisize
        '
        Me.PictureRisize.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureRisize.Location = New System.Drawing.Point(880, 540)
        Me.PictureRisize.Size = New System.Drawing.Size(20, 20)
        Me.PictureRisize.Visible = False
        Me.PictureRisize.Name = "PictureRisize"
        Me.PictureRisize.TabIndex = 92
        '
        'Form7cou
        '
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me.BTdestinataire.SetIndex(Me._BTdestinataire_0, CType(0, Short))
        Me.BTdestinataire.SetIndex(Me._BTdestinataire_1, CType(1, Short))
        Me.BTdestinataire.SetIndex(Me._BTdestinataire_2, CType(2, Short))
        Me.BTdestinataire.SetIndex(Me._BTdestinataire_3, CType(3, Short))
        Me.BTdestinataire.SetIndex(Me._BTdestinataire_4, CType(4, Short))
        Me.BTdestinataire.SetIndex(Me._BTdestinataire_5, CType(5, Short))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTdestinataire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.text_renommer)
        Me.Controls.Add(Me.PictureRisize)
        Me.Controls.Add(Me.TLP0)
        Me.KeyPreview = True
        Me.Name = "Form7cou"
        Me.Text = "Courrier"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TLP_titre.ResumeLayout(False)
        Me.TLP_titre.PerformLayout()
        Me.TLP_Gauche.ResumeLayout(False)
        Me.TLP_Gauche.PerformLayout()
        Me.TLP_Boutons_anciens.ResumeLayout(False)
        Me.TLP_Boutons_anciens.PerformLayout()
        Me.TLP_Boutons_Types.ResumeLayout(False)
        Me.TLP_Boutons_Types.PerformLayout()
        Me.TLP_Droite.ResumeLayout(False)
        Me.TLP_Droite.PerformLayout()
        Me.TLP_Liste_desti.ResumeLayout(False)
        Me.TLP_Liste_desti.PerformLayout()
        Me.TLP_Infos_patient.ResumeLayout(False)
        Me.TLP_Infos_patient.PerformLayout()
        Me.TLP_Formules.ResumeLayout(False)
        Me.TLP_Formules.PerformLayout()
        Me.Line6.ResumeLayout(False)
        Me.Line6.PerformLayout()
        Me.Line1.ResumeLayout(False)
        Me.Line1.PerformLayout()
        Me.Line5.ResumeLayout(False)
        Me.Line5.PerformLayout()
        Me.Line2.ResumeLayout(False)
        Me.Line2.PerformLayout()
        Me.Line3.ResumeLayout(False)
        Me.Line3.PerformLayout()
        Me.Line4.ResumeLayout(False)
        Me.Line4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
