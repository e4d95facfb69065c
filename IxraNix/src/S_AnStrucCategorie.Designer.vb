<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class S_AnStrucCategorie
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
    Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_0 As System.Windows.Forms.CheckBox
    Public WithEvents btOk As System.Windows.Forms.Button
    Public WithEvents btAannuler As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label_type As System.Windows.Forms.Label
    Public WithEvents Check1 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(S_AnStrucCategorie))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Check1_1 = New System.Windows.Forms.CheckBox()
        Me._Check1_0 = New System.Windows.Forms.CheckBox()
        Me.btOk = New System.Windows.Forms.Button()
        Me.btAannuler = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_type = New System.Windows.Forms.Label()
        Me.Check1 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Check1_1
        '
        Me._Check1_1.BackColor = System.Drawing.Color.Transparent
        Me._Check1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check1.SetIndex(Me._Check1_1, CType(1, Short))
        Me._Check1_1.Location = New System.Drawing.Point(60, 92)
        Me._Check1_1.Name = "_Check1_1"
        Me._Check1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_1.Size = New System.Drawing.Size(125, 15)
        Me._Check1_1.TabIndex = 7
        Me._Check1_1.Text = "des substances"
        Me._Check1_1.UseVisualStyleBackColor = False
        '
        '_Check1_0
        '
        Me._Check1_0.BackColor = System.Drawing.Color.Transparent
        Me._Check1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check1.SetIndex(Me._Check1_0, CType(0, Short))
        Me._Check1_0.Location = New System.Drawing.Point(60, 72)
        Me._Check1_0.Name = "_Check1_0"
        Me._Check1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_0.Size = New System.Drawing.Size(125, 15)
        Me._Check1_0.TabIndex = 6
        Me._Check1_0.Text = "des pathologies"
        Me._Check1_0.UseVisualStyleBackColor = False
        '
        'btOk
        '
        Me.btOk.BackColor = System.Drawing.Color.Transparent
        Me.btOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.btOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btOk.Location = New System.Drawing.Point(190, 116)
        Me.btOk.Name = "btOk"
        Me.btOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btOk.Size = New System.Drawing.Size(79, 21)
        Me.btOk.TabIndex = 2
        Me.btOk.Text = "&OK"
        Me.btOk.UseVisualStyleBackColor = False
        '
        'btAannuler
        '
        Me.btAannuler.BackColor = System.Drawing.Color.Transparent
        Me.btAannuler.Cursor = System.Windows.Forms.Cursors.Default
        Me.btAannuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btAannuler.Location = New System.Drawing.Point(274, 116)
        Me.btAannuler.Name = "btAannuler"
        Me.btAannuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btAannuler.Size = New System.Drawing.Size(79, 21)
        Me.btAannuler.TabIndex = 1
        Me.btAannuler.Text = "&Annuler"
        Me.btAannuler.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(4, 22)
        Me.Text1.MaxLength = 255
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(349, 20)
        Me.Text1.TabIndex = 0
        '
        'StatusBar1
        '
        Me.StatusBar1.BackColor = System.Drawing.Color.Transparent
        Me.StatusBar1.Location = New System.Drawing.Point(0, 117)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(359, 22)
        Me.StatusBar1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(345, 22)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Libellé de la catégorie"
        '
        'Label_type
        '
        Me.Label_type.BackColor = System.Drawing.Color.Transparent
        Me.Label_type.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_type.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label_type.Location = New System.Drawing.Point(6, 48)
        Me.Label_type.Name = "Label_type"
        Me.Label_type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_type.Size = New System.Drawing.Size(340, 21)
        Me.Label_type.TabIndex = 4
        Me.Label_type.Text = "Cette catégorie peut contenir:"
        '
        'Check1
        '
        '
        'S_AnStrucCategorie
        '
        Me.AcceptButton = Me.btOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(359, 139)
        Me.Controls.Add(Me._Check1_1)
        Me.Controls.Add(Me._Check1_0)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.btAannuler)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_type)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(230, 193)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "S_AnStrucCategorie"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "définition de catégorie"
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
