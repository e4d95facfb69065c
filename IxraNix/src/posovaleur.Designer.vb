<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class posovaleur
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
	Public WithEvents txt_unité As System.Windows.Forms.TextBox
	Public WithEvents txt_quantité As System.Windows.Forms.TextBox
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(posovaleur))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txt_unité = New System.Windows.Forms.TextBox()
		Me.txt_quantité = New System.Windows.Forms.TextBox()
		Me.OKButton = New System.Windows.Forms.Button()
		Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
		Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.StatusBar1.SuspendLayout()
		Me.SuspendLayout()
		'
		'txt_unité
		'
		Me.txt_unité.AcceptsReturn = True
		Me.txt_unité.BackColor = System.Drawing.SystemColors.Window
		Me.txt_unité.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_unité.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_unité.Location = New System.Drawing.Point(310, 14)
		Me.txt_unité.MaxLength = 0
		Me.txt_unité.Name = "txt_unité"
		Me.txt_unité.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_unité.Size = New System.Drawing.Size(26, 20)
		Me.txt_unité.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.txt_unité, "Unité")
		'
		'txt_quantité
		'
		Me.txt_quantité.AcceptsReturn = True
		Me.txt_quantité.BackColor = System.Drawing.SystemColors.Window
		Me.txt_quantité.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_quantité.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_quantité.Location = New System.Drawing.Point(276, 14)
		Me.txt_quantité.MaxLength = 0
		Me.txt_quantité.Name = "txt_quantité"
		Me.txt_quantité.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_quantité.Size = New System.Drawing.Size(26, 20)
		Me.txt_quantité.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.txt_quantité, "Nombre")
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.Color.Transparent
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(259, 50)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(83, 23)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "OK"
		Me.OKButton.UseVisualStyleBackColor = False
		'
		'StatusBar1
		'
		Me.StatusBar1.BackColor = System.Drawing.Color.Transparent
		Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1})
		Me.StatusBar1.Location = New System.Drawing.Point(0, 50)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Size = New System.Drawing.Size(345, 25)
		Me.StatusBar1.TabIndex = 4
		'
		'_StatusBar1_Panel1
		'
		Me._StatusBar1_Panel1.AutoSize = False
		Me._StatusBar1_Panel1.BackColor = System.Drawing.Color.Transparent
		Me._StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
		Me.Label1.Location = New System.Drawing.Point(4, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(271, 17)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Nouvelle quantité de produit pour la nouvelle posologie : "
		'
		'posovaleur
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(345, 75)
		Me.Controls.Add(Me.txt_unité)
		Me.Controls.Add(Me.txt_quantité)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(321, 238)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "posovaleur"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Détail posologies"
		Me.StatusBar1.ResumeLayout(False)
		Me.StatusBar1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
