<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class propriétébouton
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
	Public WithEvents versecran As System.Windows.Forms.ComboBox
	Public WithEvents ecran As System.Windows.Forms.TextBox
	Public WithEvents unitébouton As System.Windows.Forms.TextBox
	Public WithEvents valeurbouton As System.Windows.Forms.TextBox
	Public WithEvents nombouton As System.Windows.Forms.TextBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Labunité As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(propriétébouton))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.unitébouton = New System.Windows.Forms.TextBox()
        Me.valeurbouton = New System.Windows.Forms.TextBox()
        Me.versecran = New System.Windows.Forms.ComboBox()
        Me.ecran = New System.Windows.Forms.TextBox()
        Me.nombouton = New System.Windows.Forms.TextBox()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Labunité = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusBar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'unitébouton
        '
        Me.unitébouton.AcceptsReturn = True
        Me.unitébouton.BackColor = System.Drawing.SystemColors.Window
        Me.unitébouton.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.unitébouton.ForeColor = System.Drawing.SystemColors.WindowText
        Me.unitébouton.Location = New System.Drawing.Point(74, 90)
        Me.unitébouton.MaxLength = 0
        Me.unitébouton.Name = "unitébouton"
        Me.unitébouton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.unitébouton.Size = New System.Drawing.Size(173, 20)
        Me.unitébouton.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.unitébouton, "unité du médicament (mll, mesure...)")
        Me.unitébouton.Visible = False
        '
        'valeurbouton
        '
        Me.valeurbouton.AcceptsReturn = True
        Me.valeurbouton.BackColor = System.Drawing.SystemColors.Window
        Me.valeurbouton.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.valeurbouton.ForeColor = System.Drawing.SystemColors.WindowText
        Me.valeurbouton.Location = New System.Drawing.Point(74, 62)
        Me.valeurbouton.MaxLength = 0
        Me.valeurbouton.Name = "valeurbouton"
        Me.valeurbouton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.valeurbouton.Size = New System.Drawing.Size(173, 20)
        Me.valeurbouton.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.valeurbouton, "coefficient multiplicateur pour le calcul du nombre d'unité de prise.")
        '
        'versecran
        '
        Me.versecran.BackColor = System.Drawing.SystemColors.Window
        Me.versecran.Cursor = System.Windows.Forms.Cursors.Default
        Me.versecran.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.versecran.ForeColor = System.Drawing.SystemColors.WindowText
        Me.versecran.Location = New System.Drawing.Point(74, 118)
        Me.versecran.Name = "versecran"
        Me.versecran.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.versecran.Size = New System.Drawing.Size(173, 21)
        Me.versecran.TabIndex = 7
        '
        'ecran
        '
        Me.ecran.AcceptsReturn = True
        Me.ecran.BackColor = System.Drawing.SystemColors.Window
        Me.ecran.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ecran.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ecran.Location = New System.Drawing.Point(74, 6)
        Me.ecran.MaxLength = 0
        Me.ecran.Name = "ecran"
        Me.ecran.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ecran.Size = New System.Drawing.Size(173, 20)
        Me.ecran.TabIndex = 6
        Me.ecran.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nombouton
        '
        Me.nombouton.AcceptsReturn = True
        Me.nombouton.BackColor = System.Drawing.SystemColors.Window
        Me.nombouton.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.nombouton.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nombouton.Location = New System.Drawing.Point(74, 34)
        Me.nombouton.MaxLength = 0
        Me.nombouton.Name = "nombouton"
        Me.nombouton.ReadOnly = True
        Me.nombouton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nombouton.Size = New System.Drawing.Size(173, 20)
        Me.nombouton.TabIndex = 2
        Me.nombouton.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(176, 149)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(73, 21)
        Me.CancelButton_Renamed.TabIndex = 1
        Me.CancelButton_Renamed.Text = "Annuler"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.Color.Transparent
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(98, 149)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(73, 21)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'StatusBar1
        '
        Me.StatusBar1.BackColor = System.Drawing.Color.Transparent
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 147)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(252, 25)
        Me.StatusBar1.TabIndex = 12
        '
        '_StatusBar1_Panel1
        '
        Me._StatusBar1_Panel1.AutoSize = False
        Me._StatusBar1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(96, 25)
        Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 21)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Nom"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(0, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 21)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Valeur"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labunité
        '
        Me.Labunité.BackColor = System.Drawing.Color.Transparent
        Me.Labunité.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labunité.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Labunité.Location = New System.Drawing.Point(0, 98)
        Me.Labunité.Name = "Labunité"
        Me.Labunité.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labunité.Size = New System.Drawing.Size(73, 15)
        Me.Labunité.TabIndex = 9
        Me.Labunité.Text = "unité"
        Me.Labunité.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(0, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Nom écran"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Ecran suivant"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'propriétébouton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(252, 172)
        Me.Controls.Add(Me.versecran)
        Me.Controls.Add(Me.ecran)
        Me.Controls.Add(Me.unitébouton)
        Me.Controls.Add(Me.valeurbouton)
        Me.Controls.Add(Me.nombouton)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Labunité)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(172, 334)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "propriétébouton"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "propriétés - posologie"
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
