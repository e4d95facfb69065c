<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bio_Histo
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Cmdannul As System.Windows.Forms.Button
	Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bio_Histo))
        Me.FisiHisto = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabeComparable = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'FisiHisto
        '
        Me.FisiHisto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FisiHisto.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.FisiHisto.FullRowSelect = True
        Me.FisiHisto.GridLines = True
        Me.FisiHisto.HideSelection = False
        Me.FisiHisto.Location = New System.Drawing.Point(4, 4)
        Me.FisiHisto.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.FisiHisto.Name = "FisiHisto"
        Me.FisiHisto.Size = New System.Drawing.Size(503, 355)
        Me.FisiHisto.TabIndex = 28
        Me.FisiHisto.UseCompatibleStateImageBehavior = False
        Me.FisiHisto.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Width = 56
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Location = New System.Drawing.Point(425, 363)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 25)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "&Fermer"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LabeComparable
        '
        Me.LabeComparable.AutoSize = True
        Me.LabeComparable.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabeComparable.ForeColor = System.Drawing.Color.Red
        Me.LabeComparable.Location = New System.Drawing.Point(14, 366)
        Me.LabeComparable.Name = "LabeComparable"
        Me.LabeComparable.Size = New System.Drawing.Size(403, 15)
        Me.LabeComparable.TabIndex = 30
        Me.LabeComparable.Text = "Attention les Valeurs ne sont pas Comparables d'un Laboratoire à l'autre"
        Me.LabeComparable.Visible = False
        '
        'Bio_Histo
        '
        Me.ClientSize = New System.Drawing.Size(511, 391)
        Me.Controls.Add(Me.LabeComparable)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.FisiHisto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Bio_Histo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Historique"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents FisiHisto As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LabeComparable As System.Windows.Forms.Label
End Class
