Partial Friend Class Formflash
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_titre = New System.Windows.Forms.TableLayoutPanel()
        Me.Line1 = New System.Windows.Forms.Panel()
        Me.Comboflash = New System.Windows.Forms.ComboBox()
        Me.Line2 = New System.Windows.Forms.Panel()
        Me.RichTextBoxflash = New System.Windows.Forms.RichTextBox()
        Me._Label3_0 = New System.Windows.Forms.Label()
        Me._Label3_6 = New System.Windows.Forms.Label()
        Me.BTfermer = New System.Windows.Forms.Button()
        Me.Bt_suite = New System.Windows.Forms.Button()
        Me.TLP0.SuspendLayout()
        Me.TLP_titre.SuspendLayout()
        Me.Line1.SuspendLayout()
        Me.Line2.SuspendLayout()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'TLP0
        '
        Me.TLP0.ColumnCount = 1
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Controls.Add(Me.TLP_titre, 0, 0)
        Me.TLP0.Controls.Add(Me.Line1, 0, 1)
        Me.TLP0.Controls.Add(Me.Comboflash, 0, 2)
        Me.TLP0.Controls.Add(Me.Line2, 0, 3)
        Me.TLP0.Controls.Add(Me.RichTextBoxflash, 0, 4)
        Me.TLP0.RowCount = 5
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Size = New System.Drawing.Size(600, 480)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.TabIndex = 1
        '
        'TLP_titre
        '
        Me.TLP_titre.ColumnCount = 4
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TLP_titre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TLP_titre.Controls.Add(Me._Label3_0, 0, 0)
        Me.TLP_titre.Controls.Add(Me._Label3_6, 1, 0)
        Me.TLP_titre.Controls.Add(Me.BTfermer, 2, 0)
        Me.TLP_titre.Controls.Add(Me.Bt_suite, 3, 0)
        Me.TLP_titre.RowCount = 1
        Me.TLP_titre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_titre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_titre.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_titre.Name = "TLP_titre"
        Me.TLP_titre.TabIndex = 2
        '
        'Line1
        '
        Me.Line1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line1.Margin = New System.Windows.Forms.Padding(0)
        Me.Line1.BackColor = System.Drawing.Color.Navy
        Me.Line1.Name = "Line1"
        Me.Line1.TabIndex = 3
        '
        'Comboflash
        '
        Me.Comboflash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Comboflash.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Comboflash.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboflash.Name = "Comboflash"
        Me.Comboflash.TabIndex = 4
        '
        'Line2
        '
        Me.Line2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Line2.Margin = New System.Windows.Forms.Padding(0)
        Me.Line2.BackColor = System.Drawing.Color.Navy
        Me.Line2.Name = "Line2"
        Me.Line2.TabIndex = 5
        '
        'RichTextBoxflash
        '
        Me.RichTextBoxflash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBoxflash.Margin = New System.Windows.Forms.Padding(0)
        Me.RichTextBoxflash.ReadOnly = True
        Me.RichTextBoxflash.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBoxflash.Name = "RichTextBoxflash"
        Me.RichTextBoxflash.TabIndex = 6
        '
        '_Label3_0
        '
        Me._Label3_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label3_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Label3_0.AutoSize = True
        Me._Label3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Label3_0.Text = "Fiche flash"
        Me._Label3_0.ForeColor = System.Drawing.Color.Navy
        Me._Label3_0.BackColor = System.Drawing.Color.Transparent
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.TabIndex = 7
        '
        '_Label3_6
        '
        Me._Label3_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label3_6.Margin = New System.Windows.Forms.Padding(0)
        Me._Label3_6.AutoSize = True
        Me._Label3_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Label3_6.Text = ""
        Me._Label3_6.ForeColor = System.Drawing.Color.Navy
        Me._Label3_6.BackColor = System.Drawing.Color.Transparent
        Me._Label3_6.Name = "_Label3_6"
        Me._Label3_6.TabIndex = 8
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
        'Bt_suite
        '
        Me.Bt_suite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_suite.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_suite.UseVisualStyleBackColor = False
        Me.Bt_suite.Text = "&Suite"
        Me.Bt_suite.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Bt_suite.Name = "Bt_suite"
        Me.Bt_suite.TabIndex = 10
        '
        'Formflash
        '
        Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
        Me.Label3.SetIndex(Me._Label3_6, CType(6, Short))
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 480)
        Me.Controls.Add(Me.TLP0)
        Me.KeyPreview = True
        Me.Name = "Formflash"
        Me.Text = "Fiche flash"
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TLP_titre.ResumeLayout(False)
        Me.TLP_titre.PerformLayout()
        Me.Line1.ResumeLayout(False)
        Me.Line1.PerformLayout()
        Me.Line2.ResumeLayout(False)
        Me.Line2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
