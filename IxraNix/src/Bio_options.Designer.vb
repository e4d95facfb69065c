<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bio_options
	#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents SSCmdconfExT As System.Windows.Forms.Button
	Public WithEvents SSCmdConfFamille As System.Windows.Forms.Button
	Public WithEvents CmdEnregistrer As System.Windows.Forms.Button
	Public WithEvents CmdNouveau As System.Windows.Forms.Button
	Public WithEvents CmdQuit As System.Windows.Forms.Button
	Public WithEvents LstExam As System.Windows.Forms.ListBox
	Public WithEvents CmdAll As System.Windows.Forms.Button
	Public WithEvents CmdRechercher As System.Windows.Forms.Button
	Public WithEvents TxtRecherche As System.Windows.Forms.TextBox
	Public WithEvents TxtCommentaire As System.Windows.Forms.TextBox
	Public WithEvents TxtMax As System.Windows.Forms.TextBox
	Public WithEvents TxtMin As System.Windows.Forms.TextBox
	Public WithEvents TxtUnite As System.Windows.Forms.TextBox
	Public WithEvents TxtLibelle As System.Windows.Forms.TextBox
	Public WithEvents CmbFamille As System.Windows.Forms.ComboBox
	Public WithEvents CmbExType As System.Windows.Forms.ComboBox
	Public WithEvents CmdSupprimer As System.Windows.Forms.Button
	Public WithEvents CmdAnnuler As System.Windows.Forms.Button
	Public WithEvents LblDateCreation As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	'IMPORTANT: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bio_options))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.SSCmdconfExT = New System.Windows.Forms.Button()
        Me.SSCmdConfFamille = New System.Windows.Forms.Button()
        Me.CmdEnregistrer = New System.Windows.Forms.Button()
        Me.CmdNouveau = New System.Windows.Forms.Button()
        Me.CmdQuit = New System.Windows.Forms.Button()
        Me.LstExam = New System.Windows.Forms.ListBox()
        Me.CmdAll = New System.Windows.Forms.Button()
        Me.CmdRechercher = New System.Windows.Forms.Button()
        Me.TxtRecherche = New System.Windows.Forms.TextBox()
        Me.TxtCommentaire = New System.Windows.Forms.TextBox()
        Me.TxtMax = New System.Windows.Forms.TextBox()
        Me.TxtMin = New System.Windows.Forms.TextBox()
        Me.TxtUnite = New System.Windows.Forms.TextBox()
        Me.TxtLibelle = New System.Windows.Forms.TextBox()
        Me.CmbFamille = New System.Windows.Forms.ComboBox()
        Me.CmbExType = New System.Windows.Forms.ComboBox()
        Me.CmdSupprimer = New System.Windows.Forms.Button()
        Me.CmdAnnuler = New System.Windows.Forms.Button()
        Me.LblDateCreation = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SSPanelFamille = New System.Windows.Forms.Label()
        Me.SSPanelExType = New System.Windows.Forms.Label()
        Me.BtSupprimer = New System.Windows.Forms.Button()
        Me.BtQuit = New System.Windows.Forms.Button()
        Me.BtRechercher = New System.Windows.Forms.Button()
        Me.LstExam2 = New System.Windows.Forms.ListBox()
        Me.TxtRechercher2 = New System.Windows.Forms.TextBox()
        Me.btNouveau = New System.Windows.Forms.Button()
        Me.TLP2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TLP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtLibelle2 = New System.Windows.Forms.TextBox()
        Me.BtAnnuler = New System.Windows.Forms.Button()
        Me.BtEnregistrer = New System.Windows.Forms.Button()
        Me.TLP2.SuspendLayout
        Me.TLP1.SuspendLayout
        Me.SuspendLayout
        '
        'SSCmdconfExT
        '
        Me.SSCmdconfExT.AutoSize = true
        Me.SSCmdconfExT.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCmdconfExT.BackColor = System.Drawing.Color.Transparent
        Me.SSCmdconfExT.Location = New System.Drawing.Point(334, 82)
        Me.SSCmdconfExT.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.SSCmdconfExT.Name = "SSCmdconfExT"
        Me.SSCmdconfExT.Size = New System.Drawing.Size(24, 23)
        Me.SSCmdconfExT.TabIndex = 25
        Me.SSCmdconfExT.Text = "E"
        Me.SSCmdconfExT.UseVisualStyleBackColor = false
        '
        'SSCmdConfFamille
        '
        Me.SSCmdConfFamille.AutoSize = true
        Me.SSCmdConfFamille.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCmdConfFamille.BackColor = System.Drawing.Color.Transparent
        Me.SSCmdConfFamille.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCmdConfFamille.Location = New System.Drawing.Point(334, 44)
        Me.SSCmdConfFamille.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.SSCmdConfFamille.Name = "SSCmdConfFamille"
        Me.SSCmdConfFamille.Size = New System.Drawing.Size(24, 23)
        Me.SSCmdConfFamille.TabIndex = 24
        Me.SSCmdConfFamille.Text = "E"
        Me.SSCmdConfFamille.UseVisualStyleBackColor = false
        '
        'CmdEnregistrer
        '
        Me.CmdEnregistrer.AutoSize = true
        Me.CmdEnregistrer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdEnregistrer.BackColor = System.Drawing.Color.Transparent
        Me.CmdEnregistrer.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEnregistrer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdEnregistrer.Enabled = false
        Me.CmdEnregistrer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEnregistrer.Location = New System.Drawing.Point(660, 329)
        Me.CmdEnregistrer.Name = "CmdEnregistrer"
        Me.CmdEnregistrer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEnregistrer.Size = New System.Drawing.Size(93, 23)
        Me.CmdEnregistrer.TabIndex = 13
        Me.CmdEnregistrer.Text = "Enre&gistrer"
        Me.CmdEnregistrer.UseVisualStyleBackColor = false
        '
        'CmdNouveau
        '
        Me.CmdNouveau.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.CmdNouveau.AutoSize = true
        Me.CmdNouveau.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdNouveau.BackColor = System.Drawing.Color.Transparent
        Me.CmdNouveau.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNouveau.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNouveau.Location = New System.Drawing.Point(517, 329)
        Me.CmdNouveau.Name = "CmdNouveau"
        Me.CmdNouveau.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNouveau.Size = New System.Drawing.Size(67, 23)
        Me.CmdNouveau.TabIndex = 12
        Me.CmdNouveau.Text = " &Nouveau "
        Me.CmdNouveau.UseVisualStyleBackColor = false
        '
        'CmdQuit
        '
        Me.CmdQuit.AutoSize = true
        Me.CmdQuit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdQuit.BackColor = System.Drawing.Color.Transparent
        Me.CmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdQuit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdQuit.Location = New System.Drawing.Point(826, 329)
        Me.CmdQuit.Name = "CmdQuit"
        Me.CmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdQuit.Size = New System.Drawing.Size(57, 23)
        Me.CmdQuit.TabIndex = 10
        Me.CmdQuit.Text = "Fer&mer"
        Me.CmdQuit.UseVisualStyleBackColor = false
        '
        'LstExam
        '
        Me.LstExam.BackColor = System.Drawing.SystemColors.Window
        Me.TLP1.SetColumnSpan(Me.LstExam, 3)
        Me.LstExam.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstExam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstExam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstExam.Location = New System.Drawing.Point(3, 29)
        Me.LstExam.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.LstExam.Name = "LstExam"
        Me.LstExam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TLP1.SetRowSpan(Me.LstExam, 9)
        Me.LstExam.Size = New System.Drawing.Size(328, 323)
        Me.LstExam.TabIndex = 9
        '
        'CmdAll
        '
        Me.CmdAll.AutoSize = true
        Me.CmdAll.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdAll.BackColor = System.Drawing.Color.Transparent
        Me.CmdAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAll.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdAll.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2,Byte))
        Me.CmdAll.ForeColor = System.Drawing.Color.Maroon
        Me.CmdAll.Image = CType(resources.GetObject("CmdAll.Image"),System.Drawing.Image)
        Me.CmdAll.Location = New System.Drawing.Point(3, 3)
        Me.CmdAll.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.CmdAll.MinimumSize = New System.Drawing.Size(23, 23)
        Me.CmdAll.Name = "CmdAll"
        Me.CmdAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAll.Size = New System.Drawing.Size(23, 23)
        Me.CmdAll.TabIndex = 8
        Me.CmdAll.UseVisualStyleBackColor = false
        '
        'CmdRechercher
        '
        Me.CmdRechercher.AutoSize = true
        Me.CmdRechercher.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdRechercher.BackColor = System.Drawing.Color.Transparent
        Me.CmdRechercher.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRechercher.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdRechercher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRechercher.Location = New System.Drawing.Point(258, 3)
        Me.CmdRechercher.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.CmdRechercher.Name = "CmdRechercher"
        Me.CmdRechercher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRechercher.Size = New System.Drawing.Size(73, 23)
        Me.CmdRechercher.TabIndex = 7
        Me.CmdRechercher.Text = "&Rechercher"
        Me.CmdRechercher.UseVisualStyleBackColor = false
        '
        'TxtRecherche
        '
        Me.TxtRecherche.AcceptsReturn = true
        Me.TxtRecherche.BackColor = System.Drawing.SystemColors.Window
        Me.TxtRecherche.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtRecherche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtRecherche.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtRecherche.Location = New System.Drawing.Point(26, 5)
        Me.TxtRecherche.Margin = New System.Windows.Forms.Padding(0, 5, 0, 3)
        Me.TxtRecherche.MaxLength = 25
        Me.TxtRecherche.Name = "TxtRecherche"
        Me.TxtRecherche.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtRecherche.Size = New System.Drawing.Size(229, 20)
        Me.TxtRecherche.TabIndex = 6
        '
        'TxtCommentaire
        '
        Me.TxtCommentaire.AcceptsReturn = true
        Me.TxtCommentaire.BackColor = System.Drawing.SystemColors.Window
        Me.TLP1.SetColumnSpan(Me.TxtCommentaire, 7)
        Me.TxtCommentaire.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCommentaire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtCommentaire.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCommentaire.Location = New System.Drawing.Point(334, 161)
        Me.TxtCommentaire.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TxtCommentaire.MaxLength = 255
        Me.TxtCommentaire.Multiline = true
        Me.TxtCommentaire.Name = "TxtCommentaire"
        Me.TxtCommentaire.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCommentaire.Size = New System.Drawing.Size(559, 165)
        Me.TxtCommentaire.TabIndex = 5
        '
        'TxtMax
        '
        Me.TxtMax.AcceptsReturn = true
        Me.TxtMax.BackColor = System.Drawing.SystemColors.Window
        Me.TLP1.SetColumnSpan(Me.TxtMax, 2)
        Me.TxtMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMax.Location = New System.Drawing.Point(823, 123)
        Me.TxtMax.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.TxtMax.MaxLength = 50
        Me.TxtMax.Name = "TxtMax"
        Me.TxtMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMax.Size = New System.Drawing.Size(70, 20)
        Me.TxtMax.TabIndex = 4
        '
        'TxtMin
        '
        Me.TxtMin.AcceptsReturn = true
        Me.TxtMin.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMin.Location = New System.Drawing.Point(756, 123)
        Me.TxtMin.Margin = New System.Windows.Forms.Padding(0)
        Me.TxtMin.MaxLength = 50
        Me.TxtMin.Name = "TxtMin"
        Me.TxtMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMin.Size = New System.Drawing.Size(67, 20)
        Me.TxtMin.TabIndex = 3
        '
        'TxtUnite
        '
        Me.TxtUnite.AcceptsReturn = true
        Me.TxtUnite.BackColor = System.Drawing.SystemColors.Window
        Me.TxtUnite.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtUnite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtUnite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtUnite.Location = New System.Drawing.Point(657, 123)
        Me.TxtUnite.Margin = New System.Windows.Forms.Padding(0)
        Me.TxtUnite.MaxLength = 50
        Me.TxtUnite.Name = "TxtUnite"
        Me.TxtUnite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtUnite.Size = New System.Drawing.Size(99, 20)
        Me.TxtUnite.TabIndex = 2
        '
        'TxtLibelle
        '
        Me.TxtLibelle.AcceptsReturn = true
        Me.TxtLibelle.BackColor = System.Drawing.SystemColors.Window
        Me.TLP1.SetColumnSpan(Me.TxtLibelle, 3)
        Me.TxtLibelle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtLibelle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtLibelle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtLibelle.Location = New System.Drawing.Point(334, 123)
        Me.TxtLibelle.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TxtLibelle.MaxLength = 255
        Me.TxtLibelle.Name = "TxtLibelle"
        Me.TxtLibelle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtLibelle.Size = New System.Drawing.Size(323, 20)
        Me.TxtLibelle.TabIndex = 1
        '
        'CmbFamille
        '
        Me.CmbFamille.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.TLP1.SetColumnSpan(Me.CmbFamille, 6)
        Me.CmbFamille.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFamille.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbFamille.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFamille.Location = New System.Drawing.Point(358, 45)
        Me.CmbFamille.Margin = New System.Windows.Forms.Padding(0, 1, 3, 0)
        Me.CmbFamille.Name = "CmbFamille"
        Me.CmbFamille.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFamille.Size = New System.Drawing.Size(535, 21)
        Me.CmbFamille.TabIndex = 20
        '
        'CmbExType
        '
        Me.CmbExType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.TLP1.SetColumnSpan(Me.CmbExType, 6)
        Me.CmbExType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbExType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbExType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbExType.Location = New System.Drawing.Point(358, 83)
        Me.CmbExType.Margin = New System.Windows.Forms.Padding(0, 1, 3, 0)
        Me.CmbExType.Name = "CmbExType"
        Me.CmbExType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbExType.Size = New System.Drawing.Size(535, 21)
        Me.CmbExType.TabIndex = 21
        '
        'CmdSupprimer
        '
        Me.CmdSupprimer.AutoSize = true
        Me.CmdSupprimer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdSupprimer.BackColor = System.Drawing.Color.Transparent
        Me.CmdSupprimer.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSupprimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdSupprimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSupprimer.Location = New System.Drawing.Point(590, 329)
        Me.CmdSupprimer.Name = "CmdSupprimer"
        Me.CmdSupprimer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSupprimer.Size = New System.Drawing.Size(64, 23)
        Me.CmdSupprimer.TabIndex = 11
        Me.CmdSupprimer.Text = "&Supprimer"
        Me.CmdSupprimer.UseVisualStyleBackColor = false
        '
        'CmdAnnuler
        '
        Me.CmdAnnuler.AutoSize = true
        Me.CmdAnnuler.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdAnnuler.BackColor = System.Drawing.Color.Transparent
        Me.CmdAnnuler.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnuler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdAnnuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnuler.Location = New System.Drawing.Point(759, 329)
        Me.CmdAnnuler.Name = "CmdAnnuler"
        Me.CmdAnnuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnuler.Size = New System.Drawing.Size(61, 23)
        Me.CmdAnnuler.TabIndex = 19
        Me.CmdAnnuler.Text = "&Annluer"
        Me.CmdAnnuler.UseVisualStyleBackColor = false
        '
        'LblDateCreation
        '
        Me.LblDateCreation.BackColor = System.Drawing.Color.Transparent
        Me.TLP1.SetColumnSpan(Me.LblDateCreation, 7)
        Me.LblDateCreation.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDateCreation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDateCreation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblDateCreation.ForeColor = System.Drawing.Color.Black
        Me.LblDateCreation.Location = New System.Drawing.Point(334, 0)
        Me.LblDateCreation.Name = "LblDateCreation"
        Me.LblDateCreation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDateCreation.Size = New System.Drawing.Size(559, 29)
        Me.LblDateCreation.TabIndex = 0
        Me.LblDateCreation.Text = "Examen"
        Me.LblDateCreation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = true
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TLP1.SetColumnSpan(Me.Label1, 7)
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(334, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(559, 15)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Commentaire"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = true
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP1.SetColumnSpan(Me.Label5, 2)
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(823, 108)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(70, 15)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Max"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = true
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(756, 108)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(67, 15)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Min"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = true
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(657, 108)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(99, 15)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Unité"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = true
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP1.SetColumnSpan(Me.Label2, 3)
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(334, 108)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(323, 15)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Libellé de l'examen"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SSPanelFamille
        '
        Me.SSPanelFamille.AutoSize = true
        Me.SSPanelFamille.BackColor = System.Drawing.Color.Transparent
        Me.SSPanelFamille.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TLP1.SetColumnSpan(Me.SSPanelFamille, 7)
        Me.SSPanelFamille.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSPanelFamille.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SSPanelFamille.ForeColor = System.Drawing.Color.Black
        Me.SSPanelFamille.Location = New System.Drawing.Point(334, 29)
        Me.SSPanelFamille.Name = "SSPanelFamille"
        Me.SSPanelFamille.Size = New System.Drawing.Size(559, 15)
        Me.SSPanelFamille.TabIndex = 27
        Me.SSPanelFamille.Text = "Famille"
        Me.SSPanelFamille.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SSPanelExType
        '
        Me.SSPanelExType.AutoSize = true
        Me.SSPanelExType.BackColor = System.Drawing.Color.Transparent
        Me.SSPanelExType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TLP1.SetColumnSpan(Me.SSPanelExType, 7)
        Me.SSPanelExType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSPanelExType.ForeColor = System.Drawing.Color.Black
        Me.SSPanelExType.Location = New System.Drawing.Point(334, 67)
        Me.SSPanelExType.Name = "SSPanelExType"
        Me.SSPanelExType.Size = New System.Drawing.Size(559, 15)
        Me.SSPanelExType.TabIndex = 28
        Me.SSPanelExType.Text = "Examens Types"
        Me.SSPanelExType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtSupprimer
        '
        Me.BtSupprimer.AutoSize = true
        Me.BtSupprimer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtSupprimer.BackColor = System.Drawing.SystemColors.Control
        Me.BtSupprimer.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtSupprimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSupprimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtSupprimer.Location = New System.Drawing.Point(236, 174)
        Me.BtSupprimer.Name = "BtSupprimer"
        Me.BtSupprimer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtSupprimer.Size = New System.Drawing.Size(64, 23)
        Me.BtSupprimer.TabIndex = 37
        Me.BtSupprimer.Text = "&Supprimer"
        Me.BtSupprimer.UseVisualStyleBackColor = true
        '
        'BtQuit
        '
        Me.BtQuit.AutoSize = true
        Me.BtQuit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtQuit.BackColor = System.Drawing.SystemColors.Control
        Me.BtQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtQuit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtQuit.Location = New System.Drawing.Point(306, 174)
        Me.BtQuit.Name = "BtQuit"
        Me.BtQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtQuit.Size = New System.Drawing.Size(60, 23)
        Me.BtQuit.TabIndex = 36
        Me.BtQuit.Text = "&Fermer"
        Me.BtQuit.UseVisualStyleBackColor = true
        '
        'BtRechercher
        '
        Me.BtRechercher.AutoSize = true
        Me.BtRechercher.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtRechercher.BackColor = System.Drawing.SystemColors.Control
        Me.TLP2.SetColumnSpan(Me.BtRechercher, 2)
        Me.BtRechercher.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtRechercher.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtRechercher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtRechercher.Location = New System.Drawing.Point(303, 3)
        Me.BtRechercher.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.BtRechercher.Name = "BtRechercher"
        Me.BtRechercher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtRechercher.Size = New System.Drawing.Size(73, 23)
        Me.BtRechercher.TabIndex = 38
        Me.BtRechercher.Text = "&Rechercher"
        Me.BtRechercher.UseVisualStyleBackColor = true
        '
        'LstExam2
        '
        Me.LstExam2.BackColor = System.Drawing.SystemColors.Window
        Me.TLP2.SetColumnSpan(Me.LstExam2, 5)
        Me.LstExam2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstExam2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstExam2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstExam2.Location = New System.Drawing.Point(3, 29)
        Me.LstExam2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LstExam2.Name = "LstExam2"
        Me.LstExam2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstExam2.Size = New System.Drawing.Size(373, 142)
        Me.LstExam2.TabIndex = 40
        '
        'TxtRechercher2
        '
        Me.TxtRechercher2.AcceptsReturn = true
        Me.TxtRechercher2.BackColor = System.Drawing.SystemColors.Window
        Me.TLP2.SetColumnSpan(Me.TxtRechercher2, 3)
        Me.TxtRechercher2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtRechercher2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtRechercher2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtRechercher2.Location = New System.Drawing.Point(3, 4)
        Me.TxtRechercher2.Margin = New System.Windows.Forms.Padding(3, 4, 0, 3)
        Me.TxtRechercher2.MaxLength = 25
        Me.TxtRechercher2.Name = "TxtRechercher2"
        Me.TxtRechercher2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtRechercher2.Size = New System.Drawing.Size(300, 20)
        Me.TxtRechercher2.TabIndex = 39
        '
        'btNouveau
        '
        Me.btNouveau.AutoSize = true
        Me.btNouveau.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btNouveau.BackColor = System.Drawing.SystemColors.Control
        Me.btNouveau.Cursor = System.Windows.Forms.Cursors.Default
        Me.btNouveau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btNouveau.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btNouveau.Location = New System.Drawing.Point(169, 174)
        Me.btNouveau.Name = "btNouveau"
        Me.btNouveau.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btNouveau.Size = New System.Drawing.Size(61, 23)
        Me.btNouveau.TabIndex = 35
        Me.btNouveau.Text = "&Nouveau"
        Me.btNouveau.UseVisualStyleBackColor = true
        '
        'TLP2
        '
        Me.TLP2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP2.BackColor = System.Drawing.Color.Transparent
        Me.TLP2.ColumnCount = 5
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10!))
        Me.TLP2.Controls.Add(Me.BtRechercher, 3, 0)
        Me.TLP2.Controls.Add(Me.TxtRechercher2, 0, 0)
        Me.TLP2.Controls.Add(Me.BtSupprimer, 2, 2)
        Me.TLP2.Controls.Add(Me.btNouveau, 1, 2)
        Me.TLP2.Controls.Add(Me.LstExam2, 0, 1)
        Me.TLP2.Controls.Add(Me.BtQuit, 3, 2)
        Me.TLP2.Controls.Add(Me.TextBox1, 0, 2)
        Me.TLP2.Location = New System.Drawing.Point(21, 367)
        Me.TLP2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP2.Name = "TLP2"
        Me.TLP2.RowCount = 3
        Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP2.Size = New System.Drawing.Size(379, 200)
        Me.TLP2.TabIndex = 30
        Me.TLP2.Visible = false
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(3, 174)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(160, 20)
        Me.TextBox1.TabIndex = 41
        '
        'TLP1
        '
        Me.TLP1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP1.BackColor = System.Drawing.Color.Transparent
        Me.TLP1.ColumnCount = 10
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10!))
        Me.TLP1.Controls.Add(Me.CmdQuit, 8, 9)
        Me.TLP1.Controls.Add(Me.CmdNouveau, 4, 9)
        Me.TLP1.Controls.Add(Me.Label5, 8, 5)
        Me.TLP1.Controls.Add(Me.TxtLibelle, 3, 6)
        Me.TLP1.Controls.Add(Me.Label4, 7, 5)
        Me.TLP1.Controls.Add(Me.TxtUnite, 6, 6)
        Me.TLP1.Controls.Add(Me.TxtMin, 7, 6)
        Me.TLP1.Controls.Add(Me.Label2, 3, 5)
        Me.TLP1.Controls.Add(Me.TxtMax, 8, 6)
        Me.TLP1.Controls.Add(Me.TxtCommentaire, 3, 8)
        Me.TLP1.Controls.Add(Me.SSPanelExType, 3, 3)
        Me.TLP1.Controls.Add(Me.CmdSupprimer, 5, 9)
        Me.TLP1.Controls.Add(Me.SSCmdconfExT, 3, 4)
        Me.TLP1.Controls.Add(Me.Label1, 3, 7)
        Me.TLP1.Controls.Add(Me.SSPanelFamille, 3, 1)
        Me.TLP1.Controls.Add(Me.SSCmdConfFamille, 3, 2)
        Me.TLP1.Controls.Add(Me.CmbFamille, 4, 2)
        Me.TLP1.Controls.Add(Me.CmdEnregistrer, 6, 9)
        Me.TLP1.Controls.Add(Me.CmdAnnuler, 7, 9)
        Me.TLP1.Controls.Add(Me.CmdAll, 0, 0)
        Me.TLP1.Controls.Add(Me.CmbExType, 4, 4)
        Me.TLP1.Controls.Add(Me.LstExam, 0, 1)
        Me.TLP1.Controls.Add(Me.TxtRecherche, 1, 0)
        Me.TLP1.Controls.Add(Me.CmdRechercher, 2, 0)
        Me.TLP1.Controls.Add(Me.LblDateCreation, 3, 0)
        Me.TLP1.Controls.Add(Me.Label3, 6, 5)
        Me.TLP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP1.Location = New System.Drawing.Point(0, 0)
        Me.TLP1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP1.Name = "TLP1"
        Me.TLP1.RowCount = 10
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP1.Size = New System.Drawing.Size(896, 355)
        Me.TLP1.TabIndex = 31
        '
        'TxtLibelle2
        '
        Me.TxtLibelle2.AcceptsReturn = true
        Me.TxtLibelle2.BackColor = System.Drawing.SystemColors.Info
        Me.TxtLibelle2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtLibelle2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtLibelle2.Location = New System.Drawing.Point(1576, 12)
        Me.TxtLibelle2.MaxLength = 255
        Me.TxtLibelle2.Name = "TxtLibelle2"
        Me.TxtLibelle2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtLibelle2.Size = New System.Drawing.Size(317, 20)
        Me.TxtLibelle2.TabIndex = 33
        Me.TxtLibelle2.Visible = false
        '
        'BtAnnuler
        '
        Me.BtAnnuler.BackColor = System.Drawing.SystemColors.Control
        Me.BtAnnuler.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtAnnuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtAnnuler.Location = New System.Drawing.Point(1576, 46)
        Me.BtAnnuler.Name = "BtAnnuler"
        Me.BtAnnuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtAnnuler.Size = New System.Drawing.Size(64, 19)
        Me.BtAnnuler.TabIndex = 36
        Me.BtAnnuler.Text = "&Annuler"
        Me.BtAnnuler.UseVisualStyleBackColor = false
        Me.BtAnnuler.Visible = false
        '
        'BtEnregistrer
        '
        Me.BtEnregistrer.BackColor = System.Drawing.SystemColors.Control
        Me.BtEnregistrer.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtEnregistrer.Enabled = false
        Me.BtEnregistrer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtEnregistrer.Location = New System.Drawing.Point(1576, 87)
        Me.BtEnregistrer.Name = "BtEnregistrer"
        Me.BtEnregistrer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtEnregistrer.Size = New System.Drawing.Size(64, 19)
        Me.BtEnregistrer.TabIndex = 37
        Me.BtEnregistrer.Text = "&Enregistrer"
        Me.BtEnregistrer.UseVisualStyleBackColor = false
        Me.BtEnregistrer.Visible = false
        '
        'Bio_options
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Red
        Me.ClientSize = New System.Drawing.Size(896, 355)
        Me.Controls.Add(Me.TLP1)
        Me.Controls.Add(Me.TLP2)
        Me.Controls.Add(Me.BtEnregistrer)
        Me.Controls.Add(Me.BtAnnuler)
        Me.Controls.Add(Me.TxtLibelle2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = true
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(271, 257)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "Bio_options"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration des examens"
        Me.TLP2.ResumeLayout(false)
        Me.TLP2.PerformLayout
        Me.TLP1.ResumeLayout(false)
        Me.TLP1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
	Friend WithEvents SSPanelFamille As System.Windows.Forms.Label
	Friend WithEvents SSPanelExType As System.Windows.Forms.Label
    Public WithEvents BtRechercher As System.Windows.Forms.Button
	Public WithEvents LstExam2 As System.Windows.Forms.ListBox
    Public WithEvents TxtRechercher2 As System.Windows.Forms.TextBox
    Public WithEvents BtSupprimer As System.Windows.Forms.Button
    Public WithEvents BtQuit As System.Windows.Forms.Button
	Public WithEvents btNouveau As System.Windows.Forms.Button
	Friend WithEvents TLP1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents TxtLibelle2 As System.Windows.Forms.TextBox
	Public WithEvents BtAnnuler As System.Windows.Forms.Button
	Public WithEvents BtEnregistrer As System.Windows.Forms.Button
	Friend WithEvents TLP2 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
#End Region 
End Class
