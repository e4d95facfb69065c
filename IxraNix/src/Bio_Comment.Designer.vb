<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bio_Comment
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
	Public WithEvents CmdLignSui As System.Windows.Forms.Button
	Public WithEvents CmdLignPrec As System.Windows.Forms.Button
	Public WithEvents TxtResult As System.Windows.Forms.TextBox
	Public WithEvents TxtMax As System.Windows.Forms.TextBox
	Public WithEvents TxtMin As System.Windows.Forms.TextBox
	Public WithEvents TxtUnit As System.Windows.Forms.TextBox
	Public WithEvents TxtLib As System.Windows.Forms.TextBox
	Public WithEvents Cmdannul As System.Windows.Forms.Button
	Public WithEvents CmdRetPresc As System.Windows.Forms.Button
	Public WithEvents TxtComment As System.Windows.Forms.TextBox
	Public WithEvents LblResult As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents LblLib As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bio_Comment))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdLignSui = New System.Windows.Forms.Button()
        Me.CmdLignPrec = New System.Windows.Forms.Button()
        Me.TxtResult = New System.Windows.Forms.TextBox()
        Me.TxtMax = New System.Windows.Forms.TextBox()
        Me.TxtMin = New System.Windows.Forms.TextBox()
        Me.TxtUnit = New System.Windows.Forms.TextBox()
        Me.TxtLib = New System.Windows.Forms.TextBox()
        Me.Cmdannul = New System.Windows.Forms.Button()
        Me.CmdRetPresc = New System.Windows.Forms.Button()
        Me.TxtComment = New System.Windows.Forms.TextBox()
        Me.LblResult = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblLib = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CmdLignSui
        '
        Me.CmdLignSui.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdLignSui.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdLignSui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLignSui.ForeColor = System.Drawing.Color.DarkGreen
        Me.CmdLignSui.Location = New System.Drawing.Point(153, 3)
        Me.CmdLignSui.Name = "CmdLignSui"
        Me.CmdLignSui.Size = New System.Drawing.Size(147, 23)
        Me.CmdLignSui.TabIndex = 15
        Me.CmdLignSui.Text = "&Ligne Suivante >>"
        Me.CmdLignSui.UseVisualStyleBackColor = False
        '
        'CmdLignPrec
        '
        Me.CmdLignPrec.BackColor = System.Drawing.Color.Pink
        Me.CmdLignPrec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdLignPrec.ForeColor = System.Drawing.Color.DarkRed
        Me.CmdLignPrec.Location = New System.Drawing.Point(3, 3)
        Me.CmdLignPrec.Name = "CmdLignPrec"
        Me.CmdLignPrec.Size = New System.Drawing.Size(147, 23)
        Me.CmdLignPrec.TabIndex = 14
        Me.CmdLignPrec.Text = "<<  &Ligne Précédente"
        Me.CmdLignPrec.UseVisualStyleBackColor = False
        '
        'TxtResult
        '
        Me.TxtResult.AcceptsReturn = True
        Me.TxtResult.BackColor = System.Drawing.SystemColors.Window
        Me.TxtResult.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtResult.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtResult.Location = New System.Drawing.Point(203, 41)
        Me.TxtResult.MaxLength = 50
        Me.TxtResult.Name = "TxtResult"
        Me.TxtResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtResult.Size = New System.Drawing.Size(97, 20)
        Me.TxtResult.TabIndex = 3
        '
        'TxtMax
        '
        Me.TxtMax.AcceptsReturn = True
        Me.TxtMax.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMax.Location = New System.Drawing.Point(203, 73)
        Me.TxtMax.MaxLength = 50
        Me.TxtMax.Name = "TxtMax"
        Me.TxtMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMax.Size = New System.Drawing.Size(97, 20)
        Me.TxtMax.TabIndex = 6
        '
        'TxtMin
        '
        Me.TxtMin.AcceptsReturn = True
        Me.TxtMin.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMin.Location = New System.Drawing.Point(107, 73)
        Me.TxtMin.MaxLength = 50
        Me.TxtMin.Name = "TxtMin"
        Me.TxtMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMin.Size = New System.Drawing.Size(97, 20)
        Me.TxtMin.TabIndex = 5
        '
        'TxtUnit
        '
        Me.TxtUnit.AcceptsReturn = True
        Me.TxtUnit.BackColor = System.Drawing.SystemColors.Window
        Me.TxtUnit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtUnit.Location = New System.Drawing.Point(3, 73)
        Me.TxtUnit.MaxLength = 50
        Me.TxtUnit.Name = "TxtUnit"
        Me.TxtUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtUnit.Size = New System.Drawing.Size(107, 20)
        Me.TxtUnit.TabIndex = 4
        '
        'TxtLib
        '
        Me.TxtLib.AcceptsReturn = True
        Me.TxtLib.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLib.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtLib.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtLib.Location = New System.Drawing.Point(3, 41)
        Me.TxtLib.MaxLength = 255
        Me.TxtLib.Name = "TxtLib"
        Me.TxtLib.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtLib.Size = New System.Drawing.Size(201, 20)
        Me.TxtLib.TabIndex = 2
        '
        'Cmdannul
        '
        Me.Cmdannul.BackColor = System.Drawing.Color.Transparent
        Me.Cmdannul.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmdannul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmdannul.Location = New System.Drawing.Point(217, 151)
        Me.Cmdannul.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmdannul.Name = "Cmdannul"
        Me.Cmdannul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmdannul.Size = New System.Drawing.Size(83, 25)
        Me.Cmdannul.TabIndex = 7
        Me.Cmdannul.Text = "&Annuler"
        Me.Cmdannul.UseVisualStyleBackColor = False
        '
        'CmdRetPresc
        '
        Me.CmdRetPresc.BackColor = System.Drawing.Color.PowderBlue
        Me.CmdRetPresc.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRetPresc.FlatAppearance.BorderSize = 0
        Me.CmdRetPresc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRetPresc.ForeColor = System.Drawing.Color.DarkBlue
        Me.CmdRetPresc.Location = New System.Drawing.Point(3, 152)
        Me.CmdRetPresc.Name = "CmdRetPresc"
        Me.CmdRetPresc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRetPresc.Size = New System.Drawing.Size(211, 23)
        Me.CmdRetPresc.TabIndex = 1
        Me.CmdRetPresc.Text = "&Revenir a la prescription"
        Me.CmdRetPresc.UseVisualStyleBackColor = False
        '
        'TxtComment
        '
        Me.TxtComment.AcceptsReturn = True
        Me.TxtComment.BackColor = System.Drawing.Color.White
        Me.TxtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtComment.Location = New System.Drawing.Point(3, 106)
        Me.TxtComment.Margin = New System.Windows.Forms.Padding(0)
        Me.TxtComment.MaxLength = 255
        Me.TxtComment.Multiline = True
        Me.TxtComment.Name = "TxtComment"
        Me.TxtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtComment.Size = New System.Drawing.Size(297, 40)
        Me.TxtComment.TabIndex = 0
        '
        'LblResult
        '
        Me.LblResult.BackColor = System.Drawing.Color.Transparent
        Me.LblResult.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblResult.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblResult.Location = New System.Drawing.Point(206, 29)
        Me.LblResult.Name = "LblResult"
        Me.LblResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblResult.Size = New System.Drawing.Size(94, 17)
        Me.LblResult.TabIndex = 13
        Me.LblResult.Text = "Résultat"
        Me.LblResult.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(198, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(100, 17)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Max"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(108, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(96, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Min"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(1, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(107, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Unité"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblLib
        '
        Me.LblLib.BackColor = System.Drawing.Color.Transparent
        Me.LblLib.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLib.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblLib.Location = New System.Drawing.Point(4, 29)
        Me.LblLib.Name = "LblLib"
        Me.LblLib.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLib.Size = New System.Drawing.Size(200, 17)
        Me.LblLib.TabIndex = 9
        Me.LblLib.Text = "Libellé"
        Me.LblLib.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(1, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(297, 19)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Commentaire"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Bio_Comment
        '
        Me.AcceptButton = Me.CmdRetPresc
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(303, 178)
        Me.Controls.Add(Me.CmdLignSui)
        Me.Controls.Add(Me.CmdLignPrec)
        Me.Controls.Add(Me.TxtResult)
        Me.Controls.Add(Me.TxtMax)
        Me.Controls.Add(Me.TxtMin)
        Me.Controls.Add(Me.TxtUnit)
        Me.Controls.Add(Me.TxtLib)
        Me.Controls.Add(Me.Cmdannul)
        Me.Controls.Add(Me.CmdRetPresc)
        Me.Controls.Add(Me.TxtComment)
        Me.Controls.Add(Me.LblResult)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblLib)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(312, 359)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Bio_Comment"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Commentaire"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
