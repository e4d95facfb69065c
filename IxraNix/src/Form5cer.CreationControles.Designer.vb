Partial Friend Class Form5cer
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_4_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1_4_2 = New System.Windows.Forms.TableLayoutPanel()
        Me._SSPanel3_0 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me._SSPanel3_1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._SSPanel3_2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BTfermer = New System.Windows.Forms.Button()
        Me.Bt_suite = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Shape1 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.BTrediger = New System.Windows.Forms.Button()
        Me.BTouvrir = New System.Windows.Forms.Button()
        Me.BTajouter = New System.Windows.Forms.Button()
        Me.BTsupprimer = New System.Windows.Forms.Button()
        Me.SSCheck1 = New System.Windows.Forms.CheckBox()
        Me.TLP0.SuspendLayout()
        Me.TableLayoutPanel1_1.SuspendLayout()
        Me.TableLayoutPanel1_2.SuspendLayout()
        Me.TableLayoutPanel1_5.SuspendLayout()
        Me.TableLayoutPanel1_4.SuspendLayout()
        Me.TableLayoutPanel1_4_1.SuspendLayout()
        Me.TableLayoutPanel1_4_2.SuspendLayout()
        Me.Shape1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'OpenFileDialog1
        '
        '
        'TLP0
        '
        Me.TLP0.ColumnCount = 1
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Controls.Add(Me.TableLayoutPanel1_1, 0, 0)
        Me.TLP0.Controls.Add(Me.TableLayoutPanel1_2, 0, 1)
        Me.TLP0.Controls.Add(Me.TableLayoutPanel1_5, 0, 2)
        Me.TLP0.Controls.Add(Me.TableLayoutPanel1_4, 0, 3)
        Me.TLP0.RowCount = 4
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Size = New System.Drawing.Size(640, 420)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.TabIndex = 1
        '
        'TableLayoutPanel1_1
        '
        Me.TableLayoutPanel1_1.ColumnCount = 8
        Me.TableLayoutPanel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1_1.Controls.Add(Me._SSPanel3_0, 0, 0)
        Me.TableLayoutPanel1_1.Controls.Add(Me.Text1, 1, 0)
        Me.TableLayoutPanel1_1.Controls.Add(Me._SSPanel3_1, 2, 0)
        Me.TableLayoutPanel1_1.Controls.Add(Me.Label8, 3, 0)
        Me.TableLayoutPanel1_1.Controls.Add(Me._SSPanel3_2, 4, 0)
        Me.TableLayoutPanel1_1.Controls.Add(Me.Label9, 5, 0)
        Me.TableLayoutPanel1_1.Controls.Add(Me.BTfermer, 6, 0)
        Me.TableLayoutPanel1_1.Controls.Add(Me.Bt_suite, 7, 0)
        Me.TableLayoutPanel1_1.RowCount = 1
        Me.TableLayoutPanel1_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_1.Name = "TableLayoutPanel1_1"
        Me.TableLayoutPanel1_1.TabIndex = 2
        '
        'TableLayoutPanel1_2
        '
        Me.TableLayoutPanel1_2.ColumnCount = 1
        Me.TableLayoutPanel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel1_2.Controls.Add(Me.Shape1, 0, 1)
        Me.TableLayoutPanel1_2.RowCount = 2
        Me.TableLayoutPanel1_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.TableLayoutPanel1_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_2.Name = "TableLayoutPanel1_2"
        Me.TableLayoutPanel1_2.TabIndex = 3
        '
        'TableLayoutPanel1_5
        '
        Me.TableLayoutPanel1_5.ColumnCount = 1
        Me.TableLayoutPanel1_5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_5.Controls.Add(Me.ListView1, 0, 0)
        Me.TableLayoutPanel1_5.RowCount = 1
        Me.TableLayoutPanel1_5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_5.Name = "TableLayoutPanel1_5"
        Me.TableLayoutPanel1_5.TabIndex = 4
        '
        'TableLayoutPanel1_4
        '
        Me.TableLayoutPanel1_4.ColumnCount = 2
        Me.TableLayoutPanel1_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1_4.Controls.Add(Me.TableLayoutPanel1_4_1, 0, 0)
        Me.TableLayoutPanel1_4.Controls.Add(Me.TableLayoutPanel1_4_2, 1, 0)
        Me.TableLayoutPanel1_4.RowCount = 1
        Me.TableLayoutPanel1_4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_4.Name = "TableLayoutPanel1_4"
        Me.TableLayoutPanel1_4.TabIndex = 5
        '
        'TableLayoutPanel1_4_1
        '
        Me.TableLayoutPanel1_4_1.ColumnCount = 4
        Me.TableLayoutPanel1_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1_4_1.Controls.Add(Me.BTrediger, 0, 0)
        Me.TableLayoutPanel1_4_1.Controls.Add(Me.BTouvrir, 1, 0)
        Me.TableLayoutPanel1_4_1.Controls.Add(Me.BTajouter, 2, 0)
        Me.TableLayoutPanel1_4_1.Controls.Add(Me.BTsupprimer, 3, 0)
        Me.TableLayoutPanel1_4_1.RowCount = 1
        Me.TableLayoutPanel1_4_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_4_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_4_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_4_1.Name = "TableLayoutPanel1_4_1"
        Me.TableLayoutPanel1_4_1.TabIndex = 6
        '
        'TableLayoutPanel1_4_2
        '
        Me.TableLayoutPanel1_4_2.ColumnCount = 1
        Me.TableLayoutPanel1_4_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_4_2.Controls.Add(Me.SSCheck1, 0, 0)
        Me.TableLayoutPanel1_4_2.RowCount = 1
        Me.TableLayoutPanel1_4_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1_4_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1_4_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1_4_2.Name = "TableLayoutPanel1_4_2"
        Me.TableLayoutPanel1_4_2.TabIndex = 7
        '
        '_SSPanel3_0
        '
        Me._SSPanel3_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_0.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_0.AutoSize = True
        Me._SSPanel3_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_0.Text = "Date"
        Me._SSPanel3_0.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel3_0.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_0.Name = "_SSPanel3_0"
        Me._SSPanel3_0.TabIndex = 8
        '
        'Text1
        '
        Me.Text1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Text1.ReadOnly = True
        Me.Text1.Name = "Text1"
        Me.Text1.TabIndex = 9
        '
        '_SSPanel3_1
        '
        Me._SSPanel3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_1.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_1.AutoSize = True
        Me._SSPanel3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_1.Text = "Nom"
        Me._SSPanel3_1.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel3_1.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_1.Name = "_SSPanel3_1"
        Me._SSPanel3_1.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.AutoSize = True
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Text = ""
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 11
        '
        '_SSPanel3_2
        '
        Me._SSPanel3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_2.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_2.AutoSize = True
        Me._SSPanel3_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_2.Text = "Prénom"
        Me._SSPanel3_2.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel3_2.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_2.Name = "_SSPanel3_2"
        Me._SSPanel3_2.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.AutoSize = True
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Text = ""
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 13
        '
        'BTfermer
        '
        Me.BTfermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTfermer.UseVisualStyleBackColor = False
        Me.BTfermer.Text = "Fer&mer"
        Me.BTfermer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.TabIndex = 14
        '
        'Bt_suite
        '
        Me.Bt_suite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_suite.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_suite.UseVisualStyleBackColor = False
        Me.Bt_suite.Text = "&Suite"
        Me.Bt_suite.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Bt_suite.Name = "Bt_suite"
        Me.Bt_suite.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.AutoSize = True
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Text = "Modèles de certificats"
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 16
        '
        'Shape1
        '
        Me.Shape1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Shape1.Margin = New System.Windows.Forms.Padding(0)
        Me.Shape1.BackColor = System.Drawing.Color.Navy
        Me.Shape1.Name = "Shape1"
        Me.Shape1.TabIndex = 17
        '
        'ListView1
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView1.AllowDrop = True
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.MultiSelect = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Name = "ListView1"
        Me.ListView1.TabIndex = 18
        '
        'BTrediger
        '
        Me.BTrediger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTrediger.Margin = New System.Windows.Forms.Padding(0)
        Me.BTrediger.UseVisualStyleBackColor = False
        Me.BTrediger.Text = "&Rédiger le certificat"
        Me.BTrediger.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTrediger.Name = "BTrediger"
        Me.BTrediger.TabIndex = 19
        '
        'BTouvrir
        '
        Me.BTouvrir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTouvrir.Margin = New System.Windows.Forms.Padding(0)
        Me.BTouvrir.UseVisualStyleBackColor = False
        Me.BTouvrir.Text = "&Ouvrir le modèle"
        Me.BTouvrir.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTouvrir.Name = "BTouvrir"
        Me.BTouvrir.TabIndex = 20
        '
        'BTajouter
        '
        Me.BTajouter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTajouter.Margin = New System.Windows.Forms.Padding(0)
        Me.BTajouter.UseVisualStyleBackColor = False
        Me.BTajouter.Text = "&Ajouter un modèle"
        Me.BTajouter.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTajouter.Name = "BTajouter"
        Me.BTajouter.TabIndex = 21
        '
        'BTsupprimer
        '
        Me.BTsupprimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTsupprimer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTsupprimer.UseVisualStyleBackColor = False
        Me.BTsupprimer.Text = "Su&pprimer le modèle"
        Me.BTsupprimer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTsupprimer.Name = "BTsupprimer"
        Me.BTsupprimer.TabIndex = 22
        '
        'SSCheck1
        '
        Me.SSCheck1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck1.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCheck1.AutoSize = True
        Me.SSCheck1.Text = "Indiquer dans le dossier"
        Me.SSCheck1.ForeColor = System.Drawing.Color.Navy
        Me.SSCheck1.BackColor = System.Drawing.Color.Transparent
        Me.SSCheck1.Name = "SSCheck1"
        Me.SSCheck1.TabIndex = 23
        '
        'Form5cer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TLP0)
        Me.KeyPreview = True
        Me.Name = "Form5cer"
        Me.Text = "Certificat"
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TableLayoutPanel1_1.ResumeLayout(False)
        Me.TableLayoutPanel1_1.PerformLayout()
        Me.TableLayoutPanel1_2.ResumeLayout(False)
        Me.TableLayoutPanel1_2.PerformLayout()
        Me.TableLayoutPanel1_5.ResumeLayout(False)
        Me.TableLayoutPanel1_5.PerformLayout()
        Me.TableLayoutPanel1_4.ResumeLayout(False)
        Me.TableLayoutPanel1_4.PerformLayout()
        Me.TableLayoutPanel1_4_1.ResumeLayout(False)
        Me.TableLayoutPanel1_4_1.PerformLayout()
        Me.TableLayoutPanel1_4_2.ResumeLayout(False)
        Me.TableLayoutPanel1_4_2.PerformLayout()
        Me.Shape1.ResumeLayout(False)
        Me.Shape1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
