<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rechatc
#Region "Code généré par le Concepteur Windows Form "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
    End Sub

    'La méthode substituée Dispose de la formule pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents rtbrech As System.Windows.Forms.TextBox
    Public WithEvents BT_Annuler As System.Windows.Forms.Button
    Public WithEvents BT_valider As System.Windows.Forms.Button
    Public WithEvents Rarbo As System.Windows.Forms.TreeView
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents BT As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents SSPanel3 As System.Windows.Forms.Panel
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rechatc))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command1 = New System.Windows.Forms.Button()
        Me.rtbrech = New System.Windows.Forms.TextBox()
        Me.BT_Annuler = New System.Windows.Forms.Button()
        Me.BT_valider = New System.Windows.Forms.Button()
        Me.Rarbo = New System.Windows.Forms.TreeView()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.BT = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SSPanel3 = New System.Windows.Forms.Panel()
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP0.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.AutoSize = True
        Me.Command1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.ForeColor = System.Drawing.Color.White
        Me.Command1.Location = New System.Drawing.Point(3, 382)
        Me.Command1.Margin = New System.Windows.Forms.Padding(3, 6, 0, 6)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(75, 25)
        Me.Command1.TabIndex = 6
        Me.Command1.Text = "Rechercher"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'rtbrech
        '
        Me.rtbrech.AcceptsReturn = True
        Me.rtbrech.BackColor = System.Drawing.SystemColors.Window
        Me.rtbrech.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtbrech.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.rtbrech.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbrech.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rtbrech.Location = New System.Drawing.Point(78, 385)
        Me.rtbrech.Margin = New System.Windows.Forms.Padding(0, 9, 3, 3)
        Me.rtbrech.MaxLength = 255
        Me.rtbrech.Name = "rtbrech"
        Me.rtbrech.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rtbrech.Size = New System.Drawing.Size(96, 20)
        Me.rtbrech.TabIndex = 2
        '
        'BT_Annuler
        '
        Me.BT_Annuler.AutoSize = True
        Me.BT_Annuler.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BT_Annuler.BackColor = System.Drawing.Color.RoyalBlue
        Me.BT_Annuler.Cursor = System.Windows.Forms.Cursors.Default
        Me.BT_Annuler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BT_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BT_Annuler.ForeColor = System.Drawing.Color.White
        Me.BT_Annuler.Location = New System.Drawing.Point(279, 382)
        Me.BT_Annuler.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.BT_Annuler.Name = "BT_Annuler"
        Me.BT_Annuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BT_Annuler.Size = New System.Drawing.Size(61, 31)
        Me.BT_Annuler.TabIndex = 1
        Me.BT_Annuler.Text = " &Annuler "
        Me.BT_Annuler.UseVisualStyleBackColor = False
        '
        'BT_valider
        '
        Me.BT_valider.AutoSize = True
        Me.BT_valider.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BT_valider.BackColor = System.Drawing.Color.RoyalBlue
        Me.BT_valider.Cursor = System.Windows.Forms.Cursors.Default
        Me.BT_valider.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BT_valider.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BT_valider.ForeColor = System.Drawing.Color.White
        Me.BT_valider.Location = New System.Drawing.Point(346, 382)
        Me.BT_valider.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.BT_valider.Name = "BT_valider"
        Me.BT_valider.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BT_valider.Size = New System.Drawing.Size(57, 31)
        Me.BT_valider.TabIndex = 0
        Me.BT_valider.Text = " &Valider "
        Me.BT_valider.UseVisualStyleBackColor = False
        '
        'Rarbo
        '
        Me.Rarbo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TLP0.SetColumnSpan(Me.Rarbo, 5)
        Me.Rarbo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rarbo.FullRowSelect = True
        Me.Rarbo.HideSelection = False
        Me.Rarbo.Indent = 15
        Me.Rarbo.LabelEdit = True
        Me.Rarbo.Location = New System.Drawing.Point(6, 16)
        Me.Rarbo.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.Rarbo.Name = "Rarbo"
        Me.Rarbo.Size = New System.Drawing.Size(394, 357)
        Me.Rarbo.TabIndex = 5
        '
        'Label1_1
        '
        Me._Label1_1.AutoEllipsis = True
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.SetColumnSpan(Me._Label1_1, 5)
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(180, Byte), Integer))
        Me._Label1_1.Location = New System.Drawing.Point(3, 0)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(400, 13)
        Me._Label1_1.TabIndex = 4
        Me._Label1_1.Text = "Liste des classes ATC"
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BT
        '
        Me.BT.Location = New System.Drawing.Point(0, 0)
        Me.BT.Name = "BT"
        Me.BT.Size = New System.Drawing.Size(75, 23)
        Me.BT.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 0
        '
        'SSPanel3
        '
        Me.SSPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SSPanel3.Name = "SSPanel3"
        Me.SSPanel3.Size = New System.Drawing.Size(200, 100)
        Me.SSPanel3.TabIndex = 0
        '
        'TLP0
        '
        Me.TLP0.AutoSize = True
        Me.TLP0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP0.ColumnCount = 5
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP0.Controls.Add(Me._Label1_1, 0, 0)
        Me.TLP0.Controls.Add(Me.BT_valider, 4, 2)
        Me.TLP0.Controls.Add(Me.BT_Annuler, 3, 2)
        Me.TLP0.Controls.Add(Me.rtbrech, 1, 2)
        Me.TLP0.Controls.Add(Me.Command1, 0, 2)
        Me.TLP0.Controls.Add(Me.Rarbo, 0, 1)
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.TLP0.RowCount = 3
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0.Size = New System.Drawing.Size(406, 416)
        Me.TLP0.TabIndex = 7
        '
        'rechatc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(406, 416)
        Me.Controls.Add(Me.TLP0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(83, 175)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "rechatc"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recherche par classes ATC"
        Me.TopMost = True
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
#End Region
End Class
