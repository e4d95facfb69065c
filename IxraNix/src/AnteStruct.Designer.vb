<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnteStruct
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnteStruct))
		Me.TreeView1 = New System.Windows.Forms.TreeView()
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.infos = New System.Windows.Forms.Label()
		Me.SSCheck_Supp = New System.Windows.Forms.CheckBox()
		Me.CMDialogColor = New System.Windows.Forms.ColorDialog()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.SuspendLayout()
		'
		'TreeView1
		'
		Me.TreeView1.BackColor = System.Drawing.Color.White
		Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TreeView1.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
		Me.TreeView1.FullRowSelect = True
		Me.TreeView1.HideSelection = False
		Me.TreeView1.ImageIndex = 4
		Me.TreeView1.ImageList = Me.ImageList1
		Me.TreeView1.Indent = 19
		Me.TreeView1.ItemHeight = 16
		Me.TreeView1.LineColor = System.Drawing.Color.DimGray
		Me.TreeView1.Location = New System.Drawing.Point(0, 0)
		Me.TreeView1.Margin = New System.Windows.Forms.Padding(1, 0, 0, 1)
		Me.TreeView1.Name = "TreeView1"
		Me.TreeView1.SelectedImageIndex = 4
		Me.TreeView1.ShowLines = False
		Me.TreeView1.ShowNodeToolTips = True
		Me.TreeView1.ShowRootLines = False
		Me.TreeView1.Size = New System.Drawing.Size(290, 288)
		Me.TreeView1.TabIndex = 0
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		If Me.ImageList1.Images.Count = 0 Then For i As Integer = 1 To 16 : Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, "A_anteS1.bmp")
		Me.ImageList1.Images.SetKeyName(1, "A_anteNS.bmp")
		Me.ImageList1.Images.SetKeyName(2, "A_anteSF12.bmp")
		Me.ImageList1.Images.SetKeyName(3, "A_anteNS2.bmp")
		Me.ImageList1.Images.SetKeyName(4, "A_anteItem.bmp")
		Me.ImageList1.Images.SetKeyName(5, "A_anteS12.bmp")
		Me.ImageList1.Images.SetKeyName(6, "A_BCB.bmp")
		Me.ImageList1.Images.SetKeyName(7, "A_vidal.bmp")
		Me.ImageList1.Images.SetKeyName(8, "A_cim10.bmp")
		Me.ImageList1.Images.SetKeyName(9, "A_anteItem2.bmp")
		Me.ImageList1.Images.SetKeyName(10, "A_ante11.bmp")
		Me.ImageList1.Images.SetKeyName(11, "A_ante12.bmp")
		Me.ImageList1.Images.SetKeyName(12, "A_ante13.bmp")
		Me.ImageList1.Images.SetKeyName(13, "A_ante14.bmp")
		Me.ImageList1.Images.SetKeyName(14, "A_ante15.bmp")
		'
		'Combo1
		'
		Me.Combo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Combo1.IntegralHeight = False
		Me.Combo1.Location = New System.Drawing.Point(17, 73)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.Size = New System.Drawing.Size(270, 21)
		Me.Combo1.Sorted = True
		Me.Combo1.TabIndex = 1
		Me.Combo1.Visible = False
		'
		'Text1
		'
		Me.Text1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Text1.BackColor = System.Drawing.Color.White
		Me.Text1.Location = New System.Drawing.Point(59, 199)
		Me.Text1.Margin = New System.Windows.Forms.Padding(0)
		Me.Text1.MinimumSize = New System.Drawing.Size(4, 21)
		Me.Text1.Multiline = True
		Me.Text1.Name = "Text1"
		Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.Text1.Size = New System.Drawing.Size(228, 21)
		Me.Text1.TabIndex = 2
		Me.Text1.Visible = False
		'
		'infos
		'
		Me.infos.AutoSize = True
		Me.infos.Location = New System.Drawing.Point(226, 209)
		Me.infos.Name = "infos"
		Me.infos.Size = New System.Drawing.Size(29, 13)
		Me.infos.TabIndex = 3
		Me.infos.Text = "infos"
		Me.infos.Visible = False
		'
		'SSCheck_Supp
		'
		Me.SSCheck_Supp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SSCheck_Supp.AutoSize = True
		Me.SSCheck_Supp.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.SSCheck_Supp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.SSCheck_Supp.ForeColor = System.Drawing.Color.Black
		Me.SSCheck_Supp.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
		Me.SSCheck_Supp.Location = New System.Drawing.Point(192, -2)
		Me.SSCheck_Supp.Margin = New System.Windows.Forms.Padding(0)
		Me.SSCheck_Supp.Name = "SSCheck_Supp"
		Me.SSCheck_Supp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.SSCheck_Supp.Size = New System.Drawing.Size(98, 17)
		Me.SSCheck_Supp.TabIndex = 0
		Me.SSCheck_Supp.Text = "Avec supprimés"
		Me.SSCheck_Supp.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		Me.SSCheck_Supp.UseVisualStyleBackColor = True
		'
		'Timer1
		'
		'
		'AnteStruct
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Controls.Add(Me.SSCheck_Supp)
		Me.Controls.Add(Me.infos)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Combo1)
		Me.Controls.Add(Me.TreeView1)
		Me.Name = "AnteStruct"
		Me.Size = New System.Drawing.Size(290, 288)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
	Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
	Friend WithEvents Text1 As System.Windows.Forms.TextBox
	Friend WithEvents infos As System.Windows.Forms.Label
	Friend WithEvents SSCheck_Supp As System.Windows.Forms.CheckBox
	Friend WithEvents CMDialogColor As System.Windows.Forms.ColorDialog
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
#End Region
End Class
