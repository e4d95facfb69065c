Partial Class Bio_Form
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bio_Form))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.SSCmdRenouvel = New System.Windows.Forms.Button
		Me.SSRUp = New System.Windows.Forms.Button
		Me.SSRDown = New System.Windows.Forms.Button
		Me.SSCmdRenouvelCom = New System.Windows.Forms.Button
		Me.CmdPrint = New System.Windows.Forms.Button
		Me.Btannuler = New System.Windows.Forms.Button
		Me.CmbLibelEx = New System.Windows.Forms.ComboBox
		Me.BTenregistrer = New System.Windows.Forms.Button
		Me.BTfermer = New System.Windows.Forms.Button
		Me.CmbDate = New System.Windows.Forms.ComboBox
		Me.CmbOldLabo = New System.Windows.Forms.ComboBox
		Me.Bt_suite = New System.Windows.Forms.Button
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.CmdConfigLabo = New System.Windows.Forms.Button
		Me.SSCmdConfigEx = New System.Windows.Forms.Button
		Me.SSCommand1 = New System.Windows.Forms.Button
		Me.PictureRisize = New System.Windows.Forms.PictureBox
		Me.panelline = New System.Windows.Forms.Panel
		Me.SSCmdanul = New System.Windows.Forms.Button
		Me.SSPanel2 = New System.Windows.Forms.Label
		Me.TxtTel = New System.Windows.Forms.TextBox
		Me.TxtVille = New System.Windows.Forms.TextBox
		Me.TxtCp = New System.Windows.Forms.TextBox
		Me.TxtAd2 = New System.Windows.Forms.TextBox
		Me.TxtAd1 = New System.Windows.Forms.TextBox
		Me.TxtNomLabo = New System.Windows.Forms.TextBox
		Me.CmdAll = New System.Windows.Forms.Button
		Me.DTPResult = New System.Windows.Forms.DateTimePicker
		Me.TxtLibEx = New System.Windows.Forms.TextBox
		Me.DTPBio = New System.Windows.Forms.DateTimePicker
		Me.FisiPresc = New System.Windows.Forms.ListView
		Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.PP3_ajoutcomment = New System.Windows.Forms.ToolStripMenuItem
		Me.PP3_SuppElem = New System.Windows.Forms.ToolStripMenuItem
		Me.SSPanelFamille = New System.Windows.Forms.Button
		Me.SSPanelResUnit = New System.Windows.Forms.Button
		Me.TxtComGen = New System.Windows.Forms.TextBox
		Me.CmbFamille = New System.Windows.Forms.ComboBox
		Me.SSCmdsup = New System.Windows.Forms.Button
		Me.SSCmdSResult = New System.Windows.Forms.Button
		Me.CmbExType = New System.Windows.Forms.ComboBox
		Me.CmbLabo = New System.Windows.Forms.ComboBox
		Me.FisiPresent = New System.Windows.Forms.ListView
		Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.PP2_AjoutElem = New System.Windows.Forms.ToolStripMenuItem
		Me.PP2_AjoutListe = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.PP2_AjoutToOld = New System.Windows.Forms.ToolStripMenuItem
		Me.PP2_AjoutAllToOld = New System.Windows.Forms.ToolStripMenuItem
		Me.PP2_AjoutAllToOldSup = New System.Windows.Forms.ToolStripMenuItem
		Me.CmdSelecLign = New System.Windows.Forms.Button
		Me.CmdDown = New System.Windows.Forms.Button
		Me.CmdAllCancel = New System.Windows.Forms.Button
		Me.CmdCancel = New System.Windows.Forms.Button
		Me.text0 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.label2 = New System.Windows.Forms.Label
		Me.LblNbConsul = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.LblAge = New System.Windows.Forms.Label
		Me.LblPrenom = New System.Windows.Forms.Label
		Me.LblNom = New System.Windows.Forms.Label
		Me.LblDate = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.TxtComGenOld = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.FisiOldPresc = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.PP1_Ajouter = New System.Windows.Forms.ToolStripMenuItem
		Me.PP1_Supprimer = New System.Windows.Forms.ToolStripMenuItem
		Me.PP1_Historique = New System.Windows.Forms.ToolStripMenuItem
		Me.UnitéSuivanteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.DefinirCommeUnitePrefereeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.Label12 = New System.Windows.Forms.Label
		Me.TLP0 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP2 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP1_P1 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP1_P2 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP3 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP3_P3 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP3_P1 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP3_P2 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP3_P4 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP3_P5 = New System.Windows.Forms.TableLayoutPanel
		Me.line1 = New System.Windows.Forms.Panel
		Me.line0 = New System.Windows.Forms.Panel
		CType(Me.PictureRisize, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ContextMenuStrip3.SuspendLayout()
		Me.ContextMenuStrip2.SuspendLayout()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.TLP0.SuspendLayout()
		Me.TLP2.SuspendLayout()
		Me.TLP1_P1.SuspendLayout()
		Me.TLP1_P2.SuspendLayout()
		Me.TLP3.SuspendLayout()
		Me.TLP3_P3.SuspendLayout()
		Me.TLP3_P1.SuspendLayout()
		Me.TLP3_P2.SuspendLayout()
		Me.TLP3_P4.SuspendLayout()
		Me.TLP3_P5.SuspendLayout()
		Me.SuspendLayout()
		'
		'SSCmdRenouvel
		'
		Me.SSCmdRenouvel.AutoSize = True
		Me.SSCmdRenouvel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSCmdRenouvel.BackColor = System.Drawing.Color.Transparent
		Me.SSCmdRenouvel.Cursor = System.Windows.Forms.Cursors.Default
		Me.SSCmdRenouvel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCmdRenouvel.Enabled = False
		Me.SSCmdRenouvel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SSCmdRenouvel.Image = CType(resources.GetObject("SSCmdRenouvel.Image"), System.Drawing.Image)
		Me.SSCmdRenouvel.Location = New System.Drawing.Point(295, 47)
		Me.SSCmdRenouvel.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCmdRenouvel.Name = "SSCmdRenouvel"
		Me.SSCmdRenouvel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SSCmdRenouvel.Size = New System.Drawing.Size(45, 23)
		Me.SSCmdRenouvel.TabIndex = 58
		Me.SSCmdRenouvel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.SSCmdRenouvel, "Recopier l'examen")
		Me.SSCmdRenouvel.UseVisualStyleBackColor = False
		'
		'SSRUp
		'
		Me.SSRUp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSRUp.BackColor = System.Drawing.Color.Transparent
		Me.SSRUp.Cursor = System.Windows.Forms.Cursors.Default
		Me.SSRUp.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSRUp.Enabled = False
		Me.SSRUp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SSRUp.Image = CType(resources.GetObject("SSRUp.Image"), System.Drawing.Image)
		Me.SSRUp.Location = New System.Drawing.Point(295, 23)
		Me.SSRUp.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me.SSRUp.Name = "SSRUp"
		Me.SSRUp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SSRUp.Size = New System.Drawing.Size(45, 24)
		Me.SSRUp.TabIndex = 59
		Me.SSRUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.SSRUp, "Examen suivant")
		Me.SSRUp.UseVisualStyleBackColor = False
		'
		'SSRDown
		'
		Me.SSRDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSRDown.BackColor = System.Drawing.SystemColors.Control
		Me.SSRDown.Cursor = System.Windows.Forms.Cursors.Default
		Me.SSRDown.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSRDown.Enabled = False
		Me.SSRDown.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SSRDown.Image = CType(resources.GetObject("SSRDown.Image"), System.Drawing.Image)
		Me.SSRDown.Location = New System.Drawing.Point(253, 23)
		Me.SSRDown.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me.SSRDown.Name = "SSRDown"
		Me.SSRDown.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SSRDown.Size = New System.Drawing.Size(42, 24)
		Me.SSRDown.TabIndex = 61
		Me.SSRDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.SSRDown, "eExamen précédent")
		Me.SSRDown.UseVisualStyleBackColor = False
		'
		'SSCmdRenouvelCom
		'
		Me.SSCmdRenouvelCom.AutoSize = True
		Me.SSCmdRenouvelCom.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSCmdRenouvelCom.BackColor = System.Drawing.Color.Transparent
		Me.SSCmdRenouvelCom.Cursor = System.Windows.Forms.Cursors.Default
		Me.SSCmdRenouvelCom.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCmdRenouvelCom.Enabled = False
		Me.SSCmdRenouvelCom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SSCmdRenouvelCom.Image = CType(resources.GetObject("SSCmdRenouvelCom.Image"), System.Drawing.Image)
		Me.SSCmdRenouvelCom.Location = New System.Drawing.Point(253, 47)
		Me.SSCmdRenouvelCom.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCmdRenouvelCom.Name = "SSCmdRenouvelCom"
		Me.SSCmdRenouvelCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SSCmdRenouvelCom.Size = New System.Drawing.Size(42, 23)
		Me.SSCmdRenouvelCom.TabIndex = 60
		Me.SSCmdRenouvelCom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.SSCmdRenouvelCom, "Recopier l'examen avec son commentaire")
		Me.SSCmdRenouvelCom.UseVisualStyleBackColor = False
		'
		'CmdPrint
		'
		Me.CmdPrint.AutoSize = True
		Me.CmdPrint.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.CmdPrint.BackColor = System.Drawing.Color.Transparent
		Me.CmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdPrint.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmdPrint.Enabled = False
		Me.CmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdPrint.Location = New System.Drawing.Point(152, 0)
		Me.CmdPrint.Margin = New System.Windows.Forms.Padding(0)
		Me.CmdPrint.Name = "CmdPrint"
		Me.CmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdPrint.Size = New System.Drawing.Size(76, 23)
		Me.CmdPrint.TabIndex = 26
		Me.CmdPrint.Text = "&Impression"
		Me.ToolTip1.SetToolTip(Me.CmdPrint, "Imprimer la prescription")
		Me.CmdPrint.UseVisualStyleBackColor = False
		'
		'Btannuler
		'
		Me.Btannuler.AutoSize = True
		Me.Btannuler.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Btannuler.BackColor = System.Drawing.Color.Transparent
		Me.Btannuler.Cursor = System.Windows.Forms.Cursors.Default
		Me.Btannuler.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Btannuler.Enabled = False
		Me.Btannuler.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Btannuler.Location = New System.Drawing.Point(0, 0)
		Me.Btannuler.Margin = New System.Windows.Forms.Padding(0)
		Me.Btannuler.Name = "Btannuler"
		Me.Btannuler.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Btannuler.Size = New System.Drawing.Size(76, 23)
		Me.Btannuler.TabIndex = 15
		Me.Btannuler.Text = "&Annuler"
		Me.ToolTip1.SetToolTip(Me.Btannuler, "Effacer la prescription en cours")
		Me.Btannuler.UseVisualStyleBackColor = False
		'
		'CmbLibelEx
		'
		Me.CmbLibelEx.BackColor = System.Drawing.Color.White
		Me.TLP2.SetColumnSpan(Me.CmbLibelEx, 6)
		Me.CmbLibelEx.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbLibelEx.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmbLibelEx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbLibelEx.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbLibelEx.Location = New System.Drawing.Point(86, 70)
		Me.CmbLibelEx.Margin = New System.Windows.Forms.Padding(1, 0, 1, 2)
		Me.CmbLibelEx.Name = "CmbLibelEx"
		Me.CmbLibelEx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbLibelEx.Size = New System.Drawing.Size(253, 21)
		Me.CmbLibelEx.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.CmbLibelEx, "Liste des prescriptions précédentes")
		'
		'BTenregistrer
		'
		Me.BTenregistrer.AutoSize = True
		Me.BTenregistrer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BTenregistrer.BackColor = System.Drawing.Color.Transparent
		Me.BTenregistrer.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTenregistrer.Dock = System.Windows.Forms.DockStyle.Fill
		Me.BTenregistrer.Enabled = False
		Me.BTenregistrer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTenregistrer.Location = New System.Drawing.Point(76, 0)
		Me.BTenregistrer.Margin = New System.Windows.Forms.Padding(0)
		Me.BTenregistrer.Name = "BTenregistrer"
		Me.BTenregistrer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTenregistrer.Size = New System.Drawing.Size(76, 23)
		Me.BTenregistrer.TabIndex = 16
		Me.BTenregistrer.Text = "Enre&gistrer"
		Me.ToolTip1.SetToolTip(Me.BTenregistrer, "Enregistrer la prescription du jour")
		Me.BTenregistrer.UseVisualStyleBackColor = False
		'
		'BTfermer
		'
		Me.BTfermer.AutoSize = True
		Me.BTfermer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BTfermer.BackColor = System.Drawing.Color.Transparent
		Me.BTfermer.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTfermer.Dock = System.Windows.Forms.DockStyle.Fill
		Me.BTfermer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTfermer.Location = New System.Drawing.Point(228, 0)
		Me.BTfermer.Margin = New System.Windows.Forms.Padding(0)
		Me.BTfermer.Name = "BTfermer"
		Me.BTfermer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTfermer.Size = New System.Drawing.Size(76, 23)
		Me.BTfermer.TabIndex = 17
		Me.BTfermer.Text = "Fer&mer"
		Me.ToolTip1.SetToolTip(Me.BTfermer, "Fermer l'écran de prescription")
		Me.BTfermer.UseVisualStyleBackColor = False
		'
		'CmbDate
		'
		Me.CmbDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.TLP2.SetColumnSpan(Me.CmbDate, 2)
		Me.CmbDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDate.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmbDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDate.Location = New System.Drawing.Point(253, 0)
		Me.CmbDate.Margin = New System.Windows.Forms.Padding(0)
		Me.CmbDate.Name = "CmbDate"
		Me.CmbDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDate.Size = New System.Drawing.Size(87, 21)
		Me.CmbDate.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.CmbDate, "Liste des prescriptions précédentes")
		'
		'CmbOldLabo
		'
		Me.CmbOldLabo.BackColor = System.Drawing.Color.White
		Me.TLP2.SetColumnSpan(Me.CmbOldLabo, 5)
		Me.CmbOldLabo.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbOldLabo.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmbOldLabo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbOldLabo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbOldLabo.Location = New System.Drawing.Point(108, 115)
		Me.CmbOldLabo.Margin = New System.Windows.Forms.Padding(0, 1, 1, 0)
		Me.CmbOldLabo.Name = "CmbOldLabo"
		Me.CmbOldLabo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbOldLabo.Size = New System.Drawing.Size(231, 21)
		Me.CmbOldLabo.TabIndex = 29
		Me.ToolTip1.SetToolTip(Me.CmbOldLabo, "Laboratoire ayant réalisé l'analyse")
		'
		'Bt_suite
		'
		Me.Bt_suite.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Bt_suite.BackColor = System.Drawing.Color.Transparent
		Me.Bt_suite.Cursor = System.Windows.Forms.Cursors.Default
		Me.Bt_suite.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Bt_suite.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Bt_suite.Image = CType(resources.GetObject("Bt_suite.Image"), System.Drawing.Image)
		Me.Bt_suite.Location = New System.Drawing.Point(304, 0)
		Me.Bt_suite.Margin = New System.Windows.Forms.Padding(0)
		Me.Bt_suite.Name = "Bt_suite"
		Me.Bt_suite.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Bt_suite.Size = New System.Drawing.Size(51, 23)
		Me.Bt_suite.TabIndex = 62
		Me.Bt_suite.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Bt_suite, "Ecran suivant...")
		Me.Bt_suite.UseVisualStyleBackColor = False
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label11.Location = New System.Drawing.Point(0, 92)
		Me.Label11.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(85, 20)
		Me.Label11.TabIndex = 49
		Me.Label11.Text = "Retour"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label11, "Date de prescription")
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.TLP2.SetColumnSpan(Me.Label17, 2)
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label17.Location = New System.Drawing.Point(164, 0)
		Me.Label17.Margin = New System.Windows.Forms.Padding(0)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(89, 22)
		Me.Label17.TabIndex = 47
		Me.Label17.Text = "Prescription"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label17, "Date de prescription")
		'
		'CmdConfigLabo
		'
		Me.CmdConfigLabo.AutoSize = True
		Me.CmdConfigLabo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.CmdConfigLabo.BackColor = System.Drawing.SystemColors.Control
		Me.CmdConfigLabo.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmdConfigLabo.ForeColor = System.Drawing.Color.Maroon
		Me.CmdConfigLabo.Location = New System.Drawing.Point(65, 1)
		Me.CmdConfigLabo.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
		Me.CmdConfigLabo.Name = "CmdConfigLabo"
		Me.CmdConfigLabo.Size = New System.Drawing.Size(23, 23)
		Me.CmdConfigLabo.TabIndex = 32
		Me.CmdConfigLabo.Text = "&L"
		Me.ToolTip1.SetToolTip(Me.CmdConfigLabo, "Configuration des laboratoires")
		Me.CmdConfigLabo.UseVisualStyleBackColor = False
		'
		'SSCmdConfigEx
		'
		Me.SSCmdConfigEx.AutoSize = True
		Me.SSCmdConfigEx.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSCmdConfigEx.BackColor = System.Drawing.Color.Transparent
		Me.SSCmdConfigEx.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCmdConfigEx.ForeColor = System.Drawing.Color.Maroon
		Me.SSCmdConfigEx.Location = New System.Drawing.Point(0, 0)
		Me.SSCmdConfigEx.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCmdConfigEx.Name = "SSCmdConfigEx"
		Me.SSCmdConfigEx.Size = New System.Drawing.Size(24, 23)
		Me.SSCmdConfigEx.TabIndex = 33
		Me.SSCmdConfigEx.Text = "&E"
		Me.ToolTip1.SetToolTip(Me.SSCmdConfigEx, "Configuration des familles")
		Me.SSCmdConfigEx.UseVisualStyleBackColor = False
		'
		'SSCommand1
		'
		Me.SSCommand1.AutoSize = True
		Me.SSCommand1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSCommand1.BackColor = System.Drawing.Color.Transparent
		Me.SSCommand1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCommand1.ForeColor = System.Drawing.Color.Maroon
		Me.SSCommand1.Location = New System.Drawing.Point(85, 114)
		Me.SSCommand1.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCommand1.Name = "SSCommand1"
		Me.SSCommand1.Size = New System.Drawing.Size(23, 22)
		Me.SSCommand1.TabIndex = 57
		Me.SSCommand1.Text = "L"
		Me.ToolTip1.SetToolTip(Me.SSCommand1, "Configuration des laboratoires")
		Me.SSCommand1.UseVisualStyleBackColor = False
		'
		'PictureRisize
		'
		Me.PictureRisize.BackColor = System.Drawing.SystemColors.Desktop
		Me.PictureRisize.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureRisize.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PictureRisize.Location = New System.Drawing.Point(459, 656)
		Me.PictureRisize.Name = "PictureRisize"
		Me.PictureRisize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureRisize.Size = New System.Drawing.Size(27, 24)
		Me.PictureRisize.TabIndex = 63
		Me.PictureRisize.TabStop = False
		Me.PictureRisize.Visible = False
		'
		'panelline
		'
		Me.panelline.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.panelline.BackColor = System.Drawing.Color.Silver
		Me.panelline.Cursor = System.Windows.Forms.Cursors.HSplit
		Me.panelline.Dock = System.Windows.Forms.DockStyle.Fill
		Me.panelline.Location = New System.Drawing.Point(0, 218)
		Me.panelline.Margin = New System.Windows.Forms.Padding(0)
		Me.panelline.Name = "panelline"
		Me.panelline.Size = New System.Drawing.Size(349, 3)
		Me.panelline.TabIndex = 52
		'
		'SSCmdanul
		'
		Me.SSCmdanul.AutoSize = True
		Me.SSCmdanul.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSCmdanul.BackColor = System.Drawing.Color.Transparent
		Me.SSCmdanul.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCmdanul.ForeColor = System.Drawing.Color.Maroon
		Me.SSCmdanul.Location = New System.Drawing.Point(0, 47)
		Me.SSCmdanul.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCmdanul.Name = "SSCmdanul"
		Me.SSCmdanul.Size = New System.Drawing.Size(85, 23)
		Me.SSCmdanul.TabIndex = 51
		Me.SSCmdanul.Text = "Ann&uler"
		Me.SSCmdanul.UseVisualStyleBackColor = False
		'
		'SSPanel2
		'
		Me.SSPanel2.BackColor = System.Drawing.Color.Red
		Me.TLP0.SetColumnSpan(Me.SSPanel2, 3)
		Me.SSPanel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSPanel2.Location = New System.Drawing.Point(0, 23)
		Me.SSPanel2.Margin = New System.Windows.Forms.Padding(0)
		Me.SSPanel2.Name = "SSPanel2"
		Me.SSPanel2.Size = New System.Drawing.Size(704, 10)
		Me.SSPanel2.TabIndex = 18
		Me.SSPanel2.Tag = "14"
		Me.SSPanel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.SSPanel2.Visible = False
		'
		'TxtTel
		'
		Me.TxtTel.AcceptsReturn = True
		Me.TxtTel.BackColor = System.Drawing.SystemColors.Window
		Me.TxtTel.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtTel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtTel.Location = New System.Drawing.Point(388, 656)
		Me.TxtTel.MaxLength = 0
		Me.TxtTel.Name = "TxtTel"
		Me.TxtTel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTel.Size = New System.Drawing.Size(65, 20)
		Me.TxtTel.TabIndex = 39
		Me.TxtTel.Visible = False
		'
		'TxtVille
		'
		Me.TxtVille.AcceptsReturn = True
		Me.TxtVille.BackColor = System.Drawing.SystemColors.Window
		Me.TxtVille.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtVille.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtVille.Location = New System.Drawing.Point(332, 656)
		Me.TxtVille.MaxLength = 0
		Me.TxtVille.Name = "TxtVille"
		Me.TxtVille.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtVille.Size = New System.Drawing.Size(41, 20)
		Me.TxtVille.TabIndex = 38
		Me.TxtVille.Visible = False
		'
		'TxtCp
		'
		Me.TxtCp.AcceptsReturn = True
		Me.TxtCp.BackColor = System.Drawing.SystemColors.Window
		Me.TxtCp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtCp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtCp.Location = New System.Drawing.Point(284, 656)
		Me.TxtCp.MaxLength = 0
		Me.TxtCp.Name = "TxtCp"
		Me.TxtCp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtCp.Size = New System.Drawing.Size(41, 20)
		Me.TxtCp.TabIndex = 37
		Me.TxtCp.Visible = False
		'
		'TxtAd2
		'
		Me.TxtAd2.AcceptsReturn = True
		Me.TxtAd2.BackColor = System.Drawing.SystemColors.Window
		Me.TxtAd2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtAd2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtAd2.Location = New System.Drawing.Point(236, 656)
		Me.TxtAd2.MaxLength = 0
		Me.TxtAd2.Name = "TxtAd2"
		Me.TxtAd2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtAd2.Size = New System.Drawing.Size(41, 20)
		Me.TxtAd2.TabIndex = 36
		Me.TxtAd2.Visible = False
		'
		'TxtAd1
		'
		Me.TxtAd1.AcceptsReturn = True
		Me.TxtAd1.BackColor = System.Drawing.SystemColors.Window
		Me.TxtAd1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtAd1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtAd1.Location = New System.Drawing.Point(172, 656)
		Me.TxtAd1.MaxLength = 0
		Me.TxtAd1.Name = "TxtAd1"
		Me.TxtAd1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtAd1.Size = New System.Drawing.Size(49, 20)
		Me.TxtAd1.TabIndex = 35
		Me.TxtAd1.Visible = False
		'
		'TxtNomLabo
		'
		Me.TxtNomLabo.AcceptsReturn = True
		Me.TxtNomLabo.BackColor = System.Drawing.SystemColors.Window
		Me.TxtNomLabo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtNomLabo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtNomLabo.Location = New System.Drawing.Point(84, 656)
		Me.TxtNomLabo.MaxLength = 0
		Me.TxtNomLabo.Name = "TxtNomLabo"
		Me.TxtNomLabo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtNomLabo.Size = New System.Drawing.Size(65, 20)
		Me.TxtNomLabo.TabIndex = 34
		Me.TxtNomLabo.Visible = False
		'
		'CmdAll
		'
		Me.CmdAll.Location = New System.Drawing.Point(492, 659)
		Me.CmdAll.Name = "CmdAll"
		Me.CmdAll.Size = New System.Drawing.Size(17, 17)
		Me.CmdAll.TabIndex = 31
		Me.CmdAll.Visible = False
		'
		'DTPResult
		'
		Me.TLP2.SetColumnSpan(Me.DTPResult, 6)
		Me.DTPResult.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DTPResult.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.DTPResult.Location = New System.Drawing.Point(86, 93)
		Me.DTPResult.Margin = New System.Windows.Forms.Padding(1, 1, 1, 2)
		Me.DTPResult.Name = "DTPResult"
		Me.DTPResult.Size = New System.Drawing.Size(253, 20)
		Me.DTPResult.TabIndex = 30
		'
		'TxtLibEx
		'
		Me.TxtLibEx.AcceptsReturn = True
		Me.TxtLibEx.BackColor = System.Drawing.Color.White
		Me.TLP3_P5.SetColumnSpan(Me.TxtLibEx, 2)
		Me.TxtLibEx.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLibEx.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TxtLibEx.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLibEx.Location = New System.Drawing.Point(66, 25)
		Me.TxtLibEx.Margin = New System.Windows.Forms.Padding(1, 0, 0, 2)
		Me.TxtLibEx.MaxLength = 255
		Me.TxtLibEx.Name = "TxtLibEx"
		Me.TxtLibEx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLibEx.Size = New System.Drawing.Size(281, 20)
		Me.TxtLibEx.TabIndex = 28
		Me.TxtLibEx.Text = "Text1"
		'
		'DTPBio
		'
		Me.DTPBio.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DTPBio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.DTPBio.Location = New System.Drawing.Point(243, 1)
		Me.DTPBio.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me.DTPBio.Name = "DTPBio"
		Me.DTPBio.Size = New System.Drawing.Size(105, 20)
		Me.DTPBio.TabIndex = 22
		Me.DTPBio.Value = New Date(2013, 11, 21, 0, 0, 0, 0)
		'
		'FisiPresc
		'
		Me.FisiPresc.BackColor = System.Drawing.Color.White
		Me.FisiPresc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.FisiPresc.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22})
		Me.FisiPresc.ContextMenuStrip = Me.ContextMenuStrip3
		Me.FisiPresc.Dock = System.Windows.Forms.DockStyle.Fill
		Me.FisiPresc.FullRowSelect = True
		Me.FisiPresc.GridLines = True
		Me.FisiPresc.HideSelection = False
		Me.FisiPresc.Location = New System.Drawing.Point(1, 270)
		Me.FisiPresc.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
		Me.FisiPresc.Name = "FisiPresc"
		Me.FisiPresc.Size = New System.Drawing.Size(347, 133)
		Me.FisiPresc.TabIndex = 20
		Me.FisiPresc.UseCompatibleStateImageBehavior = False
		Me.FisiPresc.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader21
		'
		Me.ColumnHeader21.Text = ""
		Me.ColumnHeader21.Width = 0
		'
		'ColumnHeader22
		'
		Me.ColumnHeader22.Text = ""
		Me.ColumnHeader22.Width = 0
		'
		'ContextMenuStrip3
		'
		Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PP3_ajoutcomment, Me.PP3_SuppElem})
		Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
		Me.ContextMenuStrip3.Size = New System.Drawing.Size(206, 48)
		'
		'PP3_ajoutcomment
		'
		Me.PP3_ajoutcomment.Image = My.Resources.Resources._151
		Me.PP3_ajoutcomment.Name = "PP3_ajoutcomment"
		Me.PP3_ajoutcomment.Size = New System.Drawing.Size(205, 22)
		Me.PP3_ajoutcomment.Text = "ajouter un commentaire "
		'
		'PP3_SuppElem
		'
		Me.PP3_SuppElem.Image = My.Resources.Resources.supp_16_t2
		Me.PP3_SuppElem.Name = "PP3_SuppElem"
		Me.PP3_SuppElem.Size = New System.Drawing.Size(205, 22)
		Me.PP3_SuppElem.Text = "supprimer l'élément"
		'
		'SSPanelFamille
		'
		Me.SSPanelFamille.AutoSize = True
		Me.SSPanelFamille.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSPanelFamille.BackColor = System.Drawing.Color.Transparent
		Me.SSPanelFamille.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSPanelFamille.ForeColor = System.Drawing.Color.Maroon
		Me.SSPanelFamille.Location = New System.Drawing.Point(24, 0)
		Me.SSPanelFamille.Margin = New System.Windows.Forms.Padding(0)
		Me.SSPanelFamille.Name = "SSPanelFamille"
		Me.SSPanelFamille.Size = New System.Drawing.Size(308, 23)
		Me.SSPanelFamille.TabIndex = 5
		Me.SSPanelFamille.Text = "Famille"
		Me.SSPanelFamille.UseVisualStyleBackColor = False
		'
		'SSPanelResUnit
		'
		Me.SSPanelResUnit.AutoSize = True
		Me.SSPanelResUnit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSPanelResUnit.BackColor = System.Drawing.Color.Transparent
		Me.SSPanelResUnit.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSPanelResUnit.ForeColor = System.Drawing.Color.Maroon
		Me.SSPanelResUnit.Location = New System.Drawing.Point(0, 0)
		Me.SSPanelResUnit.Margin = New System.Windows.Forms.Padding(0)
		Me.SSPanelResUnit.Name = "SSPanelResUnit"
		Me.SSPanelResUnit.Size = New System.Drawing.Size(332, 23)
		Me.SSPanelResUnit.TabIndex = 7
		Me.SSPanelResUnit.Text = "Examens Types"
		Me.SSPanelResUnit.UseVisualStyleBackColor = False
		'
		'TxtComGen
		'
		Me.TxtComGen.AcceptsReturn = True
		Me.TxtComGen.BackColor = System.Drawing.SystemColors.Window
		Me.TxtComGen.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtComGen.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TxtComGen.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtComGen.HideSelection = False
		Me.TxtComGen.Location = New System.Drawing.Point(1, 419)
		Me.TxtComGen.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
		Me.TxtComGen.MaxLength = 255
		Me.TxtComGen.Multiline = True
		Me.TxtComGen.Name = "TxtComGen"
		Me.TxtComGen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtComGen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.TxtComGen.Size = New System.Drawing.Size(347, 41)
		Me.TxtComGen.TabIndex = 9
		'
		'CmbFamille
		'
		Me.CmbFamille.BackColor = System.Drawing.SystemColors.Control
		Me.CmbFamille.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbFamille.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmbFamille.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbFamille.Location = New System.Drawing.Point(332, 1)
		Me.CmbFamille.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me.CmbFamille.Name = "CmbFamille"
		Me.CmbFamille.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbFamille.Size = New System.Drawing.Size(17, 21)
		Me.CmbFamille.Sorted = True
		Me.CmbFamille.TabIndex = 6
		'
		'SSCmdsup
		'
		Me.SSCmdsup.AutoSize = True
		Me.SSCmdsup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSCmdsup.BackColor = System.Drawing.Color.Transparent
		Me.TLP2.SetColumnSpan(Me.SSCmdsup, 2)
		Me.SSCmdsup.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCmdsup.ForeColor = System.Drawing.Color.Maroon
		Me.SSCmdsup.Location = New System.Drawing.Point(164, 47)
		Me.SSCmdsup.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCmdsup.Name = "SSCmdsup"
		Me.SSCmdsup.Size = New System.Drawing.Size(89, 23)
		Me.SSCmdsup.TabIndex = 2
		Me.SSCmdsup.Text = "Sup&primer"
		Me.SSCmdsup.UseVisualStyleBackColor = False
		'
		'SSCmdSResult
		'
		Me.SSCmdSResult.AutoSize = True
		Me.SSCmdSResult.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SSCmdSResult.BackColor = System.Drawing.Color.Transparent
		Me.TLP2.SetColumnSpan(Me.SSCmdSResult, 2)
		Me.SSCmdSResult.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SSCmdSResult.ForeColor = System.Drawing.Color.Maroon
		Me.SSCmdSResult.Location = New System.Drawing.Point(85, 47)
		Me.SSCmdSResult.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCmdSResult.Name = "SSCmdSResult"
		Me.SSCmdSResult.Size = New System.Drawing.Size(79, 23)
		Me.SSCmdSResult.TabIndex = 1
		Me.SSCmdSResult.Text = "&Enregistrer"
		Me.SSCmdSResult.UseVisualStyleBackColor = False
		'
		'CmbExType
		'
		Me.CmbExType.BackColor = System.Drawing.SystemColors.Control
		Me.CmbExType.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbExType.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmbExType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbExType.Location = New System.Drawing.Point(332, 1)
		Me.CmbExType.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me.CmbExType.Name = "CmbExType"
		Me.CmbExType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbExType.Size = New System.Drawing.Size(17, 21)
		Me.CmbExType.Sorted = True
		Me.CmbExType.TabIndex = 8
		'
		'CmbLabo
		'
		Me.CmbLabo.BackColor = System.Drawing.Color.White
		Me.CmbLabo.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbLabo.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmbLabo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbLabo.Location = New System.Drawing.Point(88, 2)
		Me.CmbLabo.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
		Me.CmbLabo.Name = "CmbLabo"
		Me.CmbLabo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbLabo.Size = New System.Drawing.Size(259, 21)
		Me.CmbLabo.Sorted = True
		Me.CmbLabo.TabIndex = 24
		'
		'FisiPresent
		'
		Me.FisiPresent.BackColor = System.Drawing.Color.White
		Me.FisiPresent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.FisiPresent.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
		Me.FisiPresent.ContextMenuStrip = Me.ContextMenuStrip2
		Me.FisiPresent.Dock = System.Windows.Forms.DockStyle.Fill
		Me.FisiPresent.FullRowSelect = True
		Me.FisiPresent.GridLines = True
		Me.FisiPresent.HideSelection = False
		Me.FisiPresent.Location = New System.Drawing.Point(1, 96)
		Me.FisiPresent.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
		Me.FisiPresent.Name = "FisiPresent"
		Me.FisiPresent.Size = New System.Drawing.Size(348, 93)
		Me.FisiPresent.TabIndex = 21
		Me.FisiPresent.UseCompatibleStateImageBehavior = False
		Me.FisiPresent.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader13
		'
		Me.ColumnHeader13.Text = ""
		Me.ColumnHeader13.Width = 0
		'
		'ColumnHeader14
		'
		Me.ColumnHeader14.Text = ""
		Me.ColumnHeader14.Width = 0
		'
		'ContextMenuStrip2
		'
		Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PP2_AjoutElem, Me.PP2_AjoutListe, Me.ToolStripSeparator1, Me.PP2_AjoutToOld, Me.PP2_AjoutAllToOld, Me.PP2_AjoutAllToOldSup})
		Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
		Me.ContextMenuStrip2.Size = New System.Drawing.Size(341, 120)
		'
		'PP2_AjoutElem
		'
		Me.PP2_AjoutElem.Image = CType(resources.GetObject("PP2_AjoutElem.Image"), System.Drawing.Image)
		Me.PP2_AjoutElem.Name = "PP2_AjoutElem"
		Me.PP2_AjoutElem.Size = New System.Drawing.Size(340, 22)
		Me.PP2_AjoutElem.Text = "ajouter l'élément"
		'
		'PP2_AjoutListe
		'
		Me.PP2_AjoutListe.Image = CType(resources.GetObject("PP2_AjoutListe.Image"), System.Drawing.Image)
		Me.PP2_AjoutListe.Name = "PP2_AjoutListe"
		Me.PP2_AjoutListe.Size = New System.Drawing.Size(340, 22)
		Me.PP2_AjoutListe.Text = "ajouter la liste"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(337, 6)
		'
		'PP2_AjoutToOld
		'
		Me.PP2_AjoutToOld.Image = CType(resources.GetObject("PP2_AjoutToOld.Image"), System.Drawing.Image)
		Me.PP2_AjoutToOld.Name = "PP2_AjoutToOld"
		Me.PP2_AjoutToOld.Size = New System.Drawing.Size(340, 22)
		Me.PP2_AjoutToOld.Text = "Ajouter l'élément au résultat"
		'
		'PP2_AjoutAllToOld
		'
		Me.PP2_AjoutAllToOld.Image = CType(resources.GetObject("PP2_AjoutAllToOld.Image"), System.Drawing.Image)
		Me.PP2_AjoutAllToOld.Name = "PP2_AjoutAllToOld"
		Me.PP2_AjoutAllToOld.Size = New System.Drawing.Size(340, 22)
		Me.PP2_AjoutAllToOld.Text = "Ajouter la liste des éléments au résultat"
		'
		'PP2_AjoutAllToOldSup
		'
		Me.PP2_AjoutAllToOldSup.Image = My.Resources.Resources.TB_reinit2
		Me.PP2_AjoutAllToOldSup.Name = "PP2_AjoutAllToOldSup"
		Me.PP2_AjoutAllToOldSup.Size = New System.Drawing.Size(340, 22)
		Me.PP2_AjoutAllToOldSup.Text = "Remplacer l'examen prescrit par la liste d'éléments"
		'
		'CmdSelecLign
		'
		Me.CmdSelecLign.AutoSize = True
		Me.CmdSelecLign.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.CmdSelecLign.BackColor = System.Drawing.Color.Transparent
		Me.CmdSelecLign.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmdSelecLign.Image = CType(resources.GetObject("CmdSelecLign.Image"), System.Drawing.Image)
		Me.CmdSelecLign.Location = New System.Drawing.Point(0, 0)
		Me.CmdSelecLign.Margin = New System.Windows.Forms.Padding(0)
		Me.CmdSelecLign.MinimumSize = New System.Drawing.Size(0, 25)
		Me.CmdSelecLign.Name = "CmdSelecLign"
		Me.CmdSelecLign.Size = New System.Drawing.Size(87, 25)
		Me.CmdSelecLign.TabIndex = 53
		Me.CmdSelecLign.UseVisualStyleBackColor = False
		'
		'CmdDown
		'
		Me.CmdDown.AutoSize = True
		Me.CmdDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.CmdDown.BackColor = System.Drawing.Color.Transparent
		Me.CmdDown.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmdDown.Image = CType(resources.GetObject("CmdDown.Image"), System.Drawing.Image)
		Me.CmdDown.Location = New System.Drawing.Point(87, 0)
		Me.CmdDown.Margin = New System.Windows.Forms.Padding(0)
		Me.CmdDown.Name = "CmdDown"
		Me.CmdDown.Size = New System.Drawing.Size(87, 25)
		Me.CmdDown.TabIndex = 54
		Me.CmdDown.UseVisualStyleBackColor = False
		'
		'CmdAllCancel
		'
		Me.CmdAllCancel.AutoSize = True
		Me.CmdAllCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.CmdAllCancel.BackColor = System.Drawing.Color.Transparent
		Me.CmdAllCancel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmdAllCancel.Image = CType(resources.GetObject("CmdAllCancel.Image"), System.Drawing.Image)
		Me.CmdAllCancel.Location = New System.Drawing.Point(174, 0)
		Me.CmdAllCancel.Margin = New System.Windows.Forms.Padding(0)
		Me.CmdAllCancel.Name = "CmdAllCancel"
		Me.CmdAllCancel.Size = New System.Drawing.Size(87, 25)
		Me.CmdAllCancel.TabIndex = 55
		Me.CmdAllCancel.UseVisualStyleBackColor = False
		'
		'CmdCancel
		'
		Me.CmdCancel.AutoSize = True
		Me.CmdCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.CmdCancel.BackColor = System.Drawing.Color.Transparent
		Me.CmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmdCancel.Image = CType(resources.GetObject("CmdCancel.Image"), System.Drawing.Image)
		Me.CmdCancel.Location = New System.Drawing.Point(261, 0)
		Me.CmdCancel.Margin = New System.Windows.Forms.Padding(0)
		Me.CmdCancel.Name = "CmdCancel"
		Me.CmdCancel.Size = New System.Drawing.Size(88, 25)
		Me.CmdCancel.TabIndex = 56
		Me.CmdCancel.UseVisualStyleBackColor = False
		'
		'text0
		'
		Me.text0.BackColor = System.Drawing.SystemColors.Window
		Me.text0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.text0.Cursor = System.Windows.Forms.Cursors.Default
		Me.text0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.text0.Location = New System.Drawing.Point(12, 656)
		Me.text0.Name = "text0"
		Me.text0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.text0.Size = New System.Drawing.Size(54, 19)
		Me.text0.TabIndex = 50
		Me.text0.Text = "text0"
		Me.text0.Visible = False
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label10.Location = New System.Drawing.Point(0, 1)
		Me.Label10.Margin = New System.Windows.Forms.Padding(0)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(65, 24)
		Me.Label10.TabIndex = 46
		Me.Label10.Text = "Laboratoires"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label8.Location = New System.Drawing.Point(0, 25)
		Me.Label8.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(65, 20)
		Me.Label8.TabIndex = 44
		Me.Label8.Text = "Titre"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label7.Location = New System.Drawing.Point(0, 70)
		Me.Label7.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(85, 20)
		Me.Label7.TabIndex = 43
		Me.Label7.Text = "Titre"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label5.Location = New System.Drawing.Point(191, 1)
		Me.Label5.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(52, 47)
		Me.Label5.TabIndex = 42
		Me.Label5.Text = "Date"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label3.Location = New System.Drawing.Point(165, 0)
		Me.Label3.Margin = New System.Windows.Forms.Padding(0)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(43, 18)
		Me.Label3.TabIndex = 41
		Me.Label3.Text = "Prénom"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'label2
		'
		Me.label2.AutoSize = True
		Me.label2.BackColor = System.Drawing.Color.Transparent
		Me.label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.label2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.label2.Location = New System.Drawing.Point(0, 0)
		Me.label2.Margin = New System.Windows.Forms.Padding(0)
		Me.label2.Name = "label2"
		Me.label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.label2.Size = New System.Drawing.Size(29, 18)
		Me.label2.TabIndex = 40
		Me.label2.Text = "Nom"
		Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblNbConsul
		'
		Me.LblNbConsul.BackColor = System.Drawing.Color.Beige
		Me.LblNbConsul.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblNbConsul.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblNbConsul.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LblNbConsul.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.LblNbConsul.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LblNbConsul.Location = New System.Drawing.Point(220, 24)
		Me.LblNbConsul.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
		Me.LblNbConsul.Name = "LblNbConsul"
		Me.LblNbConsul.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblNbConsul.Size = New System.Drawing.Size(33, 21)
		Me.LblNbConsul.TabIndex = 25
		Me.LblNbConsul.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label18.Location = New System.Drawing.Point(1, 403)
		Me.Label18.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(347, 16)
		Me.Label18.TabIndex = 23
		Me.Label18.Text = "Commentaire "
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'LblAge
		'
		Me.LblAge.AutoSize = True
		Me.LblAge.BackColor = System.Drawing.Color.LightYellow
		Me.LblAge.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblAge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.LblAge.Location = New System.Drawing.Point(332, 10)
		Me.LblAge.Name = "LblAge"
		Me.LblAge.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblAge.Size = New System.Drawing.Size(0, 13)
		Me.LblAge.TabIndex = 19
		Me.LblAge.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'LblPrenom
		'
		Me.LblPrenom.AutoSize = True
		Me.LblPrenom.BackColor = System.Drawing.Color.White
		Me.LblPrenom.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblPrenom.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LblPrenom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblPrenom.Location = New System.Drawing.Point(208, 0)
		Me.LblPrenom.Margin = New System.Windows.Forms.Padding(0)
		Me.LblPrenom.Name = "LblPrenom"
		Me.LblPrenom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblPrenom.Size = New System.Drawing.Size(137, 18)
		Me.LblPrenom.TabIndex = 14
		Me.LblPrenom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LblNom
		'
		Me.LblNom.AutoSize = True
		Me.LblNom.BackColor = System.Drawing.Color.White
		Me.LblNom.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblNom.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LblNom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblNom.Location = New System.Drawing.Point(29, 0)
		Me.LblNom.Margin = New System.Windows.Forms.Padding(0)
		Me.LblNom.Name = "LblNom"
		Me.LblNom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblNom.Size = New System.Drawing.Size(136, 18)
		Me.LblNom.TabIndex = 13
		Me.LblNom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LblDate
		'
		Me.LblDate.AutoSize = True
		Me.LblDate.BackColor = System.Drawing.Color.Beige
		Me.LblDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TLP2.SetColumnSpan(Me.LblDate, 4)
		Me.LblDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblDate.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LblDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LblDate.Location = New System.Drawing.Point(1, 24)
		Me.LblDate.Margin = New System.Windows.Forms.Padding(1, 2, 0, 2)
		Me.LblDate.Name = "LblDate"
		Me.LblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblDate.Size = New System.Drawing.Size(219, 21)
		Me.LblDate.TabIndex = 12
		Me.LblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.TLP2.SetColumnSpan(Me.Label1, 3)
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Navy
		Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label1.Location = New System.Drawing.Point(0, 0)
		Me.Label1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(164, 21)
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "Dernier examen"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Navy
		Me.Label4.Location = New System.Drawing.Point(0, 0)
		Me.Label4.Margin = New System.Windows.Forms.Padding(0)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(191, 48)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "Examen du jour"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TxtComGenOld
		'
		Me.TxtComGenOld.AcceptsReturn = True
		Me.TxtComGenOld.BackColor = System.Drawing.Color.White
		Me.TxtComGenOld.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TLP2.SetColumnSpan(Me.TxtComGenOld, 7)
		Me.TxtComGenOld.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtComGenOld.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TxtComGenOld.ForeColor = System.Drawing.Color.Black
		Me.TxtComGenOld.HideSelection = False
		Me.TxtComGenOld.Location = New System.Drawing.Point(1, 306)
		Me.TxtComGenOld.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
		Me.TxtComGenOld.MaxLength = 255
		Me.TxtComGenOld.Multiline = True
		Me.TxtComGenOld.Name = "TxtComGenOld"
		Me.TxtComGenOld.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtComGenOld.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.TxtComGenOld.Size = New System.Drawing.Size(338, 154)
		Me.TxtComGenOld.TabIndex = 4
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.TLP2.SetColumnSpan(Me.Label9, 7)
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label9.Location = New System.Drawing.Point(1, 290)
		Me.Label9.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(338, 16)
		Me.Label9.TabIndex = 45
		Me.Label9.Text = "Commentaire "
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'FisiOldPresc
		'
		Me.FisiOldPresc.BackColor = System.Drawing.Color.White
		Me.FisiOldPresc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.FisiOldPresc.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
		Me.TLP2.SetColumnSpan(Me.FisiOldPresc, 7)
		Me.FisiOldPresc.ContextMenuStrip = Me.ContextMenuStrip1
		Me.FisiOldPresc.Dock = System.Windows.Forms.DockStyle.Fill
		Me.FisiOldPresc.FullRowSelect = True
		Me.FisiOldPresc.GridLines = True
		Me.FisiOldPresc.HideSelection = False
		Me.FisiOldPresc.Location = New System.Drawing.Point(1, 136)
		Me.FisiOldPresc.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
		Me.FisiOldPresc.Name = "FisiOldPresc"
		Me.FisiOldPresc.Size = New System.Drawing.Size(338, 154)
		Me.FisiOldPresc.TabIndex = 27
		Me.FisiOldPresc.UseCompatibleStateImageBehavior = False
		Me.FisiOldPresc.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Width = 56
		'
		'ColumnHeader4
		'
		Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ColumnHeader5
		'
		Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ContextMenuStrip1
		'
		Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PP1_Ajouter, Me.PP1_Supprimer, Me.PP1_Historique, Me.UnitéSuivanteToolStripMenuItem, Me.DefinirCommeUnitePrefereeToolStripMenuItem})
		Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
		Me.ContextMenuStrip1.Size = New System.Drawing.Size(233, 114)
		'
		'PP1_Ajouter
		'
		Me.PP1_Ajouter.Image = My.Resources.Resources._151
		Me.PP1_Ajouter.Name = "PP1_Ajouter"
		Me.PP1_Ajouter.Size = New System.Drawing.Size(232, 22)
		Me.PP1_Ajouter.Text = "Ajouter un commentaire..."
		'
		'PP1_Supprimer
		'
		Me.PP1_Supprimer.Image = My.Resources.Resources.supp_16_t4
		Me.PP1_Supprimer.Name = "PP1_Supprimer"
		Me.PP1_Supprimer.Size = New System.Drawing.Size(232, 22)
		Me.PP1_Supprimer.Text = "Supprimer l'élément"
		'
		'PP1_Historique
		'
		Me.PP1_Historique.Image = CType(resources.GetObject("PP1_Historique.Image"), System.Drawing.Image)
		Me.PP1_Historique.Name = "PP1_Historique"
		Me.PP1_Historique.Size = New System.Drawing.Size(232, 22)
		Me.PP1_Historique.Text = "Historique de l'élément"
		'
		'UnitéSuivanteToolStripMenuItem
		'
		Me.UnitéSuivanteToolStripMenuItem.Name = "UnitéSuivanteToolStripMenuItem"
		Me.UnitéSuivanteToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
		Me.UnitéSuivanteToolStripMenuItem.Text = "Unité Suivante"
		'
		'DefinirCommeUnitePrefereeToolStripMenuItem
		'
		Me.DefinirCommeUnitePrefereeToolStripMenuItem.Name = "DefinirCommeUnitePrefereeToolStripMenuItem"
		Me.DefinirCommeUnitePrefereeToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
		Me.DefinirCommeUnitePrefereeToolStripMenuItem.Text = "Définir Comme Unité Préferée"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label12.Location = New System.Drawing.Point(0, 114)
		Me.Label12.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(85, 20)
		Me.Label12.TabIndex = 68
		Me.Label12.Text = "Laboratoires"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TLP0
		'
		Me.TLP0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP0.BackColor = System.Drawing.Color.Transparent
		Me.TLP0.ColumnCount = 3
		Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.48454!))
		Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
		Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.51546!))
		Me.TLP0.Controls.Add(Me.TLP2, 0, 3)
		Me.TLP0.Controls.Add(Me.TLP1_P1, 0, 0)
		Me.TLP0.Controls.Add(Me.TLP1_P2, 2, 0)
		Me.TLP0.Controls.Add(Me.TLP3, 2, 3)
		Me.TLP0.Controls.Add(Me.SSPanel2, 0, 1)
		Me.TLP0.Controls.Add(Me.line1, 1, 3)
		Me.TLP0.Controls.Add(Me.line0, 0, 2)
		Me.TLP0.Location = New System.Drawing.Point(0, 0)
		Me.TLP0.Margin = New System.Windows.Forms.Padding(1)
		Me.TLP0.Name = "TLP0"
		Me.TLP0.RowCount = 4
		Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
		Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP0.Size = New System.Drawing.Size(704, 502)
		Me.TLP0.TabIndex = 70
		'
		'TLP2
		'
		Me.TLP2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP2.ColumnCount = 7
		Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
		Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
		Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
		Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.TLP2.Controls.Add(Me.Label1, 0, 0)
		Me.TLP2.Controls.Add(Me.CmbDate, 5, 0)
		Me.TLP2.Controls.Add(Me.Label17, 3, 0)
		Me.TLP2.Controls.Add(Me.LblDate, 0, 1)
		Me.TLP2.Controls.Add(Me.SSCmdsup, 3, 2)
		Me.TLP2.Controls.Add(Me.LblNbConsul, 4, 1)
		Me.TLP2.Controls.Add(Me.SSCmdRenouvelCom, 5, 2)
		Me.TLP2.Controls.Add(Me.SSRDown, 5, 1)
		Me.TLP2.Controls.Add(Me.SSRUp, 6, 1)
		Me.TLP2.Controls.Add(Me.SSCmdSResult, 1, 2)
		Me.TLP2.Controls.Add(Me.SSCmdanul, 0, 2)
		Me.TLP2.Controls.Add(Me.SSCmdRenouvel, 6, 2)
		Me.TLP2.Controls.Add(Me.CmbLibelEx, 1, 3)
		Me.TLP2.Controls.Add(Me.CmbOldLabo, 2, 5)
		Me.TLP2.Controls.Add(Me.DTPResult, 1, 4)
		Me.TLP2.Controls.Add(Me.SSCommand1, 1, 5)
		Me.TLP2.Controls.Add(Me.Label7, 0, 3)
		Me.TLP2.Controls.Add(Me.Label12, 0, 5)
		Me.TLP2.Controls.Add(Me.Label11, 0, 4)
		Me.TLP2.Controls.Add(Me.TxtComGenOld, 0, 8)
		Me.TLP2.Controls.Add(Me.FisiOldPresc, 0, 6)
		Me.TLP2.Controls.Add(Me.Label9, 0, 7)
		Me.TLP2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP2.Location = New System.Drawing.Point(3, 39)
		Me.TLP2.Name = "TLP2"
		Me.TLP2.RowCount = 9
		Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
		Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
		Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
		Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
		Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
		Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TLP2.Size = New System.Drawing.Size(340, 460)
		Me.TLP2.TabIndex = 71
		'
		'TLP1_P1
		'
		Me.TLP1_P1.AutoSize = True
		Me.TLP1_P1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP1_P1.ColumnCount = 4
		Me.TLP1_P1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.TLP1_P1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TLP1_P1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.TLP1_P1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TLP1_P1.Controls.Add(Me.label2, 0, 0)
		Me.TLP1_P1.Controls.Add(Me.LblNom, 1, 0)
		Me.TLP1_P1.Controls.Add(Me.Label3, 2, 0)
		Me.TLP1_P1.Controls.Add(Me.LblPrenom, 3, 0)
		Me.TLP1_P1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP1_P1.Location = New System.Drawing.Point(0, 2)
		Me.TLP1_P1.Margin = New System.Windows.Forms.Padding(0, 2, 1, 3)
		Me.TLP1_P1.Name = "TLP1_P1"
		Me.TLP1_P1.RowCount = 1
		Me.TLP1_P1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP1_P1.Size = New System.Drawing.Size(345, 18)
		Me.TLP1_P1.TabIndex = 0
		'
		'TLP1_P2
		'
		Me.TLP1_P2.AutoSize = True
		Me.TLP1_P2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP1_P2.ColumnCount = 5
		Me.TLP1_P2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLP1_P2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLP1_P2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLP1_P2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLP1_P2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
		Me.TLP1_P2.Controls.Add(Me.Btannuler, 0, 0)
		Me.TLP1_P2.Controls.Add(Me.BTenregistrer, 1, 0)
		Me.TLP1_P2.Controls.Add(Me.CmdPrint, 2, 0)
		Me.TLP1_P2.Controls.Add(Me.BTfermer, 3, 0)
		Me.TLP1_P2.Controls.Add(Me.Bt_suite, 4, 0)
		Me.TLP1_P2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP1_P2.Location = New System.Drawing.Point(349, 0)
		Me.TLP1_P2.Margin = New System.Windows.Forms.Padding(0)
		Me.TLP1_P2.Name = "TLP1_P2"
		Me.TLP1_P2.RowCount = 1
		Me.TLP1_P2.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP1_P2.Size = New System.Drawing.Size(355, 23)
		Me.TLP1_P2.TabIndex = 1
		'
		'TLP3
		'
		Me.TLP3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP3.ColumnCount = 1
		Me.TLP3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP3.Controls.Add(Me.TLP3_P3, 0, 2)
		Me.TLP3.Controls.Add(Me.TLP3_P1, 0, 0)
		Me.TLP3.Controls.Add(Me.TLP3_P2, 0, 1)
		Me.TLP3.Controls.Add(Me.FisiPresent, 0, 3)
		Me.TLP3.Controls.Add(Me.TLP3_P4, 0, 4)
		Me.TLP3.Controls.Add(Me.FisiPresc, 0, 7)
		Me.TLP3.Controls.Add(Me.panelline, 0, 5)
		Me.TLP3.Controls.Add(Me.Label18, 0, 8)
		Me.TLP3.Controls.Add(Me.TLP3_P5, 0, 6)
		Me.TLP3.Controls.Add(Me.TxtComGen, 0, 9)
		Me.TLP3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP3.Location = New System.Drawing.Point(352, 39)
		Me.TLP3.Name = "TLP3"
		Me.TLP3.RowCount = 10
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
		Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.TLP3.Size = New System.Drawing.Size(349, 460)
		Me.TLP3.TabIndex = 71
		'
		'TLP3_P3
		'
		Me.TLP3_P3.AutoSize = True
		Me.TLP3_P3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP3_P3.ColumnCount = 2
		Me.TLP3_P3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP3_P3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
		Me.TLP3_P3.Controls.Add(Me.SSPanelResUnit, 0, 0)
		Me.TLP3_P3.Controls.Add(Me.CmbExType, 1, 0)
		Me.TLP3_P3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP3_P3.Location = New System.Drawing.Point(0, 73)
		Me.TLP3_P3.Margin = New System.Windows.Forms.Padding(0)
		Me.TLP3_P3.Name = "TLP3_P3"
		Me.TLP3_P3.RowCount = 1
		Me.TLP3_P3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP3_P3.Size = New System.Drawing.Size(349, 23)
		Me.TLP3_P3.TabIndex = 73
		'
		'TLP3_P1
		'
		Me.TLP3_P1.AutoSize = True
		Me.TLP3_P1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP3_P1.ColumnCount = 3
		Me.TLP3_P1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
		Me.TLP3_P1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.TLP3_P1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
		Me.TLP3_P1.Controls.Add(Me.DTPBio, 2, 0)
		Me.TLP3_P1.Controls.Add(Me.Label5, 1, 0)
		Me.TLP3_P1.Controls.Add(Me.Label4, 0, 0)
		Me.TLP3_P1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP3_P1.Location = New System.Drawing.Point(1, 1)
		Me.TLP3_P1.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
		Me.TLP3_P1.Name = "TLP3_P1"
		Me.TLP3_P1.RowCount = 1
		Me.TLP3_P1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3_P1.Size = New System.Drawing.Size(348, 48)
		Me.TLP3_P1.TabIndex = 24
		'
		'TLP3_P2
		'
		Me.TLP3_P2.AutoSize = True
		Me.TLP3_P2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP3_P2.ColumnCount = 3
		Me.TLP3_P2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.TLP3_P2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP3_P2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
		Me.TLP3_P2.Controls.Add(Me.SSPanelFamille, 1, 0)
		Me.TLP3_P2.Controls.Add(Me.CmbFamille, 2, 0)
		Me.TLP3_P2.Controls.Add(Me.SSCmdConfigEx, 0, 0)
		Me.TLP3_P2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP3_P2.Location = New System.Drawing.Point(0, 50)
		Me.TLP3_P2.Margin = New System.Windows.Forms.Padding(0)
		Me.TLP3_P2.Name = "TLP3_P2"
		Me.TLP3_P2.RowCount = 1
		Me.TLP3_P2.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3_P2.Size = New System.Drawing.Size(349, 23)
		Me.TLP3_P2.TabIndex = 25
		'
		'TLP3_P4
		'
		Me.TLP3_P4.AutoSize = True
		Me.TLP3_P4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP3_P4.ColumnCount = 4
		Me.TLP3_P4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLP3_P4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLP3_P4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLP3_P4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TLP3_P4.Controls.Add(Me.CmdCancel, 3, 0)
		Me.TLP3_P4.Controls.Add(Me.CmdAllCancel, 2, 0)
		Me.TLP3_P4.Controls.Add(Me.CmdDown, 1, 0)
		Me.TLP3_P4.Controls.Add(Me.CmdSelecLign, 0, 0)
		Me.TLP3_P4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP3_P4.Location = New System.Drawing.Point(0, 191)
		Me.TLP3_P4.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
		Me.TLP3_P4.Name = "TLP3_P4"
		Me.TLP3_P4.RowCount = 1
		Me.TLP3_P4.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3_P4.Size = New System.Drawing.Size(349, 25)
		Me.TLP3_P4.TabIndex = 27
		'
		'TLP3_P5
		'
		Me.TLP3_P5.AutoSize = True
		Me.TLP3_P5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TLP3_P5.ColumnCount = 3
		Me.TLP3_P5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.TLP3_P5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.TLP3_P5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP3_P5.Controls.Add(Me.TxtLibEx, 1, 1)
		Me.TLP3_P5.Controls.Add(Me.Label8, 0, 1)
		Me.TLP3_P5.Controls.Add(Me.CmdConfigLabo, 1, 0)
		Me.TLP3_P5.Controls.Add(Me.CmbLabo, 2, 0)
		Me.TLP3_P5.Controls.Add(Me.Label10, 0, 0)
		Me.TLP3_P5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP3_P5.Location = New System.Drawing.Point(1, 222)
		Me.TLP3_P5.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
		Me.TLP3_P5.Name = "TLP3_P5"
		Me.TLP3_P5.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
		Me.TLP3_P5.RowCount = 2
		Me.TLP3_P5.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3_P5.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TLP3_P5.Size = New System.Drawing.Size(347, 48)
		Me.TLP3_P5.TabIndex = 28
		'
		'line1
		'
		Me.line1.BackColor = System.Drawing.Color.Silver
		Me.line1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.line1.Location = New System.Drawing.Point(346, 36)
		Me.line1.Margin = New System.Windows.Forms.Padding(0)
		Me.line1.Name = "line1"
		Me.line1.Size = New System.Drawing.Size(3, 466)
		Me.line1.TabIndex = 71
		'
		'line0
		'
		Me.line0.BackColor = System.Drawing.Color.Silver
		Me.TLP0.SetColumnSpan(Me.line0, 3)
		Me.line0.Dock = System.Windows.Forms.DockStyle.Fill
		Me.line0.Location = New System.Drawing.Point(0, 33)
		Me.line0.Margin = New System.Windows.Forms.Padding(0)
		Me.line0.Name = "line0"
		Me.line0.Size = New System.Drawing.Size(704, 3)
		Me.line0.TabIndex = 72
		'
		'Bio_Form
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(861, 533)
		Me.Controls.Add(Me.TLP0)
		Me.Controls.Add(Me.PictureRisize)
		Me.Controls.Add(Me.TxtTel)
		Me.Controls.Add(Me.TxtVille)
		Me.Controls.Add(Me.TxtCp)
		Me.Controls.Add(Me.TxtAd2)
		Me.Controls.Add(Me.TxtAd1)
		Me.Controls.Add(Me.TxtNomLabo)
		Me.Controls.Add(Me.CmdAll)
		Me.Controls.Add(Me.text0)
		Me.Controls.Add(Me.LblAge)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleBuffered = True
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MinimumSize = New System.Drawing.Size(710, 500)
		Me.Name = "Bio_Form"
		Me.Padding = New System.Windows.Forms.Padding(2)
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "0"
		Me.Text = "Biologie"
		CType(Me.PictureRisize, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuStrip3.ResumeLayout(False)
		Me.ContextMenuStrip2.ResumeLayout(False)
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.TLP0.ResumeLayout(False)
		Me.TLP0.PerformLayout()
		Me.TLP2.ResumeLayout(False)
		Me.TLP2.PerformLayout()
		Me.TLP1_P1.ResumeLayout(False)
		Me.TLP1_P1.PerformLayout()
		Me.TLP1_P2.ResumeLayout(False)
		Me.TLP1_P2.PerformLayout()
		Me.TLP3.ResumeLayout(False)
		Me.TLP3.PerformLayout()
		Me.TLP3_P3.ResumeLayout(False)
		Me.TLP3_P3.PerformLayout()
		Me.TLP3_P1.ResumeLayout(False)
		Me.TLP3_P1.PerformLayout()
		Me.TLP3_P2.ResumeLayout(False)
		Me.TLP3_P2.PerformLayout()
		Me.TLP3_P4.ResumeLayout(False)
		Me.TLP3_P4.PerformLayout()
		Me.TLP3_P5.ResumeLayout(False)
		Me.TLP3_P5.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
