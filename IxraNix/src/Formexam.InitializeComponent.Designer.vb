Partial Friend Class Formexam
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer_search = New System.Windows.Forms.Timer(Me.components)
        Me.CMDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CMDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.CMDialog1Font = New System.Windows.Forms.FontDialog()
        Me.CMDialog1Color = New System.Windows.Forms.ColorDialog()
        Me.CMDialog1Print = New System.Windows.Forms.PrintDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_Annuler = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI_Copier = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Couper = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Coller = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Supprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI_Format = New System.Windows.Forms.ToolStripMenuItem()
        Me.F_Gras = New System.Windows.Forms.ToolStripMenuItem()
        Me.F_Souligné = New System.Windows.Forms.ToolStripMenuItem()
        Me.F_Italique = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.F_Aligné_G = New System.Windows.Forms.ToolStripMenuItem()
        Me.F_Aligné_D = New System.Windows.Forms.ToolStripMenuItem()
        Me.F_Centré = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.F_Police = New System.Windows.Forms.ToolStripMenuItem()
        Me.F_Couleur = New System.Windows.Forms.ToolStripMenuItem()
        Me.F_Surlignage = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLPtitre = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_zone = New System.Windows.Forms.TableLayoutPanel()
        Me.Frame3D1 = New System.Windows.Forms.GroupBox()
        Me.Frame3D2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Frame3d3 = New System.Windows.Forms.GroupBox()
        Me.panelformat = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Combo_presc = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Combo_Poso = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.text0 = New System.Windows.Forms.Label()
        Me.SSCheck_ald_tld = New System.Windows.Forms.CheckBox()
        Me.Text_search = New System.Windows.Forms.TextBox()
        Me.Check_titre = New System.Windows.Forms.CheckBox()
        Me.Check_text = New System.Windows.Forms.CheckBox()
        Me.LabelTypeSearch = New System.Windows.Forms.Label()
        Me.ComboTypeSearch = New System.Windows.Forms.ComboBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.List0 = New System.Windows.Forms.ListBox()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.List3 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.SSCheck1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.SSCheck2 = New System.Windows.Forms.CheckBox()
        Me.text2 = New System.Windows.Forms.RichTextBox()
        Me.LabelTypepresc = New System.Windows.Forms.Label()
        Me.ComboTypepresc = New System.Windows.Forms.ComboBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.text6 = New System.Windows.Forms.RichTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SSCommand6 = New System.Windows.Forms.Button()
        Me.SSCommand4 = New System.Windows.Forms.Button()
        Me.SSCommand8 = New System.Windows.Forms.Button()
        Me.SSCommand_police = New System.Windows.Forms.Button()
        Me.SSCommand10 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button_zoomM = New System.Windows.Forms.Button()
        Me.Button_zoomP = New System.Windows.Forms.Button()
        Me.BTordo = New System.Windows.Forms.Button()
        Me.Panel3D4 = New System.Windows.Forms.Button()
        Me.Comboordonnance = New System.Windows.Forms.ComboBox()
        Me.btposoassis = New System.Windows.Forms.Button()
        Me.Panel3D2 = New System.Windows.Forms.Button()
        Me.comboposologie = New System.Windows.Forms.ComboBox()
        Me.BTnouvelexam = New System.Windows.Forms.Button()
        Me.BTsupprimexam = New System.Windows.Forms.Button()
        Me.BTenregistrexam = New System.Windows.Forms.Button()
        Me.BTannulexam = New System.Windows.Forms.Button()
        Me.btcopie = New System.Windows.Forms.Button()
        Me.Btcopieordo = New System.Windows.Forms.Button()
        Me.BTfermexam = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TLP0.SuspendLayout()
        Me.TLPtitre.SuspendLayout()
        Me.TLP1.SuspendLayout()
        Me.TLP_zone.SuspendLayout()
        Me.Frame3D1.SuspendLayout()
        Me.Frame3D2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Frame3d3.SuspendLayout()
        Me.panelformat.SuspendLayout()
        Me.TLP_Combo_presc.SuspendLayout()
        Me.TLP_Combo_Poso.SuspendLayout()
        Me.TLP2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'Timer_search
        '
        Me.Timer_search.Interval = 500
        '
        'CMDialog1Open
        '
        '
        'CMDialog1Save
        '
        '
        'CMDialog1Font
        '
        '
        'CMDialog1Color
        '
        '
        'CMDialog1Print
        '
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Annuler, Me.ToolStripSeparator1, Me.TSMI_Copier, Me.TSMI_Couper, Me.TSMI_Coller, Me.TSMI_Supprimer, Me.ToolStripSeparator2, Me.TSMI_Format})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'TSMI_Annuler
        '
        Me.TSMI_Annuler.Text = "Annuler"
        Me.TSMI_Annuler.Name = "TSMI_Annuler"
        '
        'ToolStripSeparator1
        '
        '
        'TSMI_Copier
        '
        Me.TSMI_Copier.Text = "Copier"
        Me.TSMI_Copier.Name = "TSMI_Copier"
        '
        'TSMI_Couper
        '
        Me.TSMI_Couper.Text = "Couper"
        Me.TSMI_Couper.Name = "TSMI_Couper"
        '
        'TSMI_Coller
        '
        Me.TSMI_Coller.Text = "Coller"
        Me.TSMI_Coller.Name = "TSMI_Coller"
        '
        'TSMI_Supprimer
        '
        Me.TSMI_Supprimer.Text = "Supprimer"
        Me.TSMI_Supprimer.Name = "TSMI_Supprimer"
        '
        'ToolStripSeparator2
        '
        '
        'TSMI_Format
        '
        Me.TSMI_Format.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.F_Gras, Me.F_Souligné, Me.F_Italique, Me.ToolStripSeparator4, Me.F_Aligné_G, Me.F_Aligné_D, Me.F_Centré, Me.ToolStripSeparator5, Me.F_Police, Me.F_Couleur, Me.F_Surlignage})
        Me.TSMI_Format.Text = "Format"
        Me.TSMI_Format.Name = "TSMI_Format"
        '
        'F_Gras
        '
        Me.F_Gras.Text = "Gras"
        Me.F_Gras.Name = "F_Gras"
        '
        'F_Souligné
        '
        Me.F_Souligné.Text = "Souligné"
        Me.F_Souligné.Name = "F_Souligné"
        '
        'F_Italique
        '
        Me.F_Italique.Text = "Italique"
        Me.F_Italique.Name = "F_Italique"
        '
        'ToolStripSeparator4
        '
        '
        'F_Aligné_G
        '
        Me.F_Aligné_G.Text = "Aligné à gauche"
        Me.F_Aligné_G.Name = "F_Aligné_G"
        '
        'F_Aligné_D
        '
        Me.F_Aligné_D.Text = "Aligné à droite"
        Me.F_Aligné_D.Name = "F_Aligné_D"
        '
        'F_Centré
        '
        Me.F_Centré.Text = "Centré"
        Me.F_Centré.Name = "F_Centré"
        '
        'ToolStripSeparator5
        '
        '
        'F_Police
        '
        Me.F_Police.Text = "Police"
        Me.F_Police.Name = "F_Police"
        '
        'F_Couleur
        '
        Me.F_Couleur.Text = "Couleur"
        Me.F_Couleur.Name = "F_Couleur"
        '
        'F_Surlignage
        '
        Me.F_Surlignage.Text = "Surlignage"
        Me.F_Surlignage.Name = "F_Surlignage"
        '
        'TLP0
        '
        Me.TLP0.ColumnCount = 1
        Me.TLP0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.Controls.Add(Me.TLPtitre, 0, 0)
        Me.TLP0.Controls.Add(Me.TLP1, 0, 1)
        Me.TLP0.Controls.Add(Me.TLP_zone, 0, 2)
        Me.TLP0.Controls.Add(Me.TLP2, 0, 3)
        Me.TLP0.RowCount = 4
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP0.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP0.BackColor = System.Drawing.Color.Transparent
        Me.TLP0.Location = New System.Drawing.Point(0, 0)
        Me.TLP0.Size = New System.Drawing.Size(820, 560)
        Me.TLP0.Name = "TLP0"
        Me.TLP0.TabIndex = 5
        '
        'TLPtitre
        '
        Me.TLPtitre.ColumnCount = 2
        Me.TLPtitre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPtitre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLPtitre.Controls.Add(Me.Label3, 0, 0)
        Me.TLPtitre.Controls.Add(Me.text0, 0, 1)
        Me.TLPtitre.Controls.Add(Me.SSCheck_ald_tld, 1, 0)
        Me.TLPtitre.SetRowSpan(Me.SSCheck_ald_tld, 2)
        Me.TLPtitre.RowCount = 2
        Me.TLPtitre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPtitre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPtitre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPtitre.Margin = New System.Windows.Forms.Padding(0)
        Me.TLPtitre.Name = "TLPtitre"
        Me.TLPtitre.TabIndex = 6
        '
        'TLP1
        '
        Me.TLP1.ColumnCount = 5
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TLP1.Controls.Add(Me.Text_search, 0, 0)
        Me.TLP1.Controls.Add(Me.Check_titre, 1, 0)
        Me.TLP1.Controls.Add(Me.Check_text, 2, 0)
        Me.TLP1.Controls.Add(Me.LabelTypeSearch, 3, 0)
        Me.TLP1.Controls.Add(Me.ComboTypeSearch, 4, 0)
        Me.TLP1.RowCount = 1
        Me.TLP1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP1.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP1.Name = "TLP1"
        Me.TLP1.TabIndex = 7
        '
        'TLP_zone
        '
        Me.TLP_zone.ColumnCount = 2
        Me.TLP_zone.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TLP_zone.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TLP_zone.Controls.Add(Me.Frame3D1, 0, 0)
        Me.TLP_zone.Controls.Add(Me.Frame3D2, 1, 0)
        Me.TLP_zone.RowCount = 1
        Me.TLP_zone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_zone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_zone.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_zone.Name = "TLP_zone"
        Me.TLP_zone.TabIndex = 8
        '
        'Frame3D1
        '
        Me.Frame3D1.Controls.Add(Me.List1)
        Me.Frame3D1.Controls.Add(Me.List0)
        Me.Frame3D1.Controls.Add(Me.List2)
        Me.Frame3D1.Controls.Add(Me.List3)
        Me.Frame3D1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frame3D1.Margin = New System.Windows.Forms.Padding(0)
        Me.Frame3D1.Text = "Liste"
        Me.Frame3D1.ForeColor = System.Drawing.Color.Navy
        Me.Frame3D1.Name = "Frame3D1"
        Me.Frame3D1.TabIndex = 9
        '
        'Frame3D2
        '
        Me.Frame3D2.Controls.Add(Me.TableLayoutPanel1)
        Me.Frame3D2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frame3D2.Margin = New System.Windows.Forms.Padding(0)
        Me.Frame3D2.Text = "Détail"
        Me.Frame3D2.ForeColor = System.Drawing.Color.Navy
        Me.Frame3D2.Name = "Frame3D2"
        Me.Frame3D2.TabIndex = 10
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Text1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SSCheck1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Text4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SSCheck2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.panelformat, 0, 2)
        Me.TableLayoutPanel1.SetColumnSpan(Me.panelformat, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.text2, 0, 3)
        Me.TableLayoutPanel1.SetColumnSpan(Me.text2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTypepresc, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboTypepresc, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Check1, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TLP_Combo_presc, 0, 5)
        Me.TableLayoutPanel1.SetColumnSpan(Me.TLP_Combo_presc, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TLP_Combo_Poso, 0, 6)
        Me.TableLayoutPanel1.SetColumnSpan(Me.TLP_Combo_Poso, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Frame3d3, 0, 7)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Frame3d3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Text3, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Text5, 1, 8)
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'Frame3d3
        '
        Me.Frame3d3.Controls.Add(Me.text6)
        Me.Frame3d3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frame3d3.Margin = New System.Windows.Forms.Padding(0)
        Me.Frame3d3.Text = "Texte de la prescription"
        Me.Frame3d3.ForeColor = System.Drawing.Color.Navy
        Me.Frame3d3.Name = "Frame3d3"
        Me.Frame3d3.TabIndex = 12
        '
        'panelformat
        '
        Me.panelformat.ColumnCount = 13
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.panelformat.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelformat.Controls.Add(Me.Button1, 0, 0)
        Me.panelformat.Controls.Add(Me.Button2, 1, 0)
        Me.panelformat.Controls.Add(Me.Button3, 2, 0)
        Me.panelformat.Controls.Add(Me.SSCommand6, 3, 0)
        Me.panelformat.Controls.Add(Me.SSCommand4, 4, 0)
        Me.panelformat.Controls.Add(Me.SSCommand8, 5, 0)
        Me.panelformat.Controls.Add(Me.SSCommand_police, 6, 0)
        Me.panelformat.Controls.Add(Me.SSCommand10, 7, 0)
        Me.panelformat.Controls.Add(Me.Button4, 8, 0)
        Me.panelformat.Controls.Add(Me.Button5, 9, 0)
        Me.panelformat.Controls.Add(Me.Button_zoomM, 10, 0)
        Me.panelformat.Controls.Add(Me.Button_zoomP, 11, 0)
        Me.panelformat.RowCount = 1
        Me.panelformat.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelformat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelformat.Margin = New System.Windows.Forms.Padding(0)
        Me.panelformat.Name = "panelformat"
        Me.panelformat.TabIndex = 13
        '
        'TLP_Combo_presc
        '
        Me.TLP_Combo_presc.ColumnCount = 3
        Me.TLP_Combo_presc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP_Combo_presc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Combo_presc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TLP_Combo_presc.Controls.Add(Me.BTordo, 0, 0)
        Me.TLP_Combo_presc.Controls.Add(Me.Panel3D4, 1, 0)
        Me.TLP_Combo_presc.Controls.Add(Me.Comboordonnance, 2, 0)
        Me.TLP_Combo_presc.RowCount = 1
        Me.TLP_Combo_presc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP_Combo_presc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Combo_presc.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Combo_presc.Name = "TLP_Combo_presc"
        Me.TLP_Combo_presc.TabIndex = 14
        '
        'TLP_Combo_Poso
        '
        Me.TLP_Combo_Poso.ColumnCount = 3
        Me.TLP_Combo_Poso.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TLP_Combo_Poso.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Combo_Poso.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TLP_Combo_Poso.Controls.Add(Me.btposoassis, 0, 0)
        Me.TLP_Combo_Poso.Controls.Add(Me.Panel3D2, 1, 0)
        Me.TLP_Combo_Poso.Controls.Add(Me.comboposologie, 2, 0)
        Me.TLP_Combo_Poso.RowCount = 1
        Me.TLP_Combo_Poso.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TLP_Combo_Poso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_Combo_Poso.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP_Combo_Poso.Name = "TLP_Combo_Poso"
        Me.TLP_Combo_Poso.TabIndex = 15
        '
        'TLP2
        '
        Me.TLP2.ColumnCount = 7
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TLP2.Controls.Add(Me.BTnouvelexam, 0, 0)
        Me.TLP2.Controls.Add(Me.BTsupprimexam, 1, 0)
        Me.TLP2.Controls.Add(Me.BTenregistrexam, 2, 0)
        Me.TLP2.Controls.Add(Me.BTannulexam, 3, 0)
        Me.TLP2.Controls.Add(Me.btcopie, 4, 0)
        Me.TLP2.Controls.Add(Me.Btcopieordo, 5, 0)
        Me.TLP2.Controls.Add(Me.BTfermexam, 6, 0)
        Me.TLP2.RowCount = 1
        Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP2.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP2.Name = "TLP2"
        Me.TLP2.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.AutoSize = True
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Text = ""
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 17
        '
        'text0
        '
        Me.text0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text0.Margin = New System.Windows.Forms.Padding(0)
        Me.text0.AutoSize = True
        Me.text0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.text0.Text = ""
        Me.text0.BackColor = System.Drawing.Color.Transparent
        Me.text0.Name = "text0"
        Me.text0.TabIndex = 18
        '
        'SSCheck_ald_tld
        '
        Me.SSCheck_ald_tld.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck_ald_tld.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCheck_ald_tld.AutoSize = True
        Me.SSCheck_ald_tld.Text = "ALD / TLD"
        Me.SSCheck_ald_tld.ForeColor = System.Drawing.Color.Navy
        Me.SSCheck_ald_tld.BackColor = System.Drawing.Color.Transparent
        Me.SSCheck_ald_tld.Name = "SSCheck_ald_tld"
        Me.SSCheck_ald_tld.TabIndex = 19
        '
        'Text_search
        '
        Me.Text_search.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text_search.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Text_search.Name = "Text_search"
        Me.Text_search.TabIndex = 20
        '
        'Check_titre
        '
        Me.Check_titre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Check_titre.Margin = New System.Windows.Forms.Padding(0)
        Me.Check_titre.AutoSize = True
        Me.Check_titre.Text = "Titre"
        Me.Check_titre.Checked = True
        Me.Check_titre.ForeColor = System.Drawing.Color.Navy
        Me.Check_titre.BackColor = System.Drawing.Color.Transparent
        Me.Check_titre.Name = "Check_titre"
        Me.Check_titre.TabIndex = 21
        '
        'Check_text
        '
        Me.Check_text.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Check_text.Margin = New System.Windows.Forms.Padding(0)
        Me.Check_text.AutoSize = True
        Me.Check_text.Text = "Texte"
        Me.Check_text.ForeColor = System.Drawing.Color.Navy
        Me.Check_text.BackColor = System.Drawing.Color.Transparent
        Me.Check_text.Name = "Check_text"
        Me.Check_text.TabIndex = 22
        '
        'LabelTypeSearch
        '
        Me.LabelTypeSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTypeSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTypeSearch.AutoSize = True
        Me.LabelTypeSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelTypeSearch.Text = "Type"
        Me.LabelTypeSearch.ForeColor = System.Drawing.Color.Navy
        Me.LabelTypeSearch.BackColor = System.Drawing.Color.Transparent
        Me.LabelTypeSearch.Name = "LabelTypeSearch"
        Me.LabelTypeSearch.TabIndex = 23
        '
        'ComboTypeSearch
        '
        Me.ComboTypeSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboTypeSearch.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.ComboTypeSearch.Name = "ComboTypeSearch"
        Me.ComboTypeSearch.TabIndex = 24
        '
        'List1
        '
        Me.List1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List1.Margin = New System.Windows.Forms.Padding(0)
        Me.List1.IntegralHeight = False
        Me.List1.Sorted = False
        Me.List1.Name = "List1"
        Me.List1.TabIndex = 25
        '
        'List0
        '
        Me.List0.Margin = New System.Windows.Forms.Padding(0)
        Me.List0.Visible = False
        Me.List0.Size = New System.Drawing.Size(10, 10)
        Me.List0.Name = "List0"
        Me.List0.TabIndex = 26
        '
        'List2
        '
        Me.List2.Margin = New System.Windows.Forms.Padding(0)
        Me.List2.Visible = False
        Me.List2.Size = New System.Drawing.Size(10, 10)
        Me.List2.Name = "List2"
        Me.List2.TabIndex = 27
        '
        'List3
        '
        Me.List3.Margin = New System.Windows.Forms.Padding(0)
        Me.List3.Visible = False
        Me.List3.Size = New System.Drawing.Size(10, 10)
        Me.List3.Name = "List3"
        Me.List3.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.AutoSize = True
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Text = "Titre"
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 29
        '
        'Text1
        '
        Me.Text1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text1.Name = "Text1"
        Me.Text1.TabIndex = 30
        '
        'SSCheck1
        '
        Me.SSCheck1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck1.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCheck1.AutoSize = True
        Me.SSCheck1.Text = "Actif"
        Me.SSCheck1.ForeColor = System.Drawing.Color.Navy
        Me.SSCheck1.BackColor = System.Drawing.Color.Transparent
        Me.SSCheck1.Name = "SSCheck1"
        Me.SSCheck1.TabIndex = 31
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.AutoSize = True
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Text = "Séparateur"
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 32
        '
        'Text4
        '
        Me.Text4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Text4.MaxLength = 10
        Me.Text4.Name = "Text4"
        Me.Text4.TabIndex = 33
        '
        'SSCheck2
        '
        Me.SSCheck2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCheck2.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCheck2.AutoSize = True
        Me.SSCheck2.Text = "²"
        Me.SSCheck2.ForeColor = System.Drawing.Color.Navy
        Me.SSCheck2.BackColor = System.Drawing.Color.Transparent
        Me.SSCheck2.Visible = False
        Me.SSCheck2.Name = "SSCheck2"
        Me.SSCheck2.TabIndex = 34
        '
        'text2
        '
        Me.text2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text2.Margin = New System.Windows.Forms.Padding(0)
        Me.text2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.text2.HideSelection = False
        Me.text2.Name = "text2"
        Me.text2.TabIndex = 35
        '
        'LabelTypepresc
        '
        Me.LabelTypepresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTypepresc.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTypepresc.AutoSize = True
        Me.LabelTypepresc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelTypepresc.Text = "Type"
        Me.LabelTypepresc.ForeColor = System.Drawing.Color.Navy
        Me.LabelTypepresc.BackColor = System.Drawing.Color.Transparent
        Me.LabelTypepresc.Name = "LabelTypepresc"
        Me.LabelTypepresc.TabIndex = 36
        '
        'ComboTypepresc
        '
        Me.ComboTypepresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboTypepresc.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.ComboTypepresc.Name = "ComboTypepresc"
        Me.ComboTypepresc.TabIndex = 37
        '
        'Check1
        '
        Me.Check1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Check1.Margin = New System.Windows.Forms.Padding(0)
        Me.Check1.AutoSize = True
        Me.Check1.Text = "Ordonnance"
        Me.Check1.ForeColor = System.Drawing.Color.Navy
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.Name = "Check1"
        Me.Check1.TabIndex = 38
        '
        'Text3
        '
        Me.Text3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text3.Margin = New System.Windows.Forms.Padding(0)
        Me.Text3.Visible = False
        Me.Text3.Name = "Text3"
        Me.Text3.TabIndex = 39
        '
        'Text5
        '
        Me.Text5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text5.Margin = New System.Windows.Forms.Padding(0)
        Me.Text5.Visible = False
        Me.Text5.Name = "Text5"
        Me.Text5.TabIndex = 40
        '
        'text6
        '
        Me.text6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.text6.Margin = New System.Windows.Forms.Padding(0)
        Me.text6.ContextMenuStrip = Me.ContextMenuStrip1
        Me.text6.HideSelection = False
        Me.text6.Name = "text6"
        Me.text6.TabIndex = 41
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Text = "G"
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 42
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Margin = New System.Windows.Forms.Padding(0)
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Text = "S"
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 43
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Margin = New System.Windows.Forms.Padding(0)
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Text = "I"
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 44
        '
        'SSCommand6
        '
        Me.SSCommand6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand6.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand6.UseVisualStyleBackColor = False
        Me.SSCommand6.Text = "|<"
        Me.SSCommand6.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SSCommand6.Name = "SSCommand6"
        Me.SSCommand6.TabIndex = 45
        '
        'SSCommand4
        '
        Me.SSCommand4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand4.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand4.UseVisualStyleBackColor = False
        Me.SSCommand4.Text = "><"
        Me.SSCommand4.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SSCommand4.Name = "SSCommand4"
        Me.SSCommand4.TabIndex = 46
        '
        'SSCommand8
        '
        Me.SSCommand8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand8.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand8.UseVisualStyleBackColor = False
        Me.SSCommand8.Text = ">|"
        Me.SSCommand8.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SSCommand8.Name = "SSCommand8"
        Me.SSCommand8.TabIndex = 47
        '
        'SSCommand_police
        '
        Me.SSCommand_police.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand_police.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand_police.UseVisualStyleBackColor = False
        Me.SSCommand_police.Text = "P"
        Me.SSCommand_police.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand_police.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SSCommand_police.Name = "SSCommand_police"
        Me.SSCommand_police.TabIndex = 48
        '
        'SSCommand10
        '
        Me.SSCommand10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand10.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand10.UseVisualStyleBackColor = False
        Me.SSCommand10.Text = "C"
        Me.SSCommand10.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SSCommand10.Name = "SSCommand10"
        Me.SSCommand10.TabIndex = 49
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Margin = New System.Windows.Forms.Padding(0)
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Text = "<-"
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 50
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Margin = New System.Windows.Forms.Padding(0)
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Text = "->"
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 51
        '
        'Button_zoomM
        '
        Me.Button_zoomM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_zoomM.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_zoomM.UseVisualStyleBackColor = False
        Me.Button_zoomM.Text = "-"
        Me.Button_zoomM.BackColor = System.Drawing.Color.Transparent
        Me.Button_zoomM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_zoomM.Name = "Button_zoomM"
        Me.Button_zoomM.TabIndex = 52
        '
        'Button_zoomP
        '
        Me.Button_zoomP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_zoomP.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_zoomP.UseVisualStyleBackColor = False
        Me.Button_zoomP.Text = "+"
        Me.Button_zoomP.BackColor = System.Drawing.Color.Transparent
        Me.Button_zoomP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_zoomP.Name = "Button_zoomP"
        Me.Button_zoomP.TabIndex = 53
        '
        'BTordo
        '
        Me.BTordo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTordo.Margin = New System.Windows.Forms.Padding(0)
        Me.BTordo.UseVisualStyleBackColor = False
        Me.BTordo.Text = "O"
        Me.BTordo.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTordo.Name = "BTordo"
        Me.BTordo.TabIndex = 54
        '
        'Panel3D4
        '
        Me.Panel3D4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3D4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3D4.UseVisualStyleBackColor = False
        Me.Panel3D4.Text = "Ordonnances types"
        Me.Panel3D4.BackColor = System.Drawing.Color.Transparent
        Me.Panel3D4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel3D4.Name = "Panel3D4"
        Me.Panel3D4.TabIndex = 55
        '
        'Comboordonnance
        '
        Me.Comboordonnance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Comboordonnance.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Comboordonnance.Name = "Comboordonnance"
        Me.Comboordonnance.TabIndex = 56
        '
        'btposoassis
        '
        Me.btposoassis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btposoassis.Margin = New System.Windows.Forms.Padding(0)
        Me.btposoassis.UseVisualStyleBackColor = False
        Me.btposoassis.Text = "Posologie assistée"
        Me.btposoassis.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btposoassis.Name = "btposoassis"
        Me.btposoassis.TabIndex = 57
        '
        'Panel3D2
        '
        Me.Panel3D2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3D2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3D2.UseVisualStyleBackColor = False
        Me.Panel3D2.Text = "Posologies"
        Me.Panel3D2.BackColor = System.Drawing.Color.Transparent
        Me.Panel3D2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel3D2.Name = "Panel3D2"
        Me.Panel3D2.TabIndex = 58
        '
        'comboposologie
        '
        Me.comboposologie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.comboposologie.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.comboposologie.Name = "comboposologie"
        Me.comboposologie.TabIndex = 59
        '
        'BTnouvelexam
        '
        Me.BTnouvelexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTnouvelexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTnouvelexam.UseVisualStyleBackColor = False
        Me.BTnouvelexam.Text = "&Nouveau"
        Me.BTnouvelexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTnouvelexam.Name = "BTnouvelexam"
        Me.BTnouvelexam.TabIndex = 60
        '
        'BTsupprimexam
        '
        Me.BTsupprimexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTsupprimexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTsupprimexam.UseVisualStyleBackColor = False
        Me.BTsupprimexam.Text = "Su&pprimer"
        Me.BTsupprimexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTsupprimexam.Name = "BTsupprimexam"
        Me.BTsupprimexam.TabIndex = 61
        '
        'BTenregistrexam
        '
        Me.BTenregistrexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTenregistrexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTenregistrexam.UseVisualStyleBackColor = False
        Me.BTenregistrexam.Text = "&Enregistrer"
        Me.BTenregistrexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTenregistrexam.Name = "BTenregistrexam"
        Me.BTenregistrexam.TabIndex = 62
        '
        'BTannulexam
        '
        Me.BTannulexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTannulexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTannulexam.UseVisualStyleBackColor = False
        Me.BTannulexam.Text = "&Annuler"
        Me.BTannulexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTannulexam.Name = "BTannulexam"
        Me.BTannulexam.TabIndex = 63
        '
        'btcopie
        '
        Me.btcopie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btcopie.Margin = New System.Windows.Forms.Padding(0)
        Me.btcopie.UseVisualStyleBackColor = False
        Me.btcopie.Text = "&Copier"
        Me.btcopie.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btcopie.Name = "btcopie"
        Me.btcopie.TabIndex = 64
        '
        'Btcopieordo
        '
        Me.Btcopieordo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btcopieordo.Margin = New System.Windows.Forms.Padding(0)
        Me.Btcopieordo.UseVisualStyleBackColor = False
        Me.Btcopieordo.Text = "Copier vers l'ordonnance"
        Me.Btcopieordo.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Btcopieordo.Name = "Btcopieordo"
        Me.Btcopieordo.TabIndex = 65
        '
        'BTfermexam
        '
        Me.BTfermexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTfermexam.UseVisualStyleBackColor = False
        Me.BTfermexam.Text = "Fer&mer"
        Me.BTfermexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTfermexam.Name = "BTfermexam"
        Me.BTfermexam.TabIndex = 66
        '
        'Formexam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 560)
        Me.Controls.Add(Me.TLP0)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Formexam"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Examens"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TLP0.ResumeLayout(False)
        Me.TLP0.PerformLayout()
        Me.TLPtitre.ResumeLayout(False)
        Me.TLPtitre.PerformLayout()
        Me.TLP1.ResumeLayout(False)
        Me.TLP1.PerformLayout()
        Me.TLP_zone.ResumeLayout(False)
        Me.TLP_zone.PerformLayout()
        Me.Frame3D1.ResumeLayout(False)
        Me.Frame3D1.PerformLayout()
        Me.Frame3D2.ResumeLayout(False)
        Me.Frame3D2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Frame3d3.ResumeLayout(False)
        Me.Frame3d3.PerformLayout()
        Me.panelformat.ResumeLayout(False)
        Me.panelformat.PerformLayout()
        Me.TLP_Combo_presc.ResumeLayout(False)
        Me.TLP_Combo_presc.PerformLayout()
        Me.TLP_Combo_Poso.ResumeLayout(False)
        Me.TLP_Combo_Poso.PerformLayout()
        Me.TLP2.ResumeLayout(False)
        Me.TLP2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
