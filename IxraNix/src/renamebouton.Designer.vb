<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class renamebouton
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If components IsNot Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _Optionlib_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Optionlib_0 As System.Windows.Forms.RadioButton
	Public WithEvents debut2 As System.Windows.Forms.TextBox
	Public WithEvents debut As System.Windows.Forms.TextBox
	Public WithEvents fin2 As System.Windows.Forms.TextBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Optionlib As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(renamebouton))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.debut2 = New System.Windows.Forms.TextBox
		Me.debut = New System.Windows.Forms.TextBox
		Me.fin2 = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me._Optionlib_1 = New System.Windows.Forms.RadioButton
		Me._Optionlib_0 = New System.Windows.Forms.RadioButton
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.StatusBar1 = New System.Windows.Forms.StatusStrip
		Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Optionlib = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.StatusBar1.SuspendLayout()
		CType(Me.Optionlib, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'debut2
		'
		Me.debut2.AcceptsReturn = True
		Me.debut2.BackColor = System.Drawing.SystemColors.Window
		Me.debut2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.debut2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.debut2.Location = New System.Drawing.Point(4, 84)
		Me.debut2.MaxLength = 0
		Me.debut2.Name = "debut2"
		Me.debut2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.debut2.Size = New System.Drawing.Size(115, 20)
		Me.debut2.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me.debut2, "première partie du nom")
		'
		'debut
		'
		Me.debut.AcceptsReturn = True
		Me.debut.BackColor = System.Drawing.SystemColors.Window
		Me.debut.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.debut.ForeColor = System.Drawing.SystemColors.WindowText
		Me.debut.Location = New System.Drawing.Point(4, 24)
		Me.debut.MaxLength = 0
		Me.debut.Name = "debut"
		Me.debut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.debut.Size = New System.Drawing.Size(241, 20)
		Me.debut.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.debut, "nom (et texte) du bouton")
		'
		'fin2
		'
		Me.fin2.AcceptsReturn = True
		Me.fin2.BackColor = System.Drawing.SystemColors.Window
		Me.fin2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.fin2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fin2.Location = New System.Drawing.Point(130, 84)
		Me.fin2.MaxLength = 0
		Me.fin2.Name = "fin2"
		Me.fin2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fin2.Size = New System.Drawing.Size(115, 20)
		Me.fin2.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.fin2, "deuxième partie du nom")
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(122, 88)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(13, 13)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "x"
		Me.ToolTip1.SetToolTip(Me.Label1, "chiffre")
		'
		'_Optionlib_1
		'
		Me._Optionlib_1.BackColor = System.Drawing.Color.Transparent
		Me._Optionlib_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optionlib_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Optionlib.SetIndex(Me._Optionlib_1, CType(1, Short))
		Me._Optionlib_1.Location = New System.Drawing.Point(4, 56)
		Me._Optionlib_1.Name = "_Optionlib_1"
		Me._Optionlib_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optionlib_1.Size = New System.Drawing.Size(125, 17)
		Me._Optionlib_1.TabIndex = 10
		Me._Optionlib_1.TabStop = True
		Me._Optionlib_1.Text = "Libellé composé."
		Me._Optionlib_1.UseVisualStyleBackColor = False
		'
		'_Optionlib_0
		'
		Me._Optionlib_0.BackColor = System.Drawing.Color.Transparent
		Me._Optionlib_0.Checked = True
		Me._Optionlib_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optionlib_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Optionlib.SetIndex(Me._Optionlib_0, CType(0, Short))
		Me._Optionlib_0.Location = New System.Drawing.Point(4, 4)
		Me._Optionlib_0.Name = "_Optionlib_0"
		Me._Optionlib_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optionlib_0.Size = New System.Drawing.Size(125, 17)
		Me._Optionlib_0.TabIndex = 9
		Me._Optionlib_0.TabStop = True
		Me._Optionlib_0.Text = "Libellé simple."
		Me._Optionlib_0.UseVisualStyleBackColor = False
		'
		'CancelButton_Renamed
		'
		Me.CancelButton_Renamed.BackColor = System.Drawing.Color.Transparent
		Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(176, 151)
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
		Me.OKButton.Location = New System.Drawing.Point(96, 151)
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
		Me.StatusBar1.Location = New System.Drawing.Point(0, 149)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Size = New System.Drawing.Size(252, 25)
		Me.StatusBar1.TabIndex = 11
		'
		'_StatusBar1_Panel1
		'
		Me._StatusBar1_Panel1.AutoSize = False
		Me._StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
		Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
		Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
		Me._StatusBar1_Panel1.Size = New System.Drawing.Size(96, 25)
		Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label6.Location = New System.Drawing.Point(130, 72)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(115, 17)
		Me.Label6.TabIndex = 8
		Me.Label6.Text = "Fin"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label5.Location = New System.Drawing.Point(4, 72)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(115, 17)
		Me.Label5.TabIndex = 7
		Me.Label5.Text = "Début"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label4.Location = New System.Drawing.Point(8, 106)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(241, 45)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Vous pouvez indiquer le début et la fin du texte si   il est coupé par un chiffr" & _
			"e ou un mot.                      (ex: pendant x jours)"
		'
		'renamebouton
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(252, 174)
		Me.Controls.Add(Me._Optionlib_1)
		Me.Controls.Add(Me._Optionlib_0)
		Me.Controls.Add(Me.debut2)
		Me.Controls.Add(Me.debut)
		Me.Controls.Add(Me.fin2)
		Me.Controls.Add(Me.CancelButton_Renamed)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(297, 174)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "renamebouton"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Nom du bouton - posologie"
		Me.StatusBar1.ResumeLayout(False)
		Me.StatusBar1.PerformLayout()
		CType(Me.Optionlib, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
