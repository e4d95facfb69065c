<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bio_Labo
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Acp As System.Windows.Forms.TextBox
	Public WithEvents ComboAville As System.Windows.Forms.ComboBox
	Public WithEvents CmdNouveau As System.Windows.Forms.Button
	Public WithEvents ListViewLabo As System.Windows.Forms.ListView
	Public WithEvents CmdFermer As System.Windows.Forms.Button
	Public WithEvents TxtEmail As System.Windows.Forms.TextBox
	Public WithEvents TxtFax As System.Windows.Forms.TextBox
	Public WithEvents TxtTel2 As System.Windows.Forms.TextBox
	Public WithEvents TxtTel1 As System.Windows.Forms.TextBox
	Public WithEvents TxtAd2 As System.Windows.Forms.TextBox
	Public WithEvents TxtAd1 As System.Windows.Forms.TextBox
	Public WithEvents TxtRespLabo As System.Windows.Forms.TextBox
	Public WithEvents TxtNomLabo As System.Windows.Forms.TextBox
	Public WithEvents CmdEnregLabo As System.Windows.Forms.Button
	Public WithEvents CmdSupLabo As System.Windows.Forms.Button
	Public WithEvents CmdAnnul As System.Windows.Forms.Button
	Public WithEvents LblDateCreation As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bio_Labo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Acp = New System.Windows.Forms.TextBox()
        Me.ComboAville = New System.Windows.Forms.ComboBox()
        Me.CmdNouveau = New System.Windows.Forms.Button()
        Me.ListViewLabo = New System.Windows.Forms.ListView()
        Me.CmdFermer = New System.Windows.Forms.Button()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.TxtFax = New System.Windows.Forms.TextBox()
        Me.TxtTel2 = New System.Windows.Forms.TextBox()
        Me.TxtTel1 = New System.Windows.Forms.TextBox()
        Me.TxtAd2 = New System.Windows.Forms.TextBox()
        Me.TxtAd1 = New System.Windows.Forms.TextBox()
        Me.TxtRespLabo = New System.Windows.Forms.TextBox()
        Me.TxtNomLabo = New System.Windows.Forms.TextBox()
        Me.CmdEnregLabo = New System.Windows.Forms.Button()
        Me.CmdSupLabo = New System.Windows.Forms.Button()
        Me.CmdAnnul = New System.Windows.Forms.Button()
        Me.LblDateCreation = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox_sizecombo = New System.Windows.Forms.TextBox()
        Me.TLP0.SuspendLayout()
        Me.TLP1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Acp
        '
        Me.Acp.AcceptsReturn = True
        Me.Acp.BackColor = System.Drawing.SystemColors.Window
        Me.Acp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Acp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Acp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Acp.Location = New System.Drawing.Point(446, 107)
        Me.Acp.MaxLength = 0
        Me.Acp.Name = "Acp"
        Me.Acp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Acp.Size = New System.Drawing.Size(183, 20)
        Me.Acp.TabIndex = 5
        '
        'ComboAville
        '
        Me.ComboAville.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0.SetColumnSpan(Me.ComboAville, 2)
        Me.ComboAville.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboAville.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboAville.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboAville.Location = New System.Drawing.Point(446, 133)
        Me.ComboAville.Name = "ComboAville"
        Me.ComboAville.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboAville.Size = New System.Drawing.Size(372, 21)
        Me.ComboAville.TabIndex = 6
        '
        'CmdNouveau
        '
        Me.CmdNouveau.AutoSize = True
        Me.CmdNouveau.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdNouveau.BackColor = System.Drawing.Color.Transparent
        Me.CmdNouveau.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNouveau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdNouveau.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNouveau.Location = New System.Drawing.Point(3, 3)
        Me.CmdNouveau.Name = "CmdNouveau"
        Me.CmdNouveau.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNouveau.Size = New System.Drawing.Size(94, 23)
        Me.CmdNouveau.TabIndex = 11
        Me.CmdNouveau.Text = "&Nouveau"
        Me.CmdNouveau.UseVisualStyleBackColor = False
        '
        'ListViewLabo
        '
        Me.ListViewLabo.BackColor = System.Drawing.SystemColors.Window
        Me.ListViewLabo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewLabo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListViewLabo.FullRowSelect = True
        Me.ListViewLabo.GridLines = True
        Me.ListViewLabo.HideSelection = False
        Me.ListViewLabo.Location = New System.Drawing.Point(3, 29)
        Me.ListViewLabo.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.ListViewLabo.Name = "ListViewLabo"
        Me.TLP0.SetRowSpan(Me.ListViewLabo, 10)
        Me.ListViewLabo.Size = New System.Drawing.Size(294, 309)
        Me.ListViewLabo.TabIndex = 0
        Me.ListViewLabo.UseCompatibleStateImageBehavior = False
        Me.ListViewLabo.View = System.Windows.Forms.View.Details
        '
        'CmdFermer
        '
        Me.CmdFermer.AutoSize = True
        Me.CmdFermer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdFermer.BackColor = System.Drawing.Color.Transparent
        Me.CmdFermer.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdFermer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFermer.Location = New System.Drawing.Point(403, 3)
        Me.CmdFermer.Name = "CmdFermer"
        Me.CmdFermer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdFermer.Size = New System.Drawing.Size(94, 23)
        Me.CmdFermer.TabIndex = 15
        Me.CmdFermer.Text = "&Fermer"
        Me.CmdFermer.UseVisualStyleBackColor = False
        '
        'TxtEmail
        '
        Me.TxtEmail.AcceptsReturn = True
        Me.TxtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0.SetColumnSpan(Me.TxtEmail, 2)
        Me.TxtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEmail.Location = New System.Drawing.Point(446, 238)
        Me.TxtEmail.MaxLength = 50
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEmail.Size = New System.Drawing.Size(372, 20)
        Me.TxtEmail.TabIndex = 10
        '
        'TxtFax
        '
        Me.TxtFax.AcceptsReturn = True
        Me.TxtFax.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0.SetColumnSpan(Me.TxtFax, 2)
        Me.TxtFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFax.Location = New System.Drawing.Point(446, 212)
        Me.TxtFax.MaxLength = 50
        Me.TxtFax.Name = "TxtFax"
        Me.TxtFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFax.Size = New System.Drawing.Size(372, 20)
        Me.TxtFax.TabIndex = 9
        '
        'TxtTel2
        '
        Me.TxtTel2.AcceptsReturn = True
        Me.TxtTel2.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTel2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtTel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTel2.Location = New System.Drawing.Point(446, 186)
        Me.TxtTel2.MaxLength = 50
        Me.TxtTel2.Name = "TxtTel2"
        Me.TxtTel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTel2.Size = New System.Drawing.Size(183, 20)
        Me.TxtTel2.TabIndex = 8
        '
        'TxtTel1
        '
        Me.TxtTel1.AcceptsReturn = True
        Me.TxtTel1.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTel1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtTel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTel1.Location = New System.Drawing.Point(446, 160)
        Me.TxtTel1.MaxLength = 50
        Me.TxtTel1.Name = "TxtTel1"
        Me.TxtTel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTel1.Size = New System.Drawing.Size(183, 20)
        Me.TxtTel1.TabIndex = 7
        '
        'TxtAd2
        '
        Me.TxtAd2.AcceptsReturn = True
        Me.TxtAd2.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0.SetColumnSpan(Me.TxtAd2, 2)
        Me.TxtAd2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAd2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtAd2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAd2.Location = New System.Drawing.Point(446, 81)
        Me.TxtAd2.MaxLength = 50
        Me.TxtAd2.Name = "TxtAd2"
        Me.TxtAd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAd2.Size = New System.Drawing.Size(372, 20)
        Me.TxtAd2.TabIndex = 4
        '
        'TxtAd1
        '
        Me.TxtAd1.AcceptsReturn = True
        Me.TxtAd1.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0.SetColumnSpan(Me.TxtAd1, 2)
        Me.TxtAd1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAd1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtAd1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAd1.Location = New System.Drawing.Point(446, 55)
        Me.TxtAd1.MaxLength = 50
        Me.TxtAd1.Name = "TxtAd1"
        Me.TxtAd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAd1.Size = New System.Drawing.Size(372, 20)
        Me.TxtAd1.TabIndex = 3
        '
        'TxtRespLabo
        '
        Me.TxtRespLabo.AcceptsReturn = True
        Me.TxtRespLabo.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0.SetColumnSpan(Me.TxtRespLabo, 2)
        Me.TxtRespLabo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtRespLabo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtRespLabo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtRespLabo.Location = New System.Drawing.Point(446, 29)
        Me.TxtRespLabo.MaxLength = 50
        Me.TxtRespLabo.Name = "TxtRespLabo"
        Me.TxtRespLabo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtRespLabo.Size = New System.Drawing.Size(372, 20)
        Me.TxtRespLabo.TabIndex = 2
        '
        'TxtNomLabo
        '
        Me.TxtNomLabo.AcceptsReturn = True
        Me.TxtNomLabo.BackColor = System.Drawing.SystemColors.Window
        Me.TLP0.SetColumnSpan(Me.TxtNomLabo, 2)
        Me.TxtNomLabo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNomLabo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNomLabo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNomLabo.Location = New System.Drawing.Point(446, 3)
        Me.TxtNomLabo.MaxLength = 255
        Me.TxtNomLabo.Name = "TxtNomLabo"
        Me.TxtNomLabo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNomLabo.Size = New System.Drawing.Size(372, 20)
        Me.TxtNomLabo.TabIndex = 1
        '
        'CmdEnregLabo
        '
        Me.CmdEnregLabo.AutoSize = True
        Me.CmdEnregLabo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdEnregLabo.BackColor = System.Drawing.Color.Transparent
        Me.CmdEnregLabo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEnregLabo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdEnregLabo.Enabled = False
        Me.CmdEnregLabo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEnregLabo.Location = New System.Drawing.Point(203, 3)
        Me.CmdEnregLabo.Name = "CmdEnregLabo"
        Me.CmdEnregLabo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEnregLabo.Size = New System.Drawing.Size(94, 23)
        Me.CmdEnregLabo.TabIndex = 13
        Me.CmdEnregLabo.Text = "&Enregistrer"
        Me.CmdEnregLabo.UseVisualStyleBackColor = False
        '
        'CmdSupLabo
        '
        Me.CmdSupLabo.AutoSize = True
        Me.CmdSupLabo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdSupLabo.BackColor = System.Drawing.Color.Transparent
        Me.CmdSupLabo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSupLabo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdSupLabo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSupLabo.Location = New System.Drawing.Point(103, 3)
        Me.CmdSupLabo.Name = "CmdSupLabo"
        Me.CmdSupLabo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSupLabo.Size = New System.Drawing.Size(94, 23)
        Me.CmdSupLabo.TabIndex = 12
        Me.CmdSupLabo.Text = "&Supprimer"
        Me.CmdSupLabo.UseVisualStyleBackColor = False
        '
        'CmdAnnul
        '
        Me.CmdAnnul.AutoSize = True
        Me.CmdAnnul.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdAnnul.BackColor = System.Drawing.Color.Transparent
        Me.CmdAnnul.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnul.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdAnnul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnul.Location = New System.Drawing.Point(303, 3)
        Me.CmdAnnul.Name = "CmdAnnul"
        Me.CmdAnnul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnul.Size = New System.Drawing.Size(94, 23)
        Me.CmdAnnul.TabIndex = 14
        Me.CmdAnnul.Text = "&Annuler"
        Me.CmdAnnul.UseVisualStyleBackColor = False
        '
        'LblDateCreation
        '
        Me.LblDateCreation.AutoSize = True
        Me.LblDateCreation.BackColor = System.Drawing.SystemColors.MenuBar
        Me.LblDateCreation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDateCreation.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDateCreation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDateCreation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDateCreation.Location = New System.Drawing.Point(3, 3)
        Me.LblDateCreation.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.LblDateCreation.Name = "LblDateCreation"
        Me.LblDateCreation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDateCreation.Size = New System.Drawing.Size(294, 23)
        Me.LblDateCreation.TabIndex = 26
        Me.LblDateCreation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(300, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(140, 27)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Ville"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoEllipsis = True
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(300, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(140, 26)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "CP"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(300, 241)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(140, 65)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "E-mail"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(300, 209)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(140, 26)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Fax"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(300, 183)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(140, 26)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Teléphone 2"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(300, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(140, 26)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Teléphone 1"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(300, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(140, 26)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Adresse 2"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(300, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(140, 26)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Adresse 1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(300, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(140, 26)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Responsable du Laboratoire"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(300, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(140, 26)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Nom du Laboratoire"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TLP0
        '
        Me.TLP0.AutoSize = True
        Me.TLP0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.ColumnCount = 5
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TLP0.Controls.Add(Me.TLP1, 2, 10)
        Me.TLP0.Controls.Add(Me.TxtEmail, 3, 9)
        Me.TLP0.Controls.Add(Me.ComboAville, 3, 5)
        Me.TLP0.Controls.Add(Me.TxtFax, 3, 8)
        Me.TLP0.Controls.Add(Me.Acp, 3, 4)
        Me.TLP0.Controls.Add(Me.ListViewLabo, 0, 1)
        Me.TLP0.Controls.Add(Me.LblDateCreation, 0, 0)
        Me.TLP0.Controls.Add(Me.TxtAd2, 3, 3)
        Me.TLP0.Controls.Add(Me.Label8, 2, 9)
        Me.TLP0.Controls.Add(Me.Label7, 2, 8)
        Me.TLP0.Controls.Add(Me.Label6, 2, 7)
        Me.TLP0.Controls.Add(Me.TxtNomLabo, 3, 0)
        Me.TLP0.Controls.Add(Me.Label5, 2, 6)
        Me.TLP0.Controls.Add(Me.Label1, 2, 0)
        Me.TLP0.Controls.Add(Me.Label2, 2, 1)
        Me.TLP0.Controls.Add(Me.Label10, 2, 5)
        Me.TLP0.Controls.Add(Me.Label9, 2, 4)
        Me.TLP0.Controls.Add(Me.Label4, 2, 3)
        Me.TLP0.Controls.Add(Me.Label3, 2, 2)
        Me.TLP0.Controls.Add(Me.TxtTel1, 3, 6)
        Me.TLP0.Controls.Add(Me.TxtTel2, 3, 7)
        Me.TLP0.Controls.Add(Me.TxtAd1, 3, 2)
        Me.TLP0.Controls.Add(Me.TxtRespLabo, 3, 1)
        Me.TLP0.Controls.Add(Me.TextBox_sizecombo, 1, 5)
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.RowCount = 11
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.Size = New System.Drawing.Size(821, 341)
        Me.TLP0.TabIndex = 27
        '
        'TLP1
        '
        Me.TLP1.AutoSize = True
        Me.TLP1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP1.BackColor = System.Drawing.Color.Transparent
        Me.TLP1.ColumnCount = 6
        Me.TLP0.SetColumnSpan(Me.TLP1, 3)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TLP1.Controls.Add(Me.CmdEnregLabo, 2, 0)
        Me.TLP1.Controls.Add(Me.CmdNouveau, 0, 0)
        Me.TLP1.Controls.Add(Me.CmdFermer, 4, 0)
        Me.TLP1.Controls.Add(Me.CmdSupLabo, 1, 0)
        Me.TLP1.Controls.Add(Me.CmdAnnul, 3, 0)
        Me.TLP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP1.Location = New System.Drawing.Point(300, 309)
        Me.TLP1.Name = "TLP1"
        Me.TLP1.RowCount = 1
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP1.Size = New System.Drawing.Size(518, 29)
        Me.TLP1.TabIndex = 28
        '
        'TextBox_sizecombo
        '
        Me.TextBox_sizecombo.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox_sizecombo.Location = New System.Drawing.Point(297, 133)
        Me.TextBox_sizecombo.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TextBox_sizecombo.Name = "TextBox_sizecombo"
        Me.TextBox_sizecombo.Size = New System.Drawing.Size(1, 20)
        Me.TextBox_sizecombo.TabIndex = 29
        '
        'Bio_Labo
        '
        Me.AcceptButton = Me.CmdFermer
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(825, 344)
        Me.Controls.Add(Me.TLP0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(54, 258)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(688, 336)
        Me.Name = "Bio_Labo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "0"
        Me.Text = "Lexique des laboratoires"
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TLP1.ResumeLayout(False)
        Me.TLP1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
	Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox_sizecombo As System.Windows.Forms.TextBox
#End Region
End Class
