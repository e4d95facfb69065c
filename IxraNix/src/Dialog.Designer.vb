<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
	'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents _BT_0 As System.Windows.Forms.Button
	Public WithEvents _BT_1 As System.Windows.Forms.Button
	Public WithEvents _BT_2 As System.Windows.Forms.Button
	Public WithEvents _BT_4 As System.Windows.Forms.Button
	Public WithEvents _BT_3 As System.Windows.Forms.Button
	Public WithEvents Abrev As System.Windows.Forms.TextBox
	Public WithEvents nom As System.Windows.Forms.TextBox
	Public WithEvents _SSPanel3_1 As System.Windows.Forms.Label
	Public WithEvents _SSPanel7_10 As System.Windows.Forms.Label
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents SSPanel3 As System.Windows.Forms.Label
	Public WithEvents SSPanel7 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me._BT_0 = New System.Windows.Forms.Button
        Me._BT_1 = New System.Windows.Forms.Button
        Me._BT_2 = New System.Windows.Forms.Button
        Me._BT_4 = New System.Windows.Forms.Button
        Me._BT_3 = New System.Windows.Forms.Button
        Me.Abrev = New System.Windows.Forms.TextBox
        Me.nom = New System.Windows.Forms.TextBox
        Me._SSPanel3_1 = New System.Windows.Forms.Label
        Me._SSPanel7_10 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.SSPanel3 = New System.Windows.Forms.Label
        Me.SSPanel7 = New System.Windows.Forms.Label
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel
        Me.TLP0.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.SetColumnSpan(Me.Label2, 3)
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(153, 398)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(227, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "(facultatif utile pour type automatique)"
        Me.ToolTip1.SetToolTip(Me.Label2, "(facultatif uniquement pour type automatique)")
        '
        '_BT_0
        '
        Me._BT_0.AutoSize = True
        Me._BT_0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._BT_0.BackColor = System.Drawing.Color.Transparent
        Me._BT_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._BT_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BT_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BT_0.Location = New System.Drawing.Point(3, 420)
        Me._BT_0.Margin = New System.Windows.Forms.Padding(0, 2, 1, 1)
        Me._BT_0.Name = "_BT_0"
        Me._BT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BT_0.Size = New System.Drawing.Size(74, 23)
        Me._BT_0.TabIndex = 6
        Me._BT_0.Text = "&Nouveau"
        Me._BT_0.UseVisualStyleBackColor = False
        '
        '_BT_1
        '
        Me._BT_1.AutoSize = True
        Me._BT_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._BT_1.BackColor = System.Drawing.Color.Transparent
        Me._BT_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._BT_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BT_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BT_1.Location = New System.Drawing.Point(79, 420)
        Me._BT_1.Margin = New System.Windows.Forms.Padding(1, 2, 1, 1)
        Me._BT_1.Name = "_BT_1"
        Me._BT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BT_1.Size = New System.Drawing.Size(73, 23)
        Me._BT_1.TabIndex = 5
        Me._BT_1.Text = "&Supprimer"
        Me._BT_1.UseVisualStyleBackColor = False
        '
        '_BT_2
        '
        Me._BT_2.AutoSize = True
        Me._BT_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._BT_2.BackColor = System.Drawing.Color.Transparent
        Me._BT_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._BT_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BT_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BT_2.Location = New System.Drawing.Point(154, 420)
        Me._BT_2.Margin = New System.Windows.Forms.Padding(1, 2, 1, 1)
        Me._BT_2.Name = "_BT_2"
        Me._BT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BT_2.Size = New System.Drawing.Size(73, 23)
        Me._BT_2.TabIndex = 4
        Me._BT_2.Text = "Enre&gistrer"
        Me._BT_2.UseVisualStyleBackColor = False
        '
        '_BT_4
        '
        Me._BT_4.AutoSize = True
        Me._BT_4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._BT_4.BackColor = System.Drawing.Color.Transparent
        Me._BT_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._BT_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BT_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BT_4.Location = New System.Drawing.Point(304, 420)
        Me._BT_4.Margin = New System.Windows.Forms.Padding(1, 2, 0, 1)
        Me._BT_4.Name = "_BT_4"
        Me._BT_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BT_4.Size = New System.Drawing.Size(76, 23)
        Me._BT_4.TabIndex = 3
        Me._BT_4.Text = "Fer&mer"
        Me._BT_4.UseVisualStyleBackColor = False
        '
        '_BT_3
        '
        Me._BT_3.AutoSize = True
        Me._BT_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._BT_3.BackColor = System.Drawing.Color.Transparent
        Me._BT_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._BT_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._BT_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BT_3.Location = New System.Drawing.Point(229, 420)
        Me._BT_3.Margin = New System.Windows.Forms.Padding(1, 2, 1, 1)
        Me._BT_3.Name = "_BT_3"
        Me._BT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BT_3.Size = New System.Drawing.Size(73, 23)
        Me._BT_3.TabIndex = 2
        Me._BT_3.Text = "&Annuler"
        Me._BT_3.UseVisualStyleBackColor = False
        '
        'Abrev
        '
        Me.Abrev.AcceptsReturn = True
        Me.Abrev.BackColor = System.Drawing.Color.Azure
        Me.Abrev.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Abrev.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Abrev.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Abrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Abrev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Abrev.Location = New System.Drawing.Point(81, 401)
        Me.Abrev.MaxLength = 8
        Me.Abrev.Name = "Abrev"
        Me.Abrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Abrev.Size = New System.Drawing.Size(69, 14)
        Me.Abrev.TabIndex = 1
        '
        'nom
        '
        Me.nom.AcceptsReturn = True
        Me.nom.BackColor = System.Drawing.Color.Azure
        Me.nom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TLP0.SetColumnSpan(Me.nom, 4)
        Me.nom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.nom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nom.Location = New System.Drawing.Point(81, 381)
        Me.nom.MaxLength = 255
        Me.nom.Name = "nom"
        Me.nom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nom.Size = New System.Drawing.Size(296, 14)
        Me.nom.TabIndex = 0
        '
        '_SSPanel3_1
        '
        Me._SSPanel3_1.AutoSize = True
        Me._SSPanel3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(180, Byte), Integer))
        Me._SSPanel3_1.Location = New System.Drawing.Point(6, 378)
        Me._SSPanel3_1.Name = "_SSPanel3_1"
        Me._SSPanel3_1.Size = New System.Drawing.Size(69, 20)
        Me._SSPanel3_1.TabIndex = 7
        Me._SSPanel3_1.Text = "Nom"
        Me._SSPanel3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_SSPanel7_10
        '
        Me._SSPanel7_10.AutoSize = True
        Me._SSPanel7_10.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel7_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(180, Byte), Integer))
        Me._SSPanel7_10.Location = New System.Drawing.Point(6, 398)
        Me._SSPanel7_10.Name = "_SSPanel7_10"
        Me._SSPanel7_10.Size = New System.Drawing.Size(69, 20)
        Me._SSPanel7_10.TabIndex = 8
        Me._SSPanel7_10.Text = "Abréviation"
        Me._SSPanel7_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.Azure
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP0.SetColumnSpan(Me.ListView1, 5)
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(3, 21)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(377, 339)
        Me.ListView1.TabIndex = 12
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.TLP0.SetColumnSpan(Me._Label1_1, 5)
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.Color.Azure
        Me._Label1_1.Location = New System.Drawing.Point(3, 3)
        Me._Label1_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(377, 18)
        Me._Label1_1.TabIndex = 10
        Me._Label1_1.Text = "Liste des types de correspondance"
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.TLP0.SetColumnSpan(Me._Label1_0, 5)
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_0.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.Color.Azure
        Me._Label1_0.Location = New System.Drawing.Point(3, 360)
        Me._Label1_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(377, 18)
        Me._Label1_0.TabIndex = 9
        Me._Label1_0.Text = "Détail"
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SSPanel3
        '
        Me.SSPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SSPanel3.Name = "SSPanel3"
        Me.SSPanel3.Size = New System.Drawing.Size(100, 23)
        Me.SSPanel3.TabIndex = 0
        '
        'SSPanel7
        '
        Me.SSPanel7.Location = New System.Drawing.Point(0, 0)
        Me.SSPanel7.Name = "SSPanel7"
        Me.SSPanel7.Size = New System.Drawing.Size(100, 23)
        Me.SSPanel7.TabIndex = 0
        '
        'TLP0
        '
        Me.TLP0.ColumnCount = 5
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP0.Controls.Add(Me.Label2, 2, 4)
        Me.TLP0.Controls.Add(Me.nom, 1, 3)
        Me.TLP0.Controls.Add(Me._Label1_1, 0, 0)
        Me.TLP0.Controls.Add(Me._BT_4, 4, 5)
        Me.TLP0.Controls.Add(Me.Abrev, 1, 4)
        Me.TLP0.Controls.Add(Me._SSPanel7_10, 0, 4)
        Me.TLP0.Controls.Add(Me._BT_2, 2, 5)
        Me.TLP0.Controls.Add(Me._SSPanel3_1, 0, 3)
        Me.TLP0.Controls.Add(Me._BT_3, 3, 5)
        Me.TLP0.Controls.Add(Me._BT_1, 1, 5)
        Me.TLP0.Controls.Add(Me._BT_0, 0, 5)
        Me.TLP0.Controls.Add(Me.ListView1, 0, 1)
        Me.TLP0.Controls.Add(Me._Label1_0, 0, 2)
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.Padding = New System.Windows.Forms.Padding(3)
        Me.TLP0.RowCount = 6
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP0.Size = New System.Drawing.Size(383, 447)
        Me.TLP0.TabIndex = 14
        '
        'Dialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(383, 447)
        Me.Controls.Add(Me.TLP0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(209, 157)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(375, 440)
        Me.Name = "Dialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Boîte de dialogue"
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
#End Region
End Class
