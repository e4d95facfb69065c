Partial Friend Class FormLiens
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_boutons = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_patient = New System.Windows.Forms.Label()
        Me.ListLiens = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextRecherche = New System.Windows.Forms.TextBox()
        Me.ListPatients = New System.Windows.Forms.ListView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.BTajouter = New System.Windows.Forms.Button()
        Me.BTsupprimer = New System.Windows.Forms.Button()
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
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Controls.Add(Me.Label_patient, 0, 0)
        Me.TLP0.SetColumnSpan(Me.Label_patient, 2)
        Me.TLP0.Controls.Add(Me.ListLiens, 0, 1)
        Me.TLP0.SetColumnSpan(Me.ListLiens, 2)
        Me.TLP0.Controls.Add(Me.Label1, 0, 2)
        Me.TLP0.Controls.Add(Me.TextRecherche, 1, 2)
        Me.TLP0.Controls.Add(Me.ListPatients, 0, 3)
        Me.TLP0.SetColumnSpan(Me.ListPatients, 2)
        Me.TLP0.Controls.Add(Me.Label2, 0, 4)
        Me.TLP0.Controls.Add(Me.ComboType, 1, 4)
        Me.TLP0.Controls.Add(Me.TLP_boutons, 0, 5)
        Me.TLP0.SetColumnSpan(Me.TLP_boutons, 2)
        Me.TLP0.RowCount = 6
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Size = New System.Drawing.Size(480, 460)
        Me.TLP0.Padding = New System.Windows.Forms.Padding(4)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.TabIndex = 0
        '
        'TLP_boutons
        '
        Me.TLP_boutons.ColumnCount = 3
        Me.TLP_boutons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLP_boutons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TLP_boutons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TLP_boutons.Controls.Add(Me.BTajouter, 0, 0)
        Me.TLP_boutons.Controls.Add(Me.BTsupprimer, 1, 0)
        Me.TLP_boutons.Controls.Add(Me.BTfermer, 2, 0)
        Me.TLP_boutons.RowCount = 1
        Me.TLP_boutons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_boutons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_boutons.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_boutons.Name = "TLP_boutons"
        Me.TLP_boutons.TabIndex = 1
        '
        'Label_patient
        '
        Me.Label_patient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_patient.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_patient.AutoSize = True
        Me.Label_patient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_patient.Text = ""
        Me.Label_patient.ForeColor = System.Drawing.Color.Navy
        Me.Label_patient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_patient.Name = "Label_patient"
        Me.Label_patient.TabIndex = 2
        '
        'ListLiens
        '
        Me.ListLiens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListLiens.Margin = New System.Windows.Forms.Padding(0)
        Me.ListLiens.FullRowSelect = True
        Me.ListLiens.HideSelection = False
        Me.ListLiens.MultiSelect = False
        Me.ListLiens.View = System.Windows.Forms.View.Details
        Me.ListLiens.Name = "ListLiens"
        Me.ListLiens.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.AutoSize = True
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Text = "Rechercher (nom)"
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 4
        '
        'TextRecherche
        '
        Me.TextRecherche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextRecherche.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextRecherche.Name = "TextRecherche"
        Me.TextRecherche.TabIndex = 5
        '
        'ListPatients
        '
        Me.ListPatients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListPatients.Margin = New System.Windows.Forms.Padding(0)
        Me.ListPatients.FullRowSelect = True
        Me.ListPatients.HideSelection = False
        Me.ListPatients.MultiSelect = False
        Me.ListPatients.View = System.Windows.Forms.View.Details
        Me.ListPatients.Name = "ListPatients"
        Me.ListPatients.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.AutoSize = True
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Text = "Type de lien"
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 7
        '
        'ComboType
        '
        Me.ComboType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboType.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.Name = "ComboType"
        Me.ComboType.TabIndex = 8
        '
        'BTajouter
        '
        Me.BTajouter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTajouter.Margin = New System.Windows.Forms.Padding(0)
        Me.BTajouter.UseVisualStyleBackColor = False
        Me.BTajouter.Text = "&Ajouter le lien"
        Me.BTajouter.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTajouter.Name = "BTajouter"
        Me.BTajouter.TabIndex = 9
        '
        'BTsupprimer
        '
        Me.BTsupprimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTsupprimer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTsupprimer.UseVisualStyleBackColor = False
        Me.BTsupprimer.Text = "Su&pprimer le lien"
        Me.BTsupprimer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTsupprimer.Name = "BTsupprimer"
        Me.BTsupprimer.TabIndex = 10
        '
        'BTfermer
        '
        Me.BTfermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTfermer.UseVisualStyleBackColor = False
        Me.BTfermer.Text = "Fer&mer"
        Me.BTfermer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.TabIndex = 11
        '
        'FormLiens
        '
        Me.AcceptButton = Me.BTajouter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTfermer
        Me.ClientSize = New System.Drawing.Size(480, 460)
        Me.Controls.Add(Me.TLP0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLiens"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Liens familiaux"
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TLP_boutons.ResumeLayout(False)
        Me.TLP_boutons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
