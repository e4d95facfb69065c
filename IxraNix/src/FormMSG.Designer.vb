<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMSG
    Inherits System.Windows.Forms.Form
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
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Option4 As System.Windows.Forms.RadioButton
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents SSFrame1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMSG))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Option3 = New System.Windows.Forms.RadioButton
        Me.Option4 = New System.Windows.Forms.RadioButton
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.SSFrame1 = New System.Windows.Forms.Label
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel
        Me.TLP0.SuspendLayout()
        Me.SuspendLayout()
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.BackColor = System.Drawing.Color.Transparent
        Me.Option1.Checked = True
        Me.TLP0.SetColumnSpan(Me.Option1, 3)
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Option1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option1.Location = New System.Drawing.Point(50, 46)
        Me.Option1.Margin = New System.Windows.Forms.Padding(50, 3, 50, 3)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(390, 19)
        Me.Option1.TabIndex = 7
        Me.Option1.TabStop = True
        Me.Option1.Text = "Option1"
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.SetColumnSpan(Me.Option2, 3)
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Option2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option2.Location = New System.Drawing.Point(50, 78)
        Me.Option2.Margin = New System.Windows.Forms.Padding(50, 3, 50, 3)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(390, 19)
        Me.Option2.TabIndex = 6
        Me.Option2.TabStop = True
        Me.Option2.Text = "Option2"
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.SetColumnSpan(Me.Option3, 3)
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Option3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option3.Location = New System.Drawing.Point(50, 110)
        Me.Option3.Margin = New System.Windows.Forms.Padding(50, 3, 50, 3)
        Me.Option3.Name = "Option3"
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(390, 19)
        Me.Option3.TabIndex = 5
        Me.Option3.TabStop = True
        Me.Option3.Text = "Option3"
        Me.Option3.UseVisualStyleBackColor = False
        '
        'Option4
        '
        Me.Option4.AutoEllipsis = True
        Me.Option4.AutoSize = True
        Me.Option4.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.SetColumnSpan(Me.Option4, 3)
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Option4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Option4.Location = New System.Drawing.Point(50, 142)
        Me.Option4.Margin = New System.Windows.Forms.Padding(50, 3, 50, 3)
        Me.Option4.Name = "Option4"
        Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option4.Size = New System.Drawing.Size(390, 19)
        Me.Option4.TabIndex = 4
        Me.Option4.TabStop = True
        Me.Option4.Text = "Option4"
        Me.Option4.UseVisualStyleBackColor = False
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
        Me.Command2.Location = New System.Drawing.Point(322, 189)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(76, 27)
        Me.Command2.TabIndex = 0
        Me.Command2.Text = "       &OK       "
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.AutoSize = True
        Me.Command1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command1.BackColor = System.Drawing.Color.Transparent
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(404, 189)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(83, 27)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "    &Annuler    "
        Me.Command1.UseVisualStyleBackColor = False
        '
        'SSFrame1
        '
        Me.SSFrame1.AutoEllipsis = True
        Me.SSFrame1.AutoSize = True
        Me.SSFrame1.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.SetColumnSpan(Me.SSFrame1, 3)
        Me.SSFrame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SSFrame1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSFrame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSFrame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SSFrame1.Location = New System.Drawing.Point(10, 3)
        Me.SSFrame1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.SSFrame1.Name = "SSFrame1"
        Me.SSFrame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSFrame1.Size = New System.Drawing.Size(477, 15)
        Me.SSFrame1.TabIndex = 3
        Me.SSFrame1.Text = "Choix"
        Me.SSFrame1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TLP0
        '
        Me.TLP0.AutoSize = True
        Me.TLP0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.ColumnCount = 3
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP0.Controls.Add(Me.SSFrame1, 0, 0)
        Me.TLP0.Controls.Add(Me.Command2, 1, 10)
        Me.TLP0.Controls.Add(Me.Command1, 2, 10)
        Me.TLP0.Controls.Add(Me.Option1, 0, 2)
        Me.TLP0.Controls.Add(Me.Option2, 0, 4)
        Me.TLP0.Controls.Add(Me.Option3, 0, 6)
        Me.TLP0.Controls.Add(Me.Option4, 0, 8)
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.RowCount = 11
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.Size = New System.Drawing.Size(490, 219)
        Me.TLP0.TabIndex = 8
        '
        'FormMSG
        '
        Me.AcceptButton = Me.Command2
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        ' Not auto-sized: under Mono the form shrank below its MinimumSize and cut the options off.
        Me.AutoSize = False
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(490, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.TLP0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(717, 163)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 225)
        Me.Name = "FormMSG"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormMSG"
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
#End Region 
End Class
