Partial Friend Class DialogTypeProtocole
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextNom = New System.Windows.Forms.TextBox()
        Me.BTajouter = New System.Windows.Forms.Button()
        Me.ListTypes = New System.Windows.Forms.ListBox()
        Me.BTsupprimer = New System.Windows.Forms.Button()
        Me.BTfermer = New System.Windows.Forms.Button()
        Me.TLP0.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'TLP0
        '
        Me.TLP0.ColumnCount = 2
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TLP0.Controls.Add(Me.TextNom, 0, 0)
        Me.TLP0.Controls.Add(Me.BTajouter, 1, 0)
        Me.TLP0.Controls.Add(Me.ListTypes, 0, 1)
        Me.TLP0.SetRowSpan(Me.ListTypes, 3)
        Me.TLP0.Controls.Add(Me.BTsupprimer, 1, 1)
        Me.TLP0.Controls.Add(Me.BTfermer, 1, 3)
        Me.TLP0.RowCount = 4
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Size = New System.Drawing.Size(320, 260)
        Me.TLP0.Padding = New System.Windows.Forms.Padding(4)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.TabIndex = 0
        '
        'TextNom
        '
        Me.TextNom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextNom.Margin = New System.Windows.Forms.Padding(0, 2, 4, 0)
        Me.TextNom.Name = "TextNom"
        Me.TextNom.TabIndex = 1
        '
        'BTajouter
        '
        Me.BTajouter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTajouter.Margin = New System.Windows.Forms.Padding(0)
        Me.BTajouter.UseVisualStyleBackColor = False
        Me.BTajouter.Text = "&Ajouter"
        Me.BTajouter.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTajouter.Name = "BTajouter"
        Me.BTajouter.TabIndex = 2
        '
        'ListTypes
        '
        Me.ListTypes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListTypes.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.ListTypes.IntegralHeight = False
        Me.ListTypes.Name = "ListTypes"
        Me.ListTypes.TabIndex = 3
        '
        'BTsupprimer
        '
        Me.BTsupprimer.Dock = System.Windows.Forms.DockStyle.Top
        Me.BTsupprimer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTsupprimer.UseVisualStyleBackColor = False
        Me.BTsupprimer.Text = "Su&pprimer"
        Me.BTsupprimer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTsupprimer.Height = 26
        Me.BTsupprimer.Name = "BTsupprimer"
        Me.BTsupprimer.TabIndex = 4
        '
        'BTfermer
        '
        Me.BTfermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTfermer.UseVisualStyleBackColor = False
        Me.BTfermer.Text = "Fer&mer"
        Me.BTfermer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.TabIndex = 5
        '
        'DialogTypeProtocole
        '
        Me.AcceptButton = Me.BTajouter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTfermer
        Me.ClientSize = New System.Drawing.Size(320, 260)
        Me.Controls.Add(Me.TLP0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogTypeProtocole"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Types de protocoles"
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
