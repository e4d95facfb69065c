<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMajTable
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
    Public WithEvents Command22 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMajTable))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command22 = New System.Windows.Forms.Button()
        Me.dgvTable = New System.Windows.Forms.DataGridView()
        Me.Label_lpathdb = New System.Windows.Forms.Label()
        Me.Label_ltablename = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.dgvTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TLP0.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command22
        '
        Me.Command22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command22.AutoSize = True
        Me.Command22.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command22.BackColor = System.Drawing.Color.Transparent
        Me.Command22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command22.Location = New System.Drawing.Point(117, 238)
        Me.Command22.Margin = New System.Windows.Forms.Padding(0, 2, 6, 0)
        Me.Command22.Name = "Command22"
        Me.Command22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command22.Size = New System.Drawing.Size(67, 23)
        Me.Command22.TabIndex = 2
        Me.Command22.Text = "   Fer&mer   "
        Me.Command22.UseVisualStyleBackColor = False
        '
        'dgvTable
        '
        Me.dgvTable.AllowUserToOrderColumns = True
        Me.dgvTable.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TLP0.SetColumnSpan(Me.dgvTable, 2)
        Me.dgvTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTable.Location = New System.Drawing.Point(0, 0)
        Me.dgvTable.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvTable.MultiSelect = False
        Me.dgvTable.Name = "dgvTable"
        Me.dgvTable.Size = New System.Drawing.Size(190, 236)
        Me.dgvTable.TabIndex = 5
        '
        'Label_lpathdb
        '
        Me.Label_lpathdb.AutoSize = True
        Me.Label_lpathdb.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label_lpathdb.Location = New System.Drawing.Point(431, 28)
        Me.Label_lpathdb.Name = "Label_lpathdb"
        Me.Label_lpathdb.Size = New System.Drawing.Size(39, 13)
        Me.Label_lpathdb.TabIndex = 6
        Me.Label_lpathdb.Text = "Label1"
        Me.Label_lpathdb.Visible = False
        '
        'Label_ltablename
        '
        Me.Label_ltablename.AutoSize = True
        Me.Label_ltablename.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label_ltablename.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label_ltablename.Location = New System.Drawing.Point(431, 58)
        Me.Label_ltablename.Name = "Label_ltablename"
        Me.Label_ltablename.Size = New System.Drawing.Size(39, 13)
        Me.Label_ltablename.TabIndex = 7
        Me.Label_ltablename.Text = "Label2"
        Me.Label_ltablename.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'TLP0
        '
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.ColumnCount = 2
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0.Controls.Add(Me.Command22, 1, 1)
        Me.TLP0.Controls.Add(Me.dgvTable, 0, 0)
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Location = New System.Drawing.Point(3, 3)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.RowCount = 2
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.Size = New System.Drawing.Size(190, 261)
        Me.TLP0.TabIndex = 8
        '
        'FormMajTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(196, 267)
        Me.Controls.Add(Me.TLP0)
        Me.Controls.Add(Me.Label_ltablename)
        Me.Controls.Add(Me.Label_lpathdb)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(370, 76)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(200, 300)
        Me.Name = "FormMajTable"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form4"
        CType(Me.dgvTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTable As System.Windows.Forms.DataGridView
    Friend WithEvents Label_lpathdb As System.Windows.Forms.Label
    Friend WithEvents Label_ltablename As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel

#End Region
End Class
