Partial Friend Class frmfusion
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_boutons = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelMaitre = New System.Windows.Forms.Label()
        Me.LabelSlave = New System.Windows.Forms.Label()
        Me.TextMaitre = New System.Windows.Forms.TextBox()
        Me.TextSlave = New System.Windows.Forms.TextBox()
        Me.ListMaitre = New System.Windows.Forms.ListView()
        Me.ListSlave = New System.Windows.Forms.ListView()
        Me.BTfusionner = New System.Windows.Forms.Button()
        Me.BTfermer = New System.Windows.Forms.Button()
        Me.TLP0.SuspendLayout()
        Me.TLP_boutons.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'TLP0
        '
        Me.TLP0.ColumnCount = 2
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0.Controls.Add(Me.LabelMaitre, 0, 0)
        Me.TLP0.Controls.Add(Me.LabelSlave, 1, 0)
        Me.TLP0.Controls.Add(Me.TextMaitre, 0, 1)
        Me.TLP0.Controls.Add(Me.TextSlave, 1, 1)
        Me.TLP0.Controls.Add(Me.ListMaitre, 0, 2)
        Me.TLP0.Controls.Add(Me.ListSlave, 1, 2)
        Me.TLP0.Controls.Add(Me.TLP_boutons, 0, 3)
        Me.TLP0.SetColumnSpan(Me.TLP_boutons, 2)
        Me.TLP0.RowCount = 4
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Size = New System.Drawing.Size(760, 420)
        Me.TLP0.Padding = New System.Windows.Forms.Padding(4)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.TabIndex = 0
        '
        'TLP_boutons
        '
        Me.TLP_boutons.ColumnCount = 2
        Me.TLP_boutons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_boutons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_boutons.Controls.Add(Me.BTfusionner, 0, 0)
        Me.TLP_boutons.Controls.Add(Me.BTfermer, 1, 0)
        Me.TLP_boutons.RowCount = 1
        Me.TLP_boutons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_boutons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_boutons.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_boutons.Name = "TLP_boutons"
        Me.TLP_boutons.TabIndex = 1
        '
        'LabelMaitre
        '
        Me.LabelMaitre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelMaitre.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelMaitre.AutoSize = True
        Me.LabelMaitre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelMaitre.Text = "Dossier à garder (nom)"
        Me.LabelMaitre.ForeColor = System.Drawing.Color.Navy
        Me.LabelMaitre.BackColor = System.Drawing.Color.Transparent
        Me.LabelMaitre.Name = "LabelMaitre"
        Me.LabelMaitre.TabIndex = 2
        '
        'LabelSlave
        '
        Me.LabelSlave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSlave.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelSlave.AutoSize = True
        Me.LabelSlave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSlave.Text = "Dossier à fusionner puis archiver (nom)"
        Me.LabelSlave.ForeColor = System.Drawing.Color.Navy
        Me.LabelSlave.BackColor = System.Drawing.Color.Transparent
        Me.LabelSlave.Name = "LabelSlave"
        Me.LabelSlave.TabIndex = 3
        '
        'TextMaitre
        '
        Me.TextMaitre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextMaitre.Margin = New System.Windows.Forms.Padding(0, 2, 4, 0)
        Me.TextMaitre.Name = "TextMaitre"
        Me.TextMaitre.TabIndex = 4
        '
        'TextSlave
        '
        Me.TextSlave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextSlave.Margin = New System.Windows.Forms.Padding(4, 2, 0, 0)
        Me.TextSlave.Name = "TextSlave"
        Me.TextSlave.TabIndex = 5
        '
        'ListMaitre
        '
        Me.ListMaitre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListMaitre.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.ListMaitre.FullRowSelect = True
        Me.ListMaitre.HideSelection = False
        Me.ListMaitre.MultiSelect = False
        Me.ListMaitre.View = System.Windows.Forms.View.Details
        Me.ListMaitre.Name = "ListMaitre"
        Me.ListMaitre.TabIndex = 6
        '
        'ListSlave
        '
        Me.ListSlave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListSlave.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.ListSlave.FullRowSelect = True
        Me.ListSlave.HideSelection = False
        Me.ListSlave.MultiSelect = False
        Me.ListSlave.View = System.Windows.Forms.View.Details
        Me.ListSlave.Name = "ListSlave"
        Me.ListSlave.TabIndex = 7
        '
        'BTfusionner
        '
        Me.BTfusionner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfusionner.Margin = New System.Windows.Forms.Padding(0)
        Me.BTfusionner.UseVisualStyleBackColor = False
        Me.BTfusionner.Text = "&Fusionner"
        Me.BTfusionner.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTfusionner.Name = "BTfusionner"
        Me.BTfusionner.TabIndex = 8
        '
        'BTfermer
        '
        Me.BTfermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTfermer.UseVisualStyleBackColor = False
        Me.BTfermer.Text = "Fer&mer"
        Me.BTfermer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.TabIndex = 9
        '
        'frmfusion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTfermer
        Me.ClientSize = New System.Drawing.Size(760, 420)
        Me.Controls.Add(Me.TLP0)
        Me.MinimizeBox = False
        Me.Name = "frmfusion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fusionner deux dossiers"
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TLP_boutons.ResumeLayout(False)
        Me.TLP_boutons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
