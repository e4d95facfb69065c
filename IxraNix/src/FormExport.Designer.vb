<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExport))
        Me.btnexp = New System.Windows.Forms.Button()
        Me.btnann = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame3D1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Check3D3_5 = New System.Windows.Forms.CheckBox()
        Me.Check3D3_4 = New System.Windows.Forms.CheckBox()
        Me.Check3D3_2 = New System.Windows.Forms.CheckBox()
        Me.Check3D3_1 = New System.Windows.Forms.CheckBox()
        Me.Check3D3_0 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame3D1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnexp
        '
        Me.btnexp.AutoSize = True
        Me.btnexp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnexp.BackColor = System.Drawing.Color.Transparent
        Me.btnexp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnexp.Enabled = False
        Me.btnexp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnexp.Location = New System.Drawing.Point(227, 394)
        Me.btnexp.MaximumSize = New System.Drawing.Size(336, 0)
        Me.btnexp.MinimumSize = New System.Drawing.Size(200, 0)
        Me.btnexp.Name = "btnexp"
        Me.btnexp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnexp.Size = New System.Drawing.Size(200, 25)
        Me.btnexp.TabIndex = 8
        Me.btnexp.Text = "Exporter le dossier"
        Me.btnexp.UseVisualStyleBackColor = False
        '
        'btnann
        '
        Me.btnann.BackColor = System.Drawing.Color.Transparent
        Me.btnann.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnann.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnann.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnann.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnann.Location = New System.Drawing.Point(445, 394)
        Me.btnann.Name = "btnann"
        Me.btnann.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnann.Size = New System.Drawing.Size(66, 25)
        Me.btnann.TabIndex = 13
        Me.btnann.Text = "Fermer"
        Me.btnann.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(199, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Exporter le dossier de : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(203, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(141, 25)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Non Prénom"
        '
        'Frame3D1
        '
        Me.Frame3D1.BackColor = System.Drawing.Color.Transparent
        Me.Frame3D1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Frame3D1.Controls.Add(Me.Label8)
        Me.Frame3D1.Controls.Add(Me.Check3D3_5)
        Me.Frame3D1.Controls.Add(Me.Check3D3_4)
        Me.Frame3D1.Controls.Add(Me.Check3D3_2)
        Me.Frame3D1.Controls.Add(Me.Check3D3_1)
        Me.Frame3D1.Controls.Add(Me.Check3D3_0)
        Me.Frame3D1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Frame3D1.Location = New System.Drawing.Point(15, 56)
        Me.Frame3D1.Name = "Frame3D1"
        Me.Frame3D1.Size = New System.Drawing.Size(498, 154)
        Me.Frame3D1.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(496, 20)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Elements à exporter"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Check3D3_5
        '
        Me.Check3D3_5.AutoSize = True
        Me.Check3D3_5.BackColor = System.Drawing.Color.Transparent
        Me.Check3D3_5.Checked = True
        Me.Check3D3_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check3D3_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3D3_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Check3D3_5.Location = New System.Drawing.Point(18, 114)
        Me.Check3D3_5.Margin = New System.Windows.Forms.Padding(0)
        Me.Check3D3_5.Name = "Check3D3_5"
        Me.Check3D3_5.Size = New System.Drawing.Size(146, 22)
        Me.Check3D3_5.TabIndex = 30
        Me.Check3D3_5.Text = "Correspondances"
        Me.Check3D3_5.UseVisualStyleBackColor = False
        '
        'Check3D3_4
        '
        Me.Check3D3_4.AutoSize = True
        Me.Check3D3_4.Checked = True
        Me.Check3D3_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check3D3_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3D3_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Check3D3_4.Location = New System.Drawing.Point(18, 93)
        Me.Check3D3_4.Margin = New System.Windows.Forms.Padding(0)
        Me.Check3D3_4.Name = "Check3D3_4"
        Me.Check3D3_4.Size = New System.Drawing.Size(208, 22)
        Me.Check3D3_4.TabIndex = 31
        Me.Check3D3_4.Text = "Comptes rendus opératoire"
        '
        'Check3D3_2
        '
        Me.Check3D3_2.AutoSize = True
        Me.Check3D3_2.Checked = True
        Me.Check3D3_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check3D3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3D3_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Check3D3_2.Location = New System.Drawing.Point(18, 72)
        Me.Check3D3_2.Margin = New System.Windows.Forms.Padding(0)
        Me.Check3D3_2.Name = "Check3D3_2"
        Me.Check3D3_2.Size = New System.Drawing.Size(89, 22)
        Me.Check3D3_2.TabIndex = 32
        Me.Check3D3_2.Text = "Courriers"
        '
        'Check3D3_1
        '
        Me.Check3D3_1.AutoSize = True
        Me.Check3D3_1.Checked = True
        Me.Check3D3_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check3D3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3D3_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Check3D3_1.Location = New System.Drawing.Point(18, 51)
        Me.Check3D3_1.Margin = New System.Windows.Forms.Padding(0)
        Me.Check3D3_1.Name = "Check3D3_1"
        Me.Check3D3_1.Size = New System.Drawing.Size(117, 22)
        Me.Check3D3_1.TabIndex = 33
        Me.Check3D3_1.Text = "Ordonnances"
        '
        'Check3D3_0
        '
        Me.Check3D3_0.AutoSize = True
        Me.Check3D3_0.Checked = True
        Me.Check3D3_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check3D3_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3D3_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Check3D3_0.Location = New System.Drawing.Point(18, 30)
        Me.Check3D3_0.Margin = New System.Windows.Forms.Padding(0)
        Me.Check3D3_0.Name = "Check3D3_0"
        Me.Check3D3_0.Size = New System.Drawing.Size(118, 22)
        Me.Check3D3_0.TabIndex = 34
        Me.Check3D3_0.Text = "Consultations"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Panel1.Location = New System.Drawing.Point(15, 225)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(497, 154)
        Me.Panel1.TabIndex = 36
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(495, 20)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Destination"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(15, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(61, 16)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Dossier"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.Azure
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.ComboBox1.Items.AddRange(New Object() {"F:", "G:", "H:", "I:", "J:", "K:", "L:", "M:", "N:", "O:", "P:", "Q:", "R:", "S:", "T:", "U:", "V:", "W:", "X:", "Y:", "Z:"})
        Me.ComboBox1.Location = New System.Drawing.Point(83, 37)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(53, 24)
        Me.ComboBox1.TabIndex = 38
        Me.ComboBox1.Text = "ComboBox1"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.Color.Azure
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(82, 79)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(239, 22)
        Me.TextBox1.TabIndex = 37
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(324, 76)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(24, 24)
        Me.Button1.TabIndex = 36
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(10, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Lecteur"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(525, 427)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Frame3D1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnann)
        Me.Controls.Add(Me.btnexp)
        Me.Name = "FormExport"
        Me.Text = "Form6"
        Me.Frame3D1.ResumeLayout(False)
        Me.Frame3D1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents btnexp As System.Windows.Forms.Button
    Public WithEvents btnann As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame3D1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Check3D3_5 As System.Windows.Forms.CheckBox
    Public WithEvents Check3D3_4 As System.Windows.Forms.CheckBox
    Public WithEvents Check3D3_2 As System.Windows.Forms.CheckBox
    Public WithEvents Check3D3_1 As System.Windows.Forms.CheckBox
    Public WithEvents Check3D3_0 As System.Windows.Forms.CheckBox
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
