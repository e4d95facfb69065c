<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formMSG_S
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
	Public WithEvents lblMsg As System.Windows.Forms.Label
	Public WithEvents imgMsg As System.Windows.Forms.PictureBox
	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMSG_S))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.lblMsg = New System.Windows.Forms.Label()
		Me.imgMsg = New System.Windows.Forms.PictureBox()
		Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
		Me.Lbltimer = New System.Windows.Forms.Label()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		CType(Me.imgMsg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TLP0.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblMsg
		'
		Me.lblMsg.AutoEllipsis = True
		Me.lblMsg.AutoSize = True
		Me.lblMsg.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
		Me.lblMsg.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Me.lblMsg.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblMsg.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer))
		Me.lblMsg.Location = New System.Drawing.Point(0, 34)
		Me.lblMsg.Margin = New System.Windows.Forms.Padding(0)
		Me.lblMsg.Name = "lblMsg"
		Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMsg.Size = New System.Drawing.Size(480, 56)
		Me.lblMsg.TabIndex = 0
		Me.lblMsg.Text = "                  "
		Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblMsg.UseWaitCursor = True
		'
		'imgMsg
		'
		Me.TLP0.SetColumnSpan(Me.imgMsg, 2)
		Me.imgMsg.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Me.imgMsg.Dock = System.Windows.Forms.DockStyle.Fill
		Me.imgMsg.Image = CType(resources.GetObject("imgMsg.Image"), System.Drawing.Image)
		Me.imgMsg.Location = New System.Drawing.Point(1, 1)
		Me.imgMsg.Margin = New System.Windows.Forms.Padding(1)
		Me.imgMsg.Name = "imgMsg"
		Me.imgMsg.Size = New System.Drawing.Size(557, 32)
		Me.imgMsg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.imgMsg.TabIndex = 1
		Me.imgMsg.TabStop = False
		Me.imgMsg.UseWaitCursor = True
		'
		'TLP0
		'
		Me.TLP0.BackColor = System.Drawing.Color.Transparent
		Me.TLP0.ColumnCount = 2
		Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TLP0.Controls.Add(Me.Lbltimer, 0, 1)
		Me.TLP0.Controls.Add(Me.imgMsg, 0, 0)
		Me.TLP0.Controls.Add(Me.lblMsg, 0, 1)
		Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TLP0.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.TLP0.Location = New System.Drawing.Point(1, 1)
		Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
		Me.TLP0.Name = "TLP0"
		Me.TLP0.RowCount = 2
		Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
		Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TLP0.Size = New System.Drawing.Size(559, 90)
		Me.TLP0.TabIndex = 2
		Me.TLP0.UseWaitCursor = True
		'
		'Lbltimer
		'
		Me.Lbltimer.AutoEllipsis = True
		Me.Lbltimer.AutoSize = True
		Me.Lbltimer.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
		Me.Lbltimer.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Me.Lbltimer.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Lbltimer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lbltimer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(131, Byte), Integer))
		Me.Lbltimer.Location = New System.Drawing.Point(480, 34)
		Me.Lbltimer.Margin = New System.Windows.Forms.Padding(0)
		Me.Lbltimer.Name = "Lbltimer"
		Me.Lbltimer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Lbltimer.Size = New System.Drawing.Size(79, 56)
		Me.Lbltimer.TabIndex = 2
		Me.Lbltimer.Text = "                  "
		Me.Lbltimer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Lbltimer.UseWaitCursor = True
		'
		'Timer1
		'
		Me.Timer1.Interval = 250
		'
		'formMSG_S
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
		Me.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.CausesValidation = False
		Me.ClientSize = New System.Drawing.Size(561, 92)
		Me.ControlBox = False
		Me.Controls.Add(Me.TLP0)
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Location = New System.Drawing.Point(36, 361)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(506, 92)
		Me.Name = "formMSG_S"
		Me.Padding = New System.Windows.Forms.Padding(1)
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.TopMost = True
		Me.UseWaitCursor = True
		CType(Me.imgMsg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TLP0.ResumeLayout(False)
		Me.TLP0.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Lbltimer As System.Windows.Forms.Label
#End Region
End Class
