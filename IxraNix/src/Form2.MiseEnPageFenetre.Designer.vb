Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeMiseEnPageFenetre()
        Me.Timer_load_ico = New System.Windows.Forms.Timer(Me.components)
        '
        'TLP0_2_1 (identité)
        '
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_17, 4, 3)
        Me.TLP0_2_1.Controls.Add(Me.Prenom, 1, 3)
        Me.TLP0_2_1.Controls.Add(Me.nomjf, 5, 3)
        Me.TLP0_2_1.Controls.Add(Me.Button_Nom, 10, 3)
        Me.TLP0_2_1.Controls.Add(Me.CP, 1, 5)
        Me.TLP0_2_1.Controls.Add(Me.tel, 1, 6)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_6, 4, 6)
        Me.TLP0_2_1.Controls.Add(Me.telp, 5, 6)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_7, 0, 7)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_8, 0, 8)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_9, 0, 9)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_12, 6, 9)
        Me.TLP0_2_1.Controls.Add(Me.Combogps, 9, 9)
        Me.TLP0_2_1.Controls.Add(Me.Label1, 0, 10)
        Me.TLP0_2_1.Controls.Add(Me.TLP_sex, 1, 10)
        Me.TLP0_2_1.Controls.Add(Me.Combo4, 7, 10)
        Me.TLP0_2_1.Controls.Add(Me._SSPanel3_11, 0, 11)
        Me.TLP0_2_1.ColumnCount = 11
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TLP0_2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TLP0_2_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_2_1.Location = New System.Drawing.Point(0, 33)
        Me.TLP0_2_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_2_1.Name = "TLP0_2_1"
        Me.TLP0_2_1.RowCount = 16
        For l_row As Integer = 0 To 11
            Me.TLP0_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Next
        Me.TLP0_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TLP0_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TLP0_2_1.Size = New System.Drawing.Size(353, 405)
        Me.TLP0_2_1.TabIndex = 1
        Me.TLP0_2_1.SetColumnSpan(Me.numdossier, 4)
        Me.TLP0_2_1.SetColumnSpan(Me.nom, 5)
        Me.TLP0_2_1.SetColumnSpan(Me.TextBox_prenom_utilise, 10)
        Me.TLP0_2_1.SetColumnSpan(Me.adresse, 10)
        Me.TLP0_2_1.SetColumnSpan(Me.CP, 2)
        Me.TLP0_2_1.SetColumnSpan(Me.ville, 7)
        Me.TLP0_2_1.SetColumnSpan(Me.Combopro, 9)
        Me.TLP0_2_1.SetColumnSpan(Me.TLP_dnaiss, 8)
        Me.TLP0_2_1.SetColumnSpan(Me.lnaiss, 4)
        Me.TLP0_2_1.SetColumnSpan(Me.Combogps, 2)
        Me.TLP0_2_1.SetColumnSpan(Me.TLP_sex, 5)
        Me.TLP0_2_1.SetColumnSpan(Me.secu, 5)
        Me.TLP0_2_1.SetColumnSpan(Me.TLP_prat_assos, 11)
        Me.TLP0_2_1.SetColumnSpan(Me.TLP0_2_2, 11)
        Me.TLP0_2_1.SetColumnSpan(Me.divers, 11)
        '
        'numdossier
        '
        Me.numdossier.BackColor = System.Drawing.SystemColors.Window
        Me.numdossier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numdossier.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.numdossier.Name = "numdossier"
        Me.numdossier.TabIndex = 0
        '
        'TextBox_prenom_utilise
        '
        Me.TextBox_prenom_utilise.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_prenom_utilise.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_prenom_utilise.Name = "TextBox_prenom_utilise"
        Me.TextBox_prenom_utilise.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TextBox_prenom_utilise, "Prénom utilisé")
        '
        'ville
        '
        Me.ville.BackColor = System.Drawing.SystemColors.Window
        Me.ville.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ville.IntegralHeight = False
        Me.ville.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ville.Name = "ville"
        Me.ville.TabIndex = 11
        '
        'Combopro
        '
        Me.Combopro.BackColor = System.Drawing.SystemColors.Window
        Me.Combopro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combopro.IntegralHeight = False
        Me.Combopro.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Combopro.Name = "Combopro"
        Me.Combopro.Sorted = True
        Me.Combopro.TabIndex = 15
        '
        'ranggem
        '
        Me.ranggem.BackColor = System.Drawing.SystemColors.Window
        Me.ranggem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ranggem.IntegralHeight = False
        Me.ranggem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ranggem.Name = "ranggem"
        Me.ranggem.TabIndex = 4
        Me.TLP0_2_1.SetColumnSpan(Me.ranggem, 2)
        Me.ToolTip1.SetToolTip(Me.ranggem, "Rang de gémellité")
        '
        'lnaiss
        '
        Me.lnaiss.BackColor = System.Drawing.SystemColors.Window
        Me.lnaiss.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lnaiss.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lnaiss.Name = "lnaiss"
        Me.lnaiss.TabIndex = 18
        '
        '_SSPanel3_16
        '
        Me._SSPanel3_16.AutoEllipsis = True
        Me._SSPanel3_16.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_16.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._SSPanel3_16.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_16.Name = "_SSPanel3_16"
        Me._SSPanel3_16.TabIndex = 219
        Me._SSPanel3_16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combogps
        '
        Me.Combogps.BackColor = System.Drawing.SystemColors.Window
        Me.Combogps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combogps.IntegralHeight = False
        Me.Combogps.Items.AddRange(New Object() {"", "A+", "A-", "B+", "B-", "AB+", "AB-", "O+", "O-"})
        Me.Combogps.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Combogps.Name = "Combogps"
        Me.Combogps.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.Combogps, "Groupe sanguin")
        '
        'TLP_dnaiss
        '
        Me.TLP_dnaiss.ColumnCount = 4
        Me.TLP_dnaiss.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_dnaiss.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TLP_dnaiss.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP_dnaiss.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TLP_dnaiss.Controls.Add(Me.dnaiss, 0, 0)
        Me.TLP_dnaiss.Controls.Add(Me.DnaissTP, 1, 0)
        Me.TLP_dnaiss.Controls.Add(Me.Label20, 2, 0)
        Me.TLP_dnaiss.Controls.Add(Me.Label_deces, 3, 0)
        Me.TLP_dnaiss.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_dnaiss.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_dnaiss.Name = "TLP_dnaiss"
        Me.TLP_dnaiss.RowCount = 1
        Me.TLP_dnaiss.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_dnaiss.Size = New System.Drawing.Size(185, 23)
        Me.TLP_dnaiss.TabIndex = 16
        '
        'dnaiss
        '
        Me.dnaiss.BackColor = System.Drawing.SystemColors.Window
        Me.dnaiss.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dnaiss.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.dnaiss.MaxLength = 10
        Me.dnaiss.Name = "dnaiss"
        Me.dnaiss.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.dnaiss, "Date de naissance (jj/mm/aaaa)")
        '
        'DnaissTP
        '
        Me.DnaissTP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DnaissTP.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DnaissTP.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.DnaissTP.Name = "DnaissTP"
        Me.DnaissTP.Size = New System.Drawing.Size(18, 20)
        Me.DnaissTP.TabIndex = 17
        Me.DnaissTP.TabStop = False
        '
        'TLP_sex
        '
        Me.TLP_sex.ColumnCount = 3
        Me.TLP_sex.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TLP_sex.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TLP_sex.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TLP_sex.Controls.Add(Me.masculin, 0, 0)
        Me.TLP_sex.Controls.Add(Me.feminin, 1, 0)
        Me.TLP_sex.Controls.Add(Me.indetermine, 2, 0)
        Me.TLP_sex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_sex.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_sex.Name = "TLP_sex"
        Me.TLP_sex.RowCount = 1
        Me.TLP_sex.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_sex.Size = New System.Drawing.Size(188, 22)
        Me.TLP_sex.TabIndex = 21
        '
        'TLP_prat_assos
        '
        Me.TLP_prat_assos.ColumnCount = 3
        Me.TLP_prat_assos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP_prat_assos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_prat_assos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TLP_prat_assos.Controls.Add(Me.SSCommand1, 0, 0)
        Me.TLP_prat_assos.Controls.Add(Me.SSPanelmedtrait, 1, 0)
        Me.TLP_prat_assos.Controls.Add(Me.Combomedtrait, 2, 0)
        Me.TLP_prat_assos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_prat_assos.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_prat_assos.Name = "TLP_prat_assos"
        Me.TLP_prat_assos.RowCount = 1
        Me.TLP_prat_assos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_prat_assos.Size = New System.Drawing.Size(353, 23)
        Me.TLP_prat_assos.TabIndex = 27
        '
        'TLP0_2_2
        '
        Me.TLP0_2_2.ColumnCount = 2
        Me.TLP0_2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TLP0_2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_2_2.Controls.Add(Me._SSPanel3_13, 0, 0)
        Me.TLP0_2_2.Controls.Add(Me.SSCheck4, 1, 0)
        Me.TLP0_2_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_2_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_2_2.Name = "TLP0_2_2"
        Me.TLP0_2_2.RowCount = 1
        Me.TLP0_2_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_2_2.Size = New System.Drawing.Size(353, 21)
        Me.TLP0_2_2.TabIndex = 31
        '
        'TLP0_1 (recherche multicritère)
        '
        Me.TLP0_1.ColumnCount = 2
        Me.TLP0_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0_1.Controls.Add(Me.Label4, 0, 0)
        Me.TLP0_1.Controls.Add(Me.TLP0_1_1, 0, 1)
        Me.TLP0_1.Controls.Add(Me.TLP0_1_2, 0, 2)
        Me.TLP0_1.Controls.Add(Me.Grid2, 0, 3)
        Me.TLP0_1.Controls.Add(Me.TLP0_1_3, 0, 4)
        Me.TLP0_1.Controls.Add(Me.Listrecherchetype, 0, 5)
        Me.TLP0_1.Controls.Add(Me.btsup, 0, 6)
        Me.TLP0_1.Controls.Add(Me.Label28, 1, 6)
        Me.TLP0_1.SetColumnSpan(Me.TLP0_1_1, 2)
        Me.TLP0_1.SetColumnSpan(Me.TLP0_1_2, 2)
        Me.TLP0_1.SetColumnSpan(Me.TLP0_1_3, 2)
        Me.TLP0_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_1.Location = New System.Drawing.Point(0, 0)
        Me.TLP0_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_1.Name = "TLP0_1"
        Me.TLP0_1.Padding = New System.Windows.Forms.Padding(4)
        Me.TLP0_1.RowCount = 7
        Me.TLP0_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TLP0_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TLP0_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_1.Size = New System.Drawing.Size(355, 477)
        Me.TLP0_1.TabIndex = 339
        '
        'TLP0_1_1 (en-têtes)
        '
        Me.TLP0_1_1.ColumnCount = 7
        Me.TLP0_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TLP0_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TLP0_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TLP0_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP0_1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TLP0_1_1.Controls.Add(Me._Command_P_0, 0, 0)
        Me.TLP0_1_1.Controls.Add(Me._Command_P_1, 1, 0)
        Me.TLP0_1_1.Controls.Add(Me.Label8, 2, 0)
        Me.TLP0_1_1.Controls.Add(Me.Checknot, 3, 0)
        Me.TLP0_1_1.Controls.Add(Me.Label12, 4, 0)
        Me.TLP0_1_1.Controls.Add(Me.Label13, 5, 0)
        Me.TLP0_1_1.Controls.Add(Me.btend, 6, 0)
        Me.TLP0_1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_1_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_1_1.Name = "TLP0_1_1"
        Me.TLP0_1_1.RowCount = 1
        Me.TLP0_1_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP0_1_1.Size = New System.Drawing.Size(347, 23)
        Me.TLP0_1_1.TabIndex = 1
        '
        'TLP0_1_2 (champ, opérateur, critère)
        '
        Me.TLP0_1_2.ColumnCount = 7
        Me.TLP0_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TLP0_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TLP0_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TLP0_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TLP0_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TLP0_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TLP0_1_2.Controls.Add(Me.Combo1, 0, 0)
        Me.TLP0_1_2.Controls.Add(Me.Combo2, 1, 0)
        Me.TLP0_1_2.Controls.Add(Me.Panel3D2, 2, 0)
        Me.TLP0_1_2.Controls.Add(Me.Option1, 3, 0)
        Me.TLP0_1_2.Controls.Add(Me.Option2, 4, 0)
        Me.TLP0_1_2.Controls.Add(Me.btrechconf, 5, 0)
        Me.TLP0_1_2.Controls.Add(Me.Combo5, 6, 0)
        Me.TLP0_1_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_1_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_1_2.Name = "TLP0_1_2"
        Me.TLP0_1_2.RowCount = 1
        Me.TLP0_1_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TLP0_1_2.Size = New System.Drawing.Size(347, 27)
        Me.TLP0_1_2.TabIndex = 2
        '
        'TLP0_1_3 (recherche enregistrée)
        '
        Me.TLP0_1_3.ColumnCount = 3
        Me.TLP0_1_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP0_1_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_1_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TLP0_1_3.Controls.Add(Me.Command2, 0, 0)
        Me.TLP0_1_3.Controls.Add(Me.Text3, 1, 0)
        Me.TLP0_1_3.Controls.Add(Me.btsave, 2, 0)
        Me.TLP0_1_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_1_3.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_1_3.Name = "TLP0_1_3"
        Me.TLP0_1_3.RowCount = 1
        Me.TLP0_1_3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP0_1_3.Size = New System.Drawing.Size(347, 23)
        Me.TLP0_1_3.TabIndex = 4
        '
        'btsup
        '
        Me.btsup.AutoSize = True
        Me.btsup.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btsup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btsup.Enabled = False
        Me.btsup.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btsup.Name = "btsup"
        Me.btsup.TabIndex = 6
        Me.btsup.Text = "Supprimer"
        Me.ToolTip1.SetToolTip(Me.btsup, "Supprimer la recherche sélectionnée")
        Me.btsup.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 7
        '
        'TextBox_for_height
        '
        Me.TextBox_for_height.Location = New System.Drawing.Point(0, 0)
        Me.TextBox_for_height.Name = "TextBox_for_height"
        Me.TextBox_for_height.Size = New System.Drawing.Size(20, 20)
        Me.TextBox_for_height.TabStop = False
        Me.TextBox_for_height.Visible = False
        '
        'TLP0_4 (liste des patients)
        '
        Me.TLP0_4.ColumnCount = 1
        Me.TLP0_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_4.Controls.Add(Me.TLP0_4_1, 0, 0)
        Me.TLP0_4.Controls.Add(Me.TLP0_4_2, 0, 1)
        Me.TLP0_4.Controls.Add(Me.TLP0_4_3, 0, 2)
        Me.TLP0_4.Controls.Add(Me.TLP0_4_4, 0, 3)
        Me.TLP0_4.Controls.Add(Me.Panel_ListViewVirtualMode, 0, 4)
        Me.TLP0_4.Controls.Add(Me.TLP0_4_5, 0, 5)
        Me.TLP0_4.Controls.Add(Me.TLP0_4_6, 0, 6)
        Me.TLP0_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_4.Location = New System.Drawing.Point(1068, 0)
        Me.TLP0_4.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_4.Name = "TLP0_4"
        Me.TLP0_4.RowCount = 7
        Me.TLP0_4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TLP0_4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TLP0_4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP0_4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TLP0_4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TLP0_4.Size = New System.Drawing.Size(355, 477)
        Me.TLP0_4.TabIndex = 343
        '
        'TLP0_4_1 (saisie de la recherche)
        '
        Me.TLP0_4_1.ColumnCount = 8
        Me.TLP0_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP0_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TLP0_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TLP0_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TLP0_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP0_4_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TLP0_4_1.Controls.Add(Me._ssCommand4_0, 0, 0)
        Me.TLP0_4_1.Controls.Add(Me.label7, 1, 0)
        Me.TLP0_4_1.Controls.Add(Me.recherche, 2, 0)
        Me.TLP0_4_1.Controls.Add(Me.Command3D3, 3, 0)
        Me.TLP0_4_1.Controls.Add(Me.recherche_dnaiss, 4, 0)
        Me.TLP0_4_1.Controls.Add(Me.recherche2, 5, 0)
        Me.TLP0_4_1.Controls.Add(Me.Picture1, 6, 0)
        Me.TLP0_4_1.Controls.Add(Me.Labelacoch, 7, 0)
        Me.TLP0_4_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_4_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_4_1.Name = "TLP0_4_1"
        Me.TLP0_4_1.RowCount = 1
        Me.TLP0_4_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_4_1.Size = New System.Drawing.Size(355, 25)
        Me.TLP0_4_1.TabIndex = 0
        '
        'TLP0_4_2 (nouveau, modifier, fermer, suite)
        '
        Me.TLP0_4_2.ColumnCount = 5
        Me.TLP0_4_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TLP0_4_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TLP0_4_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TLP0_4_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TLP0_4_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TLP0_4_2.Controls.Add(Me.BTnouveau, 0, 0)
        Me.TLP0_4_2.Controls.Add(Me.BTok, 1, 0)
        Me.TLP0_4_2.Controls.Add(Me.BTfermer, 2, 0)
        Me.TLP0_4_2.Controls.Add(Me._Bt_suite_1, 3, 0)
        Me.TLP0_4_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_4_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_4_2.Name = "TLP0_4_2"
        Me.TLP0_4_2.RowCount = 1
        Me.TLP0_4_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_4_2.Size = New System.Drawing.Size(355, 25)
        Me.TLP0_4_2.TabIndex = 1
        '
        'TLP0_4_3 (agenda du jour)
        '
        Me.TLP0_4_3.ColumnCount = 6
        Me.TLP0_4_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_4_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.0!))
        Me.TLP0_4_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.0!))
        Me.TLP0_4_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_4_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_4_3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLP0_4_3.Controls.Add(Me._ssCommand4_1, 0, 0)
        Me.TLP0_4_3.Controls.Add(Me.situation, 1, 0)
        Me.TLP0_4_3.Controls.Add(Me.Labelag, 2, 0)
        Me.TLP0_4_3.Controls.Add(Me._SSCommand3_0, 3, 0)
        Me.TLP0_4_3.Controls.Add(Me._SSCommand3_1, 4, 0)
        Me.TLP0_4_3.Controls.Add(Me._SSCommand3_2, 5, 0)
        Me.TLP0_4_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_4_3.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_4_3.Name = "TLP0_4_3"
        Me.TLP0_4_3.RowCount = 1
        Me.TLP0_4_3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_4_3.Size = New System.Drawing.Size(355, 30)
        Me.TLP0_4_3.TabIndex = 2
        '
        'TLP0_4_4 (état de la liste)
        '
        Me.TLP0_4_4.ColumnCount = 3
        Me.TLP0_4_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TLP0_4_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.0!))
        Me.TLP0_4_4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TLP0_4_4.Controls.Add(Me.Check_archive, 0, 0)
        Me.TLP0_4_4.Controls.Add(Me.SSlabelEtatListe, 1, 0)
        Me.TLP0_4_4.Controls.Add(Me.Label_vnomini, 2, 0)
        Me.TLP0_4_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_4_4.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_4_4.Name = "TLP0_4_4"
        Me.TLP0_4_4.RowCount = 1
        Me.TLP0_4_4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_4_4.Size = New System.Drawing.Size(355, 19)
        Me.TLP0_4_4.TabIndex = 3
        '
        'Panel_ListViewVirtualMode
        '
        Me.Panel_ListViewVirtualMode.Controls.Add(Me.Listcol1)
        Me.Panel_ListViewVirtualMode.Controls.Add(Me.Listcol3)
        Me.Panel_ListViewVirtualMode.Controls.Add(Me.Button1)
        Me.Panel_ListViewVirtualMode.Controls.Add(Me.Button2)
        Me.Panel_ListViewVirtualMode.Controls.Add(Me.ListViewVirtualMode)
        Me.Panel_ListViewVirtualMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_ListViewVirtualMode.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_ListViewVirtualMode.Name = "Panel_ListViewVirtualMode"
        Me.Panel_ListViewVirtualMode.Size = New System.Drawing.Size(355, 328)
        Me.Panel_ListViewVirtualMode.TabIndex = 4
        '
        'TLP0_4_5 (résultat de la recherche multicritère)
        '
        Me.TLP0_4_5.AutoSize = True
        Me.TLP0_4_5.ColumnCount = 3
        Me.TLP0_4_5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TLP0_4_5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TLP0_4_5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_4_5.Controls.Add(Me.Label16, 0, 0)
        Me.TLP0_4_5.Controls.Add(Me.nombre, 1, 0)
        Me.TLP0_4_5.Controls.Add(Me.gauge1, 2, 0)
        Me.TLP0_4_5.Controls.Add(Me.Panelepi2, 0, 1)
        Me.TLP0_4_5.SetColumnSpan(Me.Panelepi2, 3)
        Me.TLP0_4_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_4_5.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_4_5.Name = "TLP0_4_5"
        Me.TLP0_4_5.RowCount = 2
        Me.TLP0_4_5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP0_4_5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP0_4_5.Size = New System.Drawing.Size(355, 74)
        Me.TLP0_4_5.TabIndex = 5
        '
        'gauge1
        '
        Me.gauge1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gauge1.Margin = New System.Windows.Forms.Padding(0, 4, 2, 4)
        Me.gauge1.Name = "gauge1"
        Me.gauge1.Step = 1
        Me.gauge1.TabIndex = 165
        '
        'Panelepi2
        '
        Me.Panelepi2.BackColor = System.Drawing.Color.Transparent
        Me.Panelepi2.Controls.Add(Me.btnouvelle)
        Me.Panelepi2.Controls.Add(Me.btepifermer)
        Me.Panelepi2.Controls.Add(Me.Btepirechercher)
        Me.Panelepi2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panelepi2.Name = "Panelepi2"
        Me.Panelepi2.Size = New System.Drawing.Size(350, 51)
        Me.Panelepi2.TabIndex = 158
        Me.Panelepi2.Visible = False
        Me.btnouvelle.Dock = System.Windows.Forms.DockStyle.None
        Me.btepifermer.Dock = System.Windows.Forms.DockStyle.None
        Me.Btepirechercher.Dock = System.Windows.Forms.DockStyle.None
        Me.Btepirechercher.Size = New System.Drawing.Size(350, 27)
        '
        'TLP0_4_6 (exporter, imprimer, requêtes)
        '
        Me.TLP0_4_6.ColumnCount = 5
        Me.TLP0_4_6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0_4_6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0_4_6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0_4_6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0_4_6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP0_4_6.Controls.Add(Me.Bt_exporterliste, 0, 0)
        Me.TLP0_4_6.Controls.Add(Me.Bt_imprimerliste, 1, 0)
        Me.TLP0_4_6.Controls.Add(Me.Bt_exporterdossier, 2, 0)
        Me.TLP0_4_6.Controls.Add(Me.Bt_requetesmall, 3, 0)
        Me.TLP0_4_6.Controls.Add(Me.bt_requete, 4, 0)
        Me.TLP0_4_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0_4_6.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0_4_6.Name = "TLP0_4_6"
        Me.TLP0_4_6.RowCount = 1
        Me.TLP0_4_6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0_4_6.Size = New System.Drawing.Size(355, 25)
        Me.TLP0_4_6.TabIndex = 6
        '
        'Label_autre_cas
        '
        Me.TLP_Assu.Controls.Add(Me.Label_autre_cas, 3, 13)
        Me.TLP_Assu.SetColumnSpan(Me.Label_autre_cas, 3)
        Me.Label_autre_cas.AutoSize = True
        Me.Label_autre_cas.BackColor = System.Drawing.Color.Transparent
        Me.Label_autre_cas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_autre_cas.ForeColor = System.Drawing.Color.Navy
        Me.Label_autre_cas.Name = "Label_autre_cas"
        Me.Label_autre_cas.TabIndex = 60
        Me.Label_autre_cas.Text = "Préciser le cas :"
        Me.Label_autre_cas.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label_autre_cas.Visible = False
        '
        'CheckedListBox_trans
        '
        Me.CheckedListBox_trans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CheckedListBox_trans.CheckOnClick = True
        Me.CheckedListBox_trans.FormattingEnabled = True
        Me.CheckedListBox_trans.Items.AddRange(New Object() {"Envoi au DMP", "Envoi MSS au patient", "Envoi MSS aux médecins"})
        Me.CheckedListBox_trans.Location = New System.Drawing.Point(357, 60)
        Me.CheckedListBox_trans.Name = "CheckedListBox_trans"
        Me.CheckedListBox_trans.Size = New System.Drawing.Size(350, 64)
        Me.CheckedListBox_trans.TabIndex = 345
        Me.CheckedListBox_trans.Visible = False
        '
        'Panel_identite (traits d'identité supplémentaires)
        '
        Me.Panel_identite.BackColor = System.Drawing.Color.Transparent
        Me.Panel_identite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_identite.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel_identite.Location = New System.Drawing.Point(357, 120)
        Me.Panel_identite.Name = "Panel_identite"
        Me.Panel_identite.Size = New System.Drawing.Size(350, 130)
        Me.Panel_identite.TabIndex = 346
        Me.Panel_identite.Visible = False
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Info
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label63, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_prenoms, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label64, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_INS, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label65, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_OID, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label67, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_INSEE, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        For l_row As Integer = 0 To 4
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Next
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(348, 128)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label63.Margin = New System.Windows.Forms.Padding(0)
        Me.Label63.Name = "Label63"
        Me.Label63.TabIndex = 0
        Me.Label63.Text = "Prénoms"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label63, "Liste des prénoms de naissance")
        Me.TextBox_prenoms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_prenoms.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TextBox_prenoms.Name = "TextBox_prenoms"
        Me.TextBox_prenoms.TabIndex = 1
        Me.TextBox_INS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_INS.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TextBox_INS.Name = "TextBox_INS"
        Me.TextBox_INS.ReadOnly = True
        Me.TextBox_INS.TabIndex = 2
        Me.TextBox_OID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_OID.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TextBox_OID.Name = "TextBox_OID"
        Me.TextBox_OID.ReadOnly = True
        Me.TextBox_OID.TabIndex = 3
        Me.TextBox_INSEE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_INSEE.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TextBox_INSEE.Name = "TextBox_INSEE"
        Me.TextBox_INSEE.TabIndex = 4
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button3.Margin = New System.Windows.Forms.Padding(0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 21)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Fermer"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1423, 477)
        Me.Controls.Add(Me.Panel_identite)
        Me.Controls.Add(Me.CheckedListBox_trans)
        Me.Controls.Add(Me.Panel_liens)
        Me.Controls.Add(Me.Panel_Free)
        Me.Controls.Add(Me.Panel_phone)
        Me.Controls.Add(Me.Panel3D1)
        Me.Controls.Add(Me.text_renommer)
        Me.Controls.Add(Me.Text0)
        Me.Controls.Add(Me.PictureRisize)
        Me.Controls.Add(Me.TextBox_for_height)
        Me.Controls.Add(Me.TLP0)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "Form2"
        Me.Text = "Dossier patient"
        Me.Listcol1.BringToFront()
        Me.Listcol3.BringToFront()
        Me.Button1.BringToFront()
        Me.Button2.BringToFront()
        ' fin de l'initialisation
        CType(Me.panel_new_icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStatutFonctionel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDirectivesAnticipees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureRisize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Hourglass_DMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_DMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_VSMOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_VSMIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_INS, System.ComponentModel.ISupportInitialize).EndInit()
        For Each l_panel As System.Windows.Forms.Control In New System.Windows.Forms.Control() {Me.TLP0_2_3_Panel1, Me.panel_new_liste, Me.Panel3D2, Me.Panel_liens, Me.TLP_lien1, Me.Panel_Free, Me.TLP, Me.TLP_free1, Me.TLP_free3, Me.TLP_free4, Me.TLP_free2, Me.Panel_phone, Me.TableLayoutPanel_phone, Me.SSTab1, Me._SSTab1_TabPage0, Me.TLP_Ante, Me.TLP_Ante_1, Me._PA_6, Me._PA_5, Me._PA_4, Me._PA_0, Me._PA_3, Me._PA_2, Me._PA_1, Me._SSTab1_TabPage1, Me.TLP_Assu, Me._SSTab1_TabPage2, Me.TLP_TLD, Me.TLP_TLD_2, Me.TLP_TLD_1, Me.TLP_ALD, Me._SSTab1_TabPage3, Me.TLP_info, Me.TabPage1, Me.TLPInfosSup, Me.Panel3D1, Me.TLP0_3, Me.TLP0_2, Me.TLP0_2_3, Me.TLP0_2_0, Me.TLP0_2_1, Me.TLP_prat_assos, Me.TLP_dnaiss, Me.TLP0_2_2, Me.TLP_sex, Me.TLP0_4, Me.Panel_ListViewVirtualMode, Me.TLP0_4_6, Me.TLP0_4_1, Me.TLP0_4_5, Me.TLP0_4_2, Me.TLP0_4_4, Me.Panelepi2, Me.TLP0_4_3, Me.TLP0_1, Me.TLP0_1_1, Me.TLP0_1_2, Me.TLP0_1_3, Me.Panel_identite, Me.TableLayoutPanel1}
            l_panel.ResumeLayout(False)
            l_panel.PerformLayout()
        Next
        Me.ContextMenuStrip_objet.ResumeLayout(False)
        Me.ContextMenuRechType.ResumeLayout(False)
        Me.ContextMenuStrip_medtrait.ResumeLayout(False)
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
