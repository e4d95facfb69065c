<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formparamBio
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Note : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents fraSample4 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_3 As System.Windows.Forms.Panel
    Public WithEvents fraSample3 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_2 As System.Windows.Forms.Panel
    Public WithEvents fraSample2 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_1 As System.Windows.Forms.Panel
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents btOK As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents SSPanel3 As System.Windows.Forms.Button
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _SSTab3_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents SSTab3 As System.Windows.Forms.TabControl
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formparamBio))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._picOptions_3 = New System.Windows.Forms.Panel
        Me.fraSample4 = New System.Windows.Forms.GroupBox
        Me._picOptions_2 = New System.Windows.Forms.Panel
        Me.fraSample3 = New System.Windows.Forms.GroupBox
        Me._picOptions_1 = New System.Windows.Forms.Panel
        Me.fraSample2 = New System.Windows.Forms.GroupBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.btOK = New System.Windows.Forms.Button
        Me.SSTab3 = New System.Windows.Forms.TabControl
        Me._SSTab3_TabPage0 = New System.Windows.Forms.TabPage
        Me.Command1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SSPanel3 = New System.Windows.Forms.Button
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me._picOptions_3.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me.SSTab3.SuspendLayout()
        Me._SSTab3_TabPage0.SuspendLayout()
        Me.SuspendLayout()
        '
        '_picOptions_3
        '
        Me._picOptions_3.BackColor = System.Drawing.SystemColors.Control
        Me._picOptions_3.Controls.Add(Me.fraSample4)
        Me._picOptions_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._picOptions_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picOptions_3.Location = New System.Drawing.Point(-1333, 32)
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picOptions_3.Size = New System.Drawing.Size(379, 252)
        Me._picOptions_3.TabIndex = 8
        '
        'fraSample4
        '
        Me.fraSample4.BackColor = System.Drawing.SystemColors.Control
        Me.fraSample4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSample4.Location = New System.Drawing.Point(140, 56)
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSample4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSample4.Size = New System.Drawing.Size(137, 119)
        Me.fraSample4.TabIndex = 11
        Me.fraSample4.TabStop = False
        Me.fraSample4.Text = "Exemple 4"
        '
        '_picOptions_2
        '
        Me._picOptions_2.BackColor = System.Drawing.SystemColors.Control
        Me._picOptions_2.Controls.Add(Me.fraSample3)
        Me._picOptions_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picOptions_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picOptions_2.Location = New System.Drawing.Point(-1333, 32)
        Me._picOptions_2.Name = "_picOptions_2"
        Me._picOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picOptions_2.Size = New System.Drawing.Size(379, 252)
        Me._picOptions_2.TabIndex = 7
        '
        'fraSample3
        '
        Me.fraSample3.BackColor = System.Drawing.SystemColors.Control
        Me.fraSample3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSample3.Location = New System.Drawing.Point(103, 45)
        Me.fraSample3.Name = "fraSample3"
        Me.fraSample3.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSample3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSample3.Size = New System.Drawing.Size(137, 119)
        Me.fraSample3.TabIndex = 10
        Me.fraSample3.TabStop = False
        Me.fraSample3.Text = "Exemple 3"
        '
        '_picOptions_1
        '
        Me._picOptions_1.BackColor = System.Drawing.SystemColors.Control
        Me._picOptions_1.Controls.Add(Me.fraSample2)
        Me._picOptions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picOptions_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picOptions_1.Location = New System.Drawing.Point(-1333, 0)
        Me._picOptions_1.Name = "_picOptions_1"
        Me._picOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picOptions_1.Size = New System.Drawing.Size(379, 252)
        Me._picOptions_1.TabIndex = 5
        '
        'fraSample2
        '
        Me.fraSample2.BackColor = System.Drawing.SystemColors.Desktop
        Me.fraSample2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSample2.Location = New System.Drawing.Point(43, 20)
        Me.fraSample2.Name = "fraSample2"
        Me.fraSample2.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSample2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSample2.Size = New System.Drawing.Size(137, 119)
        Me.fraSample2.TabIndex = 9
        Me.fraSample2.TabStop = False
        Me.fraSample2.Text = "Exemple 2"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(495, 441)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(144, 28)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Annuler"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'btOK
        '
        Me.btOK.BackColor = System.Drawing.Color.Transparent
        Me.btOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btOK.Location = New System.Drawing.Point(341, 441)
        Me.btOK.Margin = New System.Windows.Forms.Padding(0)
        Me.btOK.Name = "btOK"
        Me.btOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btOK.Size = New System.Drawing.Size(144, 28)
        Me.btOK.TabIndex = 4
        Me.btOK.Tag = "false"
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = False
        '
        'SSTab3
        '
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage0)
        Me.SSTab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.SSTab3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SSTab3.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab3.Location = New System.Drawing.Point(0, 0)
        Me.SSTab3.Margin = New System.Windows.Forms.Padding(0)
        Me.SSTab3.Name = "SSTab3"
        Me.SSTab3.SelectedIndex = 0
        Me.SSTab3.Size = New System.Drawing.Size(643, 438)
        Me.SSTab3.TabIndex = 12
        '
        '_SSTab3_TabPage0
        '
        Me._SSTab3_TabPage0.BackColor = System.Drawing.Color.White
        Me._SSTab3_TabPage0.Controls.Add(Me.Command1)
        Me._SSTab3_TabPage0.Controls.Add(Me.Label1)
        Me._SSTab3_TabPage0.Controls.Add(Me.SSPanel3)
        Me._SSTab3_TabPage0.Controls.Add(Me.Check1)
        Me._SSTab3_TabPage0.Controls.Add(Me.Check2)
        Me._SSTab3_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab3_TabPage0.Name = "_SSTab3_TabPage0"
        Me._SSTab3_TabPage0.Size = New System.Drawing.Size(635, 412)
        Me._SSTab3_TabPage0.TabIndex = 0
        Me._SSTab3_TabPage0.Text = "Dernier(s) examen(s)"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.FlatAppearance.BorderSize = 0
        Me.Command1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.Command1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Command1.ForeColor = System.Drawing.Color.White
        Me.Command1.Location = New System.Drawing.Point(14, 115)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(145, 23)
        Me.Command1.TabIndex = 3
        Me.Command1.Text = "Modifier"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(165, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(331, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Les modèles de rapports d'examens."
        Me.Label1.Visible = False
        '
        'SSPanel3
        '
        Me.SSPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SSPanel3.FlatAppearance.BorderSize = 0
        Me.SSPanel3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleTurquoise
        Me.SSPanel3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.SSPanel3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SSPanel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSPanel3.ForeColor = System.Drawing.Color.White
        Me.SSPanel3.Location = New System.Drawing.Point(206, 39)
        Me.SSPanel3.Name = "SSPanel3"
        Me.SSPanel3.Size = New System.Drawing.Size(76, 22)
        Me.SSPanel3.TabIndex = 1
        Me.SSPanel3.Text = "Couleur"
        Me.SSPanel3.UseVisualStyleBackColor = False
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check1.Location = New System.Drawing.Point(14, 74)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(581, 29)
        Me.Check1.TabIndex = 2
        Me.Check1.Text = "Ne pas proposer de supprimer l'examen précédent lors de son renouvellement."
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Check2
        '
        Me.Check2.BackColor = System.Drawing.Color.Transparent
        Me.Check2.Checked = True
        Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check2.Location = New System.Drawing.Point(14, 42)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(569, 19)
        Me.Check2.TabIndex = 0
        Me.Check2.Text = "Activer la zone de message                             de la zone de message."
        Me.Check2.UseVisualStyleBackColor = False
        '
        'formparamBio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(644, 473)
        Me.Controls.Add(Me._picOptions_3)
        Me.Controls.Add(Me._picOptions_2)
        Me.Controls.Add(Me._picOptions_1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.SSTab3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(324, 358)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formparamBio"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration Biologie"
        Me.TopMost = True
        Me._picOptions_3.ResumeLayout(False)
        Me._picOptions_2.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me.SSTab3.ResumeLayout(False)
        Me._SSTab3_TabPage0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
