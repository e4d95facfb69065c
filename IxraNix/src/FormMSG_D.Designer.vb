<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMSG_D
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
	Public WithEvents text_date As System.Windows.Forms.TextBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Cmd_Ok As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents SScheck1Lib As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMSG_D))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.text_date = New System.Windows.Forms.TextBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Cmd_Ok = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SScheck1Lib = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtdate = New System.Windows.Forms.DateTimePicker()
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP0.SuspendLayout()
        Me.TLP1.SuspendLayout()
        Me.SuspendLayout()
        '
        'text_date
        '
        Me.text_date.AcceptsReturn = True
        Me.text_date.BackColor = System.Drawing.SystemColors.Window
        Me.text_date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.text_date.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.text_date.ForeColor = System.Drawing.Color.Black
        Me.text_date.Location = New System.Drawing.Point(3, 3)
        Me.text_date.MaxLength = 0
        Me.text_date.Name = "text_date"
        Me.text_date.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.text_date.Size = New System.Drawing.Size(80, 20)
        Me.text_date.TabIndex = 6
        Me.text_date.Visible = False
        '
        'Command2
        '
        Me.Command2.AutoSize = True
        Me.Command2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command2.BackColor = System.Drawing.Color.Transparent
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(303, 3)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(83, 25)
        Me.Command2.TabIndex = 1
        Me.Command2.Text = "    &Annuler    "
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Cmd_Ok
        '
        Me.Cmd_Ok.AutoSize = True
        Me.Cmd_Ok.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cmd_Ok.BackColor = System.Drawing.Color.Transparent
        Me.Cmd_Ok.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Ok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_Ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_Ok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Ok.Location = New System.Drawing.Point(221, 3)
        Me.Cmd_Ok.Name = "Cmd_Ok"
        Me.Cmd_Ok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Ok.Size = New System.Drawing.Size(76, 25)
        Me.Cmd_Ok.TabIndex = 0
        Me.Cmd_Ok.Text = "       &OK       "
        Me.Cmd_Ok.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(234, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(158, 29)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SScheck1Lib
        '
        Me.SScheck1Lib.BackColor = System.Drawing.Color.Transparent
        Me.SScheck1Lib.Cursor = System.Windows.Forms.Cursors.Default
        Me.SScheck1Lib.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SScheck1Lib.Location = New System.Drawing.Point(20, 92)
        Me.SScheck1Lib.Name = "SScheck1Lib"
        Me.SScheck1Lib.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SScheck1Lib.Size = New System.Drawing.Size(329, 17)
        Me.SScheck1Lib.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(75, 29)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "saisir une date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtdate
        '
        Me.dtdate.CustomFormat = "dd/MM/yyyy"
        Me.dtdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtdate.Location = New System.Drawing.Point(84, 15)
        Me.dtdate.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.dtdate.Name = "dtdate"
        Me.dtdate.Size = New System.Drawing.Size(144, 20)
        Me.dtdate.TabIndex = 338
        Me.dtdate.Value = New Date(2013, 11, 14, 0, 0, 0, 0)
        '
        'TLP0
        '
        Me.TLP0.AutoSize = True
        Me.TLP0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.ColumnCount = 3
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0.Controls.Add(Me.TLP1, 0, 3)
        Me.TLP0.Controls.Add(Me.dtdate, 1, 1)
        Me.TLP0.Controls.Add(Me.Label1, 0, 1)
        Me.TLP0.Controls.Add(Me.Label2, 2, 1)
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.RowCount = 4
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.Size = New System.Drawing.Size(395, 84)
        Me.TLP0.TabIndex = 339
        '
        'TLP1
        '
        Me.TLP1.AutoSize = True
        Me.TLP1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP1.ColumnCount = 3
        Me.TLP0.SetColumnSpan(Me.TLP1, 3)
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.Controls.Add(Me.text_date, 0, 0)
        Me.TLP1.Controls.Add(Me.Command2, 2, 0)
        Me.TLP1.Controls.Add(Me.Cmd_Ok, 1, 0)
        Me.TLP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP1.Location = New System.Drawing.Point(3, 50)
        Me.TLP1.Name = "TLP1"
        Me.TLP1.RowCount = 1
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP1.Size = New System.Drawing.Size(389, 31)
        Me.TLP1.TabIndex = 340
        '
        'FormMSG_D
        '
        Me.AcceptButton = Me.Cmd_Ok
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(395, 84)
        Me.ControlBox = False
        Me.Controls.Add(Me.TLP0)
        Me.Controls.Add(Me.SScheck1Lib)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(406, 218)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMSG_D"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormMSG_D"
        Me.TopMost = True
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TLP1.ResumeLayout(False)
        Me.TLP1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
	Friend WithEvents dtdate As System.Windows.Forms.DateTimePicker
	Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLP1 As System.Windows.Forms.TableLayoutPanel
End Class
