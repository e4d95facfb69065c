Partial Class Form4ord
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4ord))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Combodateordo = New System.Windows.Forms.ComboBox
        Me.Command3d3 = New System.Windows.Forms.Button
        Me.BTfermer = New System.Windows.Forms.Button
        Me.Bt_suite = New System.Windows.Forms.Button
        Me.BTenregistrer = New System.Windows.Forms.Button
        Me.Btannuler = New System.Windows.Forms.Button
        Me.BTimprimer = New System.Windows.Forms.Button
        Me.Btdirectprint = New System.Windows.Forms.Button
        Me.Command3d4 = New System.Windows.Forms.Button
        Me.command3d2 = New System.Windows.Forms.Button
        Me.command3d20 = New System.Windows.Forms.Button
        Me.SSCommand3 = New System.Windows.Forms.Button
        Me.btinter = New System.Windows.Forms.Button
        Me.TLP2 = New System.Windows.Forms.TableLayoutPanel
        Me.TLP2_1 = New System.Windows.Forms.TableLayoutPanel
        Me.Bt_DMP = New System.Windows.Forms.Button
        Me.Bt_flash = New System.Windows.Forms.Button
        Me.Bt_ante = New System.Windows.Forms.Button
        Me.Bt_physio = New System.Windows.Forms.Button
        Me.Bt_ordo = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me._Label9_4 = New System.Windows.Forms.Label
        Me._Label9_9 = New System.Windows.Forms.Label
        Me._Label9_5 = New System.Windows.Forms.Label
        Me._Label9_8 = New System.Windows.Forms.Label
        Me._Label9_6 = New System.Windows.Forms.Label
        Me._Label9_7 = New System.Windows.Forms.Label
        Me._Label9_2 = New System.Windows.Forms.Label
        Me._Label9_3 = New System.Windows.Forms.Label
        Me._Label9_16 = New System.Windows.Forms.Label
        Me._Label9_0 = New System.Windows.Forms.Label
        Me._Label9_17 = New System.Windows.Forms.Label
        Me._Label9_1 = New System.Windows.Forms.Label
        Me._Label9_21 = New System.Windows.Forms.Label
        Me._Label9_11 = New System.Windows.Forms.Label
        Me._Label9_12 = New System.Windows.Forms.Label
        Me.Label_clairance = New System.Windows.Forms.Label
        Me.Label_IMC = New System.Windows.Forms.Label
        Me.Label_Lorentz = New System.Windows.Forms.Label
        Me._Label9_22 = New System.Windows.Forms.Label
        Me.Label_commentIMC = New System.Windows.Forms.Label
        Me._Label9_13 = New System.Windows.Forms.Label
        Me._Label9_23 = New System.Windows.Forms.Label
        Me._Label9_18 = New System.Windows.Forms.Label
        Me._Label9_19 = New System.Windows.Forms.Label
        Me.LabelNbSem = New System.Windows.Forms.Label
        Me._Label9_10 = New System.Windows.Forms.Label
        Me.commandformat = New System.Windows.Forms.Button
        Me.Button_zoomP = New System.Windows.Forms.Button
        Me.Button_zoomM = New System.Windows.Forms.Button
        Me.Button_refaire = New System.Windows.Forms.Button
        Me.Button_defaire = New System.Windows.Forms.Button
        Me.Button_italique = New System.Windows.Forms.Button
        Me.Button_souligne = New System.Windows.Forms.Button
        Me.Button_gras = New System.Windows.Forms.Button
        Me.Button_aligne_d = New System.Windows.Forms.Button
        Me.Button_aligne_g = New System.Windows.Forms.Button
        Me.Button_couleur = New System.Windows.Forms.Button
        Me.Button_centre = New System.Windows.Forms.Button
        Me._Imagetab_4 = New System.Windows.Forms.Button
        Me.Os_BarreResize = New System.Windows.Forms.Button
        Me.BTtalc = New System.Windows.Forms.Button
        Me.SSRibbonALD = New System.Windows.Forms.CheckBox
        Me.Checkbz = New System.Windows.Forms.CheckBox
        Me.Button_police = New System.Windows.Forms.Button
        Me.BTordo = New System.Windows.Forms.Button
        Me.BTexam = New System.Windows.Forms.Button
        Me.BTimprimer_Epres_a_C = New System.Windows.Forms.Button
        Me.BTimprimer_Epres_s_C = New System.Windows.Forms.Button
        Me.Combo_listeordo3 = New System.Windows.Forms.ComboBox
        Me.Combo_listeordo2 = New System.Windows.Forms.ComboBox
        Me.Combo_listeordo1 = New System.Windows.Forms.ComboBox
        Me.SSCheckDFG = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Commandsup = New System.Windows.Forms.Button
        Me.Command3D1 = New System.Windows.Forms.Button
        Me.Command3D0 = New System.Windows.Forms.Button
        Me.oldordonnance = New System.Windows.Forms.RichTextBox
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_Copier2 = New System.Windows.Forms.ToolStripMenuItem
        Me.SSPanel4 = New System.Windows.Forms.Label
        Me.PictureRisize = New System.Windows.Forms.PictureBox
        Me.Crmo = New System.Windows.Forms.CheckBox
        Me.Commandrmo = New System.Windows.Forms.Button
        Me.Btcdvidal = New System.Windows.Forms.Button
        Me.ordonnance = New System.Windows.Forms.RichTextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_Annuler = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMI_Copier = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Couper = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Coller = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Supprimer = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMI_Format = New System.Windows.Forms.ToolStripMenuItem
        Me.F_Gras = New System.Windows.Forms.ToolStripMenuItem
        Me.F_Souligné = New System.Windows.Forms.ToolStripMenuItem
        Me.F_Italique = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.F_Aligné_G = New System.Windows.Forms.ToolStripMenuItem
        Me.F_Aligné_D = New System.Windows.Forms.ToolStripMenuItem
        Me.F_Centré = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.F_Police = New System.Windows.Forms.ToolStripMenuItem
        Me.F_Couleur = New System.Windows.Forms.ToolStripMenuItem
        Me.F_Surlignage = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMI_Ajouter_ante = New System.Windows.Forms.ToolStripMenuItem
        Me.Os = New IxraNix.OrdoStruct
        Me.btposoassis = New System.Windows.Forms.Button
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me._Command3D6_3 = New System.Windows.Forms.Button
        Me._Command3D6_0 = New System.Windows.Forms.Button
        Me._Command3D6_1 = New System.Windows.Forms.Button
        Me._Command3D6_2 = New System.Windows.Forms.Button
        Me.panel_liste = New System.Windows.Forms.Panel
        Me._panel_icone_0 = New System.Windows.Forms.PictureBox
        Me.Comboordonnance = New System.Windows.Forms.ComboBox
        Me.comboposologie = New System.Windows.Forms.ComboBox
        Me.Comboexamen = New System.Windows.Forms.ComboBox
        Me.Text1 = New System.Windows.Forms.DateTimePicker
        Me.ordo2 = New System.Windows.Forms.RichTextBox
        Me.panel_new_liste = New System.Windows.Forms.Panel
        Me._panel_new_icone_0 = New System.Windows.Forms.PictureBox
        Me.Timer_load_ico = New System.Windows.Forms.Timer(Me.components)
        Me._SSPanel3_3 = New System.Windows.Forms.Label
        Me._SSPanel3_0 = New System.Windows.Forms.Label
        Me._SSPanel3_2 = New System.Windows.Forms.Label
        Me._SSPanel3_1 = New System.Windows.Forms.Label
        Me.text0 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Comboante = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me._Comboante_0 = New System.Windows.Forms.ComboBox
        Me._Comboante_4 = New System.Windows.Forms.ComboBox
        Me._Comboante_5 = New System.Windows.Forms.ComboBox
        Me._Comboante_6 = New System.Windows.Forms.ComboBox
        Me._Comboante_3 = New System.Windows.Forms.ComboBox
        Me._Comboante_2 = New System.Windows.Forms.ComboBox
        Me._Comboante_1 = New System.Windows.Forms.ComboBox
        Me.Command3D6 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Imagetab = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.Label9 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.PA = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.Pante = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.SSPanel3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.SSPanel6 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.panel_icone = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.panel_new_icone = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me._textante_0 = New System.Windows.Forms.TextBox
        Me._textante_1 = New System.Windows.Forms.TextBox
        Me._textante_2 = New System.Windows.Forms.TextBox
        Me._textante_3 = New System.Windows.Forms.TextBox
        Me._textante_4 = New System.Windows.Forms.TextBox
        Me._textante_5 = New System.Windows.Forms.TextBox
        Me._textante_6 = New System.Windows.Forms.TextBox
        Me.textante = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.textinf1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.textinf2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Panel3D4 = New System.Windows.Forms.Button
        Me.Panel3D2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ContextMenuStrip_objet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel
        Me.Line2 = New System.Windows.Forms.Panel
        Me.Line1 = New System.Windows.Forms.Panel
        Me.TLP1 = New System.Windows.Forms.TableLayoutPanel
        Me.Bt_PDF = New System.Windows.Forms.Button
        Me.TLP3_3 = New System.Windows.Forms.TableLayoutPanel
        Me.P4 = New System.Windows.Forms.Panel
        Me.Panel3D7 = New System.Windows.Forms.Button
        Me.TLP3_2 = New System.Windows.Forms.TableLayoutPanel
        Me.TLP_Format = New System.Windows.Forms.TableLayoutPanel
        Me.TLP3_1 = New System.Windows.Forms.TableLayoutPanel
        Me.TLP_ordo = New System.Windows.Forms.TableLayoutPanel
        Me.TLP3_ordo = New System.Windows.Forms.TableLayoutPanel
        Me.TLP_Combo_Ordo = New System.Windows.Forms.TableLayoutPanel
        Me.TLP_Combo_Poso = New System.Windows.Forms.TableLayoutPanel
        Me.TLP_Combo_presc = New System.Windows.Forms.TableLayoutPanel
        Me.Panelsep = New System.Windows.Forms.Panel
        Me.Panel_border1 = New System.Windows.Forms.Panel
        Me.Panel_Border2 = New System.Windows.Forms.Panel
        Me.TLP2_2 = New System.Windows.Forms.TableLayoutPanel
        Me.TLP_Ante = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.TableLayoutPanel
        Me._Pante_0 = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.TableLayoutPanel
        Me._Pante_4 = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.TableLayoutPanel
        Me._Pante_5 = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.TableLayoutPanel
        Me._Pante_6 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.TableLayoutPanel
        Me._Pante_3 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.TableLayoutPanel
        Me._Pante_2 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.TableLayoutPanel
        Me._Pante_1 = New System.Windows.Forms.Button
        Me.TLP2_2_1 = New System.Windows.Forms.TableLayoutPanel
        Me.TLP2_2_1_1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.SSPanelflash = New System.Windows.Forms.TableLayoutPanel
        Me.Comboflash = New System.Windows.Forms.ComboBox
        Me.RichTextBoxflash = New System.Windows.Forms.RichTextBox
        Me.AnteStruct1 = New IxraNix.AnteStruct
        Me.TLP_info = New System.Windows.Forms.TableLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me._textinf2_8 = New System.Windows.Forms.TextBox
        Me._textinf2_7 = New System.Windows.Forms.TextBox
        Me._textinf1_7 = New System.Windows.Forms.TextBox
        Me.SSCheck2 = New System.Windows.Forms.CheckBox
        Me.SSCheck1 = New System.Windows.Forms.CheckBox
        Me._textinf2_4 = New System.Windows.Forms.TextBox
        Me._textinf2_3 = New System.Windows.Forms.TextBox
        Me._textinf2_2 = New System.Windows.Forms.TextBox
        Me._textinf2_6 = New System.Windows.Forms.TextBox
        Me._textinf1_4 = New System.Windows.Forms.TextBox
        Me._textinf1_3 = New System.Windows.Forms.TextBox
        Me._textinf1_2 = New System.Windows.Forms.TextBox
        Me.SSCheckAllait = New System.Windows.Forms.CheckBox
        Me._textinf2_0 = New System.Windows.Forms.TextBox
        Me.Text13 = New System.Windows.Forms.TextBox
        Me._textinf2_1 = New System.Windows.Forms.TextBox
        Me._textinf2_5 = New System.Windows.Forms.TextBox
        Me._textinf1_5 = New System.Windows.Forms.TextBox
        Me._textinf1_1 = New System.Windows.Forms.TextBox
        Me._textinf1_0 = New System.Windows.Forms.TextBox
        Me.ComboHepatique = New System.Windows.Forms.ComboBox
        Me.ListView_DMP = New System.Windows.Forms.ListView
        Me.legende = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.legende1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.legende2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.SSLabel_nbrO = New System.Windows.Forms.Label
        Me.TextBoxArray1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.RichTextBoxTemp = New System.Windows.Forms.RichTextBox
        Me.text4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_panel_gauche = New System.Windows.Forms.Timer(Me.components)
        Me.ListTab = New System.Windows.Forms.ListBox
        Me.TLP2.SuspendLayout()
        Me.TLP2_1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.PictureRisize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.panel_liste.SuspendLayout()
        CType(Me._panel_icone_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_new_liste.SuspendLayout()
        CType(Me._panel_new_icone_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Comboante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command3D6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagetab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panel_icone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panel_new_icone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textinf1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textinf2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_objet.SuspendLayout()
        Me.TLP0.SuspendLayout()
        Me.TLP1.SuspendLayout()
        Me.TLP3_3.SuspendLayout()
        Me.P4.SuspendLayout()
        Me.TLP3_2.SuspendLayout()
        Me.TLP_Format.SuspendLayout()
        Me.TLP3_1.SuspendLayout()
        Me.TLP_ordo.SuspendLayout()
        Me.TLP3_ordo.SuspendLayout()
        Me.TLP_Combo_Ordo.SuspendLayout()
        Me.TLP_Combo_Poso.SuspendLayout()
        Me.TLP_Combo_presc.SuspendLayout()
        Me.Panel_border1.SuspendLayout()
        Me.Panel_Border2.SuspendLayout()
        Me.TLP2_2.SuspendLayout()
        Me.TLP_Ante.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TLP2_2_1.SuspendLayout()
        Me.TLP2_2_1_1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SSPanelflash.SuspendLayout()
        Me.TLP_info.SuspendLayout()
        Me.legende.SuspendLayout()
        CType(Me.TextBoxArray1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Combodateordo
        '
        Me.Combodateordo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TLP2_2_1_1.SetColumnSpan(Me.Combodateordo, 4)
        Me.Combodateordo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combodateordo.Enabled = False
        Me.Combodateordo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combodateordo.Location = New System.Drawing.Point(245, 0)
        Me.Combodateordo.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Combodateordo.MinimumSize = New System.Drawing.Size(100, 0)
        Me.Combodateordo.Name = "Combodateordo"
        Me.Combodateordo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combodateordo.Size = New System.Drawing.Size(108, 21)
        Me.Combodateordo.TabIndex = 103
        Me.ToolTip1.SetToolTip(Me.Combodateordo, "Liste des ordonnances précédentes")
        '
        'Command3d3
        '
        Me.Command3d3.AutoSize = True
        Me.Command3d3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command3d3.BackColor = System.Drawing.Color.Transparent
        Me.TLP2_2_1_1.SetColumnSpan(Me.Command3d3, 2)
        Me.Command3d3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3d3.Enabled = False
        Me.Command3d3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3d3.Image = CType(resources.GetObject("Command3d3.Image"), System.Drawing.Image)
        Me.Command3d3.Location = New System.Drawing.Point(298, 21)
        Me.Command3d3.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3d3.MinimumSize = New System.Drawing.Size(50, 0)
        Me.Command3d3.Name = "Command3d3"
        Me.Command3d3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3d3.Size = New System.Drawing.Size(56, 23)
        Me.Command3d3.TabIndex = 102
        Me.Command3d3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command3d3, "ordonnance suivante")
        Me.Command3d3.UseVisualStyleBackColor = False
        '
        'BTfermer
        '
        Me.BTfermer.AutoSize = True
        Me.BTfermer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTfermer.BackColor = System.Drawing.SystemColors.Control
        Me.BTfermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTfermer.Location = New System.Drawing.Point(576, 1)
        Me.BTfermer.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.BTfermer.MinimumSize = New System.Drawing.Size(67, 25)
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TLP1.SetRowSpan(Me.BTfermer, 2)
        Me.BTfermer.Size = New System.Drawing.Size(67, 28)
        Me.BTfermer.TabIndex = 34
        Me.BTfermer.Text = "Fer&mer"
        Me.ToolTip1.SetToolTip(Me.BTfermer, "Fermer l'écran ordonnance")
        Me.BTfermer.UseVisualStyleBackColor = True
        '
        'Bt_suite
        '
        Me.Bt_suite.AutoSize = True
        Me.Bt_suite.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_suite.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_suite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_suite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bt_suite.Image = CType(resources.GetObject("Bt_suite.Image"), System.Drawing.Image)
        Me.Bt_suite.Location = New System.Drawing.Point(643, 1)
        Me.Bt_suite.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Bt_suite.Name = "Bt_suite"
        Me.Bt_suite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TLP1.SetRowSpan(Me.Bt_suite, 2)
        Me.Bt_suite.Size = New System.Drawing.Size(51, 28)
        Me.Bt_suite.TabIndex = 99
        Me.Bt_suite.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Bt_suite, "Suite...")
        Me.Bt_suite.UseVisualStyleBackColor = True
        '
        'BTenregistrer
        '
        Me.BTenregistrer.AutoSize = True
        Me.BTenregistrer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTenregistrer.BackColor = System.Drawing.SystemColors.Control
        Me.BTenregistrer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTenregistrer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTenregistrer.Location = New System.Drawing.Point(163, 1)
        Me.BTenregistrer.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.BTenregistrer.MinimumSize = New System.Drawing.Size(67, 25)
        Me.BTenregistrer.Name = "BTenregistrer"
        Me.BTenregistrer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TLP1.SetRowSpan(Me.BTenregistrer, 2)
        Me.BTenregistrer.Size = New System.Drawing.Size(67, 28)
        Me.BTenregistrer.TabIndex = 36
        Me.BTenregistrer.Text = "Enre&gistrer"
        Me.ToolTip1.SetToolTip(Me.BTenregistrer, "Enregistrer l'ordonnance du jour")
        Me.BTenregistrer.UseVisualStyleBackColor = True
        '
        'Btannuler
        '
        Me.Btannuler.AutoSize = True
        Me.Btannuler.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btannuler.BackColor = System.Drawing.SystemColors.Control
        Me.Btannuler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btannuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btannuler.Location = New System.Drawing.Point(95, 1)
        Me.Btannuler.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.Btannuler.MinimumSize = New System.Drawing.Size(67, 25)
        Me.Btannuler.Name = "Btannuler"
        Me.Btannuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TLP1.SetRowSpan(Me.Btannuler, 2)
        Me.Btannuler.Size = New System.Drawing.Size(67, 28)
        Me.Btannuler.TabIndex = 37
        Me.Btannuler.Text = "&Annuler"
        Me.ToolTip1.SetToolTip(Me.Btannuler, "Effacer l'ordonnance en cours")
        Me.Btannuler.UseVisualStyleBackColor = True
        '
        'BTimprimer
        '
        Me.BTimprimer.AutoSize = True
        Me.BTimprimer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTimprimer.BackColor = System.Drawing.SystemColors.Control
        Me.BTimprimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTimprimer.Enabled = False
        Me.BTimprimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTimprimer.Location = New System.Drawing.Point(508, 1)
        Me.BTimprimer.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.BTimprimer.MinimumSize = New System.Drawing.Size(67, 25)
        Me.BTimprimer.Name = "BTimprimer"
        Me.BTimprimer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TLP1.SetRowSpan(Me.BTimprimer, 2)
        Me.BTimprimer.Size = New System.Drawing.Size(67, 28)
        Me.BTimprimer.TabIndex = 35
        Me.BTimprimer.Text = "&Imprimer"
        Me.ToolTip1.SetToolTip(Me.BTimprimer, "Imprimer l'ordonnance du jour (Clique droit impression direct)")
        Me.BTimprimer.UseVisualStyleBackColor = True
        '
        'Btdirectprint
        '
        Me.Btdirectprint.AutoSize = True
        Me.Btdirectprint.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btdirectprint.BackColor = System.Drawing.SystemColors.Control
        Me.Btdirectprint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btdirectprint.Enabled = False
        Me.Btdirectprint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btdirectprint.Image = CType(resources.GetObject("Btdirectprint.Image"), System.Drawing.Image)
        Me.Btdirectprint.Location = New System.Drawing.Point(256, 1)
        Me.Btdirectprint.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.Btdirectprint.MinimumSize = New System.Drawing.Size(25, 25)
        Me.Btdirectprint.Name = "Btdirectprint"
        Me.Btdirectprint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TLP1.SetRowSpan(Me.Btdirectprint, 2)
        Me.Btdirectprint.Size = New System.Drawing.Size(25, 28)
        Me.Btdirectprint.TabIndex = 86
        Me.Btdirectprint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Btdirectprint, "Imprimer direct l'ordonnance du jour")
        Me.Btdirectprint.UseVisualStyleBackColor = True
        '
        'Command3d4
        '
        Me.Command3d4.AutoSize = True
        Me.Command3d4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command3d4.BackColor = System.Drawing.Color.Transparent
        Me.TLP2_2_1_1.SetColumnSpan(Me.Command3d4, 2)
        Me.Command3d4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3d4.Enabled = False
        Me.Command3d4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3d4.Image = CType(resources.GetObject("Command3d4.Image"), System.Drawing.Image)
        Me.Command3d4.Location = New System.Drawing.Point(244, 21)
        Me.Command3d4.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3d4.MinimumSize = New System.Drawing.Size(50, 0)
        Me.Command3d4.Name = "Command3d4"
        Me.Command3d4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3d4.Size = New System.Drawing.Size(54, 23)
        Me.Command3d4.TabIndex = 5
        Me.Command3d4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command3d4, "Ordonnance précédente")
        Me.Command3d4.UseVisualStyleBackColor = False
        '
        'command3d2
        '
        Me.command3d2.AutoSize = True
        Me.command3d2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.command3d2.BackColor = System.Drawing.Color.Transparent
        Me.command3d2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.command3d2.Enabled = False
        Me.command3d2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.command3d2.Image = CType(resources.GetObject("command3d2.Image"), System.Drawing.Image)
        If Me.command3d2.Image Is Nothing Then Me.command3d2.Image = New System.Drawing.Bitmap(16, 16)
        Me.command3d2.Location = New System.Drawing.Point(201, 21)
        Me.command3d2.Margin = New System.Windows.Forms.Padding(0)
        Me.command3d2.Name = "command3d2"
        Me.command3d2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.command3d2.Size = New System.Drawing.Size(43, 23)
        Me.command3d2.TabIndex = 4
        Me.command3d2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.command3d2, "Renouveler l'ordonnance ")
        Me.command3d2.UseVisualStyleBackColor = False
        '
        'command3d20
        '
        Me.command3d20.AutoSize = True
        Me.command3d20.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.command3d20.BackColor = System.Drawing.Color.Transparent
        Me.command3d20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.command3d20.Enabled = False
        Me.command3d20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.command3d20.Image = CType(resources.GetObject("command3d20.Image"), System.Drawing.Image)
        Me.command3d20.Location = New System.Drawing.Point(158, 21)
        Me.command3d20.Margin = New System.Windows.Forms.Padding(0)
        Me.command3d20.Name = "command3d20"
        Me.command3d20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.command3d20.Size = New System.Drawing.Size(43, 23)
        Me.command3d20.TabIndex = 3
        Me.command3d20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.command3d20, "Renouveler l'ordonnance avec ses objets")
        Me.command3d20.UseVisualStyleBackColor = False
        '
        'SSCommand3
        '
        Me.SSCommand3.AutoSize = True
        Me.SSCommand3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCommand3.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSCommand3.Image = CType(resources.GetObject("SSCommand3.Image"), System.Drawing.Image)
        Me.SSCommand3.Location = New System.Drawing.Point(0, 21)
        Me.SSCommand3.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand3.MinimumSize = New System.Drawing.Size(23, 0)
        Me.SSCommand3.Name = "SSCommand3"
        Me.SSCommand3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSCommand3.Size = New System.Drawing.Size(23, 23)
        Me.SSCommand3.TabIndex = 7
        Me.SSCommand3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.SSCommand3, "Afficher toutes les ordonnances")
        Me.SSCommand3.UseVisualStyleBackColor = False
        '
        'btinter
        '
        Me.btinter.AutoSize = True
        Me.btinter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btinter.BackColor = System.Drawing.Color.Transparent
        Me.btinter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btinter.Enabled = False
        Me.btinter.FlatAppearance.BorderSize = 0
        Me.btinter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btinter.ForeColor = System.Drawing.Color.Black
        Me.btinter.Location = New System.Drawing.Point(296, 0)
        Me.btinter.Margin = New System.Windows.Forms.Padding(0)
        Me.btinter.Name = "btinter"
        Me.btinter.Size = New System.Drawing.Size(133, 25)
        Me.btinter.TabIndex = 47
        Me.btinter.Text = "Int&eraction && Cont. Indic."
        Me.ToolTip1.SetToolTip(Me.btinter, "Rechercher les interactions et les contres indications")
        Me.btinter.UseVisualStyleBackColor = False
        Me.btinter.Visible = False
        '
        'TLP2
        '
        Me.TLP2.AccessibleDescription = "TLP2_tlp0_ab1_or4_sp1"
        Me.TLP2.AutoSize = True
        Me.TLP2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP2.ColumnCount = 1
        Me.TLP2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2.Controls.Add(Me.TLP2_1, 0, 0)
        Me.TLP2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP2.Location = New System.Drawing.Point(2, 49)
        Me.TLP2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 0)
        Me.TLP2.Name = "TLP2"
        Me.TLP2.RowCount = 2
        Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2.Size = New System.Drawing.Size(334, 412)
        Me.TLP2.TabIndex = 173
        Me.ToolTip1.SetToolTip(Me.TLP2, "Données physiologiques")
        '
        'TLP2_1
        '
        Me.TLP2_1.AccessibleDescription = "TLP2_1_tlp2_ab0_or0_sp1"
        Me.TLP2_1.AutoSize = True
        Me.TLP2_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP2_1.ColumnCount = 6
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP2_1.Controls.Add(Me.Bt_DMP, 5, 0)
        Me.TLP2_1.Controls.Add(Me.Bt_flash, 4, 0)
        Me.TLP2_1.Controls.Add(Me.Bt_ante, 3, 0)
        Me.TLP2_1.Controls.Add(Me.Bt_physio, 2, 0)
        Me.TLP2_1.Controls.Add(Me.Bt_ordo, 1, 0)
        Me.TLP2_1.Controls.Add(Me.Label1, 0, 0)
        Me.TLP2_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP2_1.Location = New System.Drawing.Point(0, 0)
        Me.TLP2_1.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.TLP2_1.Name = "TLP2_1"
        Me.TLP2_1.RowCount = 1
        Me.TLP2_1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TLP2_1.Size = New System.Drawing.Size(333, 32)
        Me.TLP2_1.TabIndex = 170
        '
        'Bt_DMP
        '
        Me.Bt_DMP.AutoSize = True
        Me.Bt_DMP.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_DMP.BackColor = System.Drawing.Color.White
        Me.Bt_DMP.BackgroundImage = CType(resources.GetObject("Bt_DMP.BackgroundImage"), System.Drawing.Image)
        Me.Bt_DMP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Bt_DMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_DMP.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.Bt_DMP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_DMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_DMP.ForeColor = System.Drawing.Color.Red
        Me.Bt_DMP.Location = New System.Drawing.Point(301, 1)
        Me.Bt_DMP.Margin = New System.Windows.Forms.Padding(0, 1, 2, 1)
        Me.Bt_DMP.MaximumSize = New System.Drawing.Size(30, 30)
        Me.Bt_DMP.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Bt_DMP.Name = "Bt_DMP"
        Me.Bt_DMP.Size = New System.Drawing.Size(30, 30)
        Me.Bt_DMP.TabIndex = 185
        Me.Bt_DMP.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Bt_DMP, "Documents DMP (bleu nouveaux choisis, Vert autres nouveaux)")
        Me.Bt_DMP.UseCompatibleTextRendering = True
        Me.Bt_DMP.UseVisualStyleBackColor = False
        Me.Bt_DMP.Visible = False
        '
        'Bt_flash
        '
        Me.Bt_flash.AutoSize = True
        Me.Bt_flash.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_flash.BackColor = System.Drawing.Color.White
        Me.Bt_flash.BackgroundImage = CType(resources.GetObject("Bt_flash.BackgroundImage"), System.Drawing.Image)
        Me.Bt_flash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Bt_flash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_flash.FlatAppearance.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.Bt_flash.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Bt_flash.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gold
        Me.Bt_flash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_flash.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Bt_flash.Location = New System.Drawing.Point(271, 1)
        Me.Bt_flash.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Bt_flash.MaximumSize = New System.Drawing.Size(30, 30)
        Me.Bt_flash.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Bt_flash.Name = "Bt_flash"
        Me.Bt_flash.Size = New System.Drawing.Size(30, 30)
        Me.Bt_flash.TabIndex = 183
        Me.Bt_flash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Bt_flash, "Résumé de dossier")
        Me.Bt_flash.UseVisualStyleBackColor = False
        '
        'Bt_ante
        '
        Me.Bt_ante.AutoSize = True
        Me.Bt_ante.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_ante.BackColor = System.Drawing.Color.White
        Me.Bt_ante.BackgroundImage = CType(resources.GetObject("Bt_ante.BackgroundImage"), System.Drawing.Image)
        Me.Bt_ante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Bt_ante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_ante.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Bt_ante.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Bt_ante.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bt_ante.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_ante.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Bt_ante.Location = New System.Drawing.Point(241, 1)
        Me.Bt_ante.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Bt_ante.MaximumSize = New System.Drawing.Size(30, 30)
        Me.Bt_ante.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Bt_ante.Name = "Bt_ante"
        Me.Bt_ante.Size = New System.Drawing.Size(30, 30)
        Me.Bt_ante.TabIndex = 182
        Me.Bt_ante.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Bt_ante, "Antécédents")
        Me.Bt_ante.UseVisualStyleBackColor = False
        '
        'Bt_physio
        '
        Me.Bt_physio.AutoSize = True
        Me.Bt_physio.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_physio.BackColor = System.Drawing.Color.White
        Me.Bt_physio.BackgroundImage = CType(resources.GetObject("Bt_physio.BackgroundImage"), System.Drawing.Image)
        Me.Bt_physio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Bt_physio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_physio.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Bt_physio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Bt_physio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DeepSkyBlue
        Me.Bt_physio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_physio.Location = New System.Drawing.Point(211, 1)
        Me.Bt_physio.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Bt_physio.MaximumSize = New System.Drawing.Size(30, 30)
        Me.Bt_physio.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Bt_physio.Name = "Bt_physio"
        Me.Bt_physio.Size = New System.Drawing.Size(30, 30)
        Me.Bt_physio.TabIndex = 181
        Me.Bt_physio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Bt_physio, "Données physiologiques")
        Me.Bt_physio.UseVisualStyleBackColor = False
        '
        'Bt_ordo
        '
        Me.Bt_ordo.AutoSize = True
        Me.Bt_ordo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_ordo.BackColor = System.Drawing.Color.White
        Me.Bt_ordo.BackgroundImage = CType(resources.GetObject("Bt_ordo.BackgroundImage"), System.Drawing.Image)
        Me.Bt_ordo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Bt_ordo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_ordo.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.Bt_ordo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GreenYellow
        Me.Bt_ordo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_ordo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Bt_ordo.Location = New System.Drawing.Point(181, 1)
        Me.Bt_ordo.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Bt_ordo.MaximumSize = New System.Drawing.Size(30, 30)
        Me.Bt_ordo.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Bt_ordo.Name = "Bt_ordo"
        Me.Bt_ordo.Size = New System.Drawing.Size(30, 30)
        Me.Bt_ordo.TabIndex = 180
        Me.Bt_ordo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Bt_ordo, "Dernières consultations")
        Me.Bt_ordo.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(181, 32)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Dernière ordonnance"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label9_4
        '
        Me._Label9_4.AutoSize = True
        Me._Label9_4.BackColor = System.Drawing.Color.Transparent
        Me._Label9_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_4.Location = New System.Drawing.Point(0, 196)
        Me._Label9_4.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_4.Name = "_Label9_4"
        Me._Label9_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_4.Size = New System.Drawing.Size(125, 20)
        Me._Label9_4.TabIndex = 127
        Me._Label9_4.Text = "Pouls "
        Me._Label9_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_4, "Indice de masse corporelle ")
        '
        '_Label9_9
        '
        Me._Label9_9.AutoSize = True
        Me._Label9_9.BackColor = System.Drawing.Color.Transparent
        Me._Label9_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_9.Location = New System.Drawing.Point(175, 236)
        Me._Label9_9.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_9.Name = "_Label9_9"
        Me._Label9_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_9.Size = New System.Drawing.Size(102, 20)
        Me._Label9_9.TabIndex = 132
        Me._Label9_9.Text = "Date de mise à jour "
        Me._Label9_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_9, "Indice de masse corporelle ")
        '
        '_Label9_5
        '
        Me._Label9_5.AutoSize = True
        Me._Label9_5.BackColor = System.Drawing.Color.Transparent
        Me._Label9_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_5.Location = New System.Drawing.Point(0, 216)
        Me._Label9_5.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_5.Name = "_Label9_5"
        Me._Label9_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_5.Size = New System.Drawing.Size(125, 20)
        Me._Label9_5.TabIndex = 128
        Me._Label9_5.Text = "T.A. Max "
        Me._Label9_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_5, "Indice de masse corporelle ")
        '
        '_Label9_8
        '
        Me._Label9_8.AutoSize = True
        Me._Label9_8.BackColor = System.Drawing.Color.Transparent
        Me._Label9_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_8.Location = New System.Drawing.Point(175, 216)
        Me._Label9_8.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_8.Name = "_Label9_8"
        Me._Label9_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_8.Size = New System.Drawing.Size(102, 20)
        Me._Label9_8.TabIndex = 131
        Me._Label9_8.Text = "Date de mise à jour "
        Me._Label9_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_8, "Indice de masse corporelle ")
        '
        '_Label9_6
        '
        Me._Label9_6.AutoSize = True
        Me._Label9_6.BackColor = System.Drawing.Color.Transparent
        Me._Label9_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_6.Location = New System.Drawing.Point(0, 236)
        Me._Label9_6.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_6.Name = "_Label9_6"
        Me._Label9_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_6.Size = New System.Drawing.Size(125, 20)
        Me._Label9_6.TabIndex = 129
        Me._Label9_6.Text = "T.A. Min "
        Me._Label9_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_6, "Indice de masse corporelle ")
        '
        '_Label9_7
        '
        Me._Label9_7.AutoSize = True
        Me._Label9_7.BackColor = System.Drawing.Color.Transparent
        Me._Label9_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_7.Location = New System.Drawing.Point(175, 196)
        Me._Label9_7.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_7.Name = "_Label9_7"
        Me._Label9_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_7.Size = New System.Drawing.Size(102, 20)
        Me._Label9_7.TabIndex = 130
        Me._Label9_7.Text = "Date de mise à jour "
        Me._Label9_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_7, "Indice de masse corporelle ")
        '
        '_Label9_2
        '
        Me._Label9_2.AutoSize = True
        Me._Label9_2.BackColor = System.Drawing.Color.Transparent
        Me._Label9_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_2.Location = New System.Drawing.Point(175, 0)
        Me._Label9_2.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_2.Name = "_Label9_2"
        Me._Label9_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_2.Size = New System.Drawing.Size(102, 20)
        Me._Label9_2.TabIndex = 125
        Me._Label9_2.Text = "Date de mise à jour "
        Me._Label9_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_2, "Indice de masse corporelle ")
        '
        '_Label9_3
        '
        Me._Label9_3.AutoSize = True
        Me._Label9_3.BackColor = System.Drawing.Color.Transparent
        Me._Label9_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_3.Location = New System.Drawing.Point(175, 20)
        Me._Label9_3.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_3.Name = "_Label9_3"
        Me._Label9_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_3.Size = New System.Drawing.Size(102, 20)
        Me._Label9_3.TabIndex = 126
        Me._Label9_3.Text = "Date de mise à jour "
        Me._Label9_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_3, "Indice de masse corporelle ")
        '
        '_Label9_16
        '
        Me._Label9_16.AutoSize = True
        Me._Label9_16.BackColor = System.Drawing.Color.Transparent
        Me._Label9_16.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_16.Location = New System.Drawing.Point(175, 40)
        Me._Label9_16.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_16.Name = "_Label9_16"
        Me._Label9_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_16.Size = New System.Drawing.Size(102, 20)
        Me._Label9_16.TabIndex = 136
        Me._Label9_16.Text = "Date de mise à jour "
        Me._Label9_16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_16, "Indice de masse corporelle ")
        '
        '_Label9_0
        '
        Me._Label9_0.AutoSize = True
        Me._Label9_0.BackColor = System.Drawing.Color.Transparent
        Me._Label9_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_0.Location = New System.Drawing.Point(0, 0)
        Me._Label9_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_0.Name = "_Label9_0"
        Me._Label9_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_0.Size = New System.Drawing.Size(125, 20)
        Me._Label9_0.TabIndex = 123
        Me._Label9_0.Text = "Poids (Kg)"
        Me._Label9_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_0, "Indice de masse corporelle ")
        '
        '_Label9_17
        '
        Me._Label9_17.AutoSize = True
        Me._Label9_17.BackColor = System.Drawing.Color.Transparent
        Me._Label9_17.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_17.ForeColor = System.Drawing.Color.Navy
        Me._Label9_17.Location = New System.Drawing.Point(0, 40)
        Me._Label9_17.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_17.Name = "_Label9_17"
        Me._Label9_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_17.Size = New System.Drawing.Size(125, 20)
        Me._Label9_17.TabIndex = 137
        Me._Label9_17.Text = "Créatinémie (µmol/l)"
        Me._Label9_17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_17, "Clairance de créatinine")
        Me._Label9_17.UseCompatibleTextRendering = True
        '
        '_Label9_1
        '
        Me._Label9_1.AutoSize = True
        Me._Label9_1.BackColor = System.Drawing.Color.Transparent
        Me._Label9_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_1.Location = New System.Drawing.Point(0, 20)
        Me._Label9_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_1.Name = "_Label9_1"
        Me._Label9_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_1.Size = New System.Drawing.Size(125, 20)
        Me._Label9_1.TabIndex = 124
        Me._Label9_1.Text = "Taille (m)"
        Me._Label9_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._Label9_1, "Indice de masse corporelle ")
        '
        '_Label9_21
        '
        Me._Label9_21.AutoSize = True
        Me._Label9_21.BackColor = System.Drawing.Color.Transparent
        Me._Label9_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label9_21.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_21.Location = New System.Drawing.Point(0, 80)
        Me._Label9_21.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_21.Name = "_Label9_21"
        Me._Label9_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_21.Size = New System.Drawing.Size(125, 15)
        Me._Label9_21.TabIndex = 145
        Me._Label9_21.Text = "Clairance"
        Me._Label9_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me._Label9_21, "Clairance de créatinine")
        '
        '_Label9_11
        '
        Me._Label9_11.AutoSize = True
        Me._Label9_11.BackColor = System.Drawing.Color.Transparent
        Me._Label9_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label9_11.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_11.Location = New System.Drawing.Point(0, 95)
        Me._Label9_11.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_11.Name = "_Label9_11"
        Me._Label9_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_11.Size = New System.Drawing.Size(125, 19)
        Me._Label9_11.TabIndex = 142
        Me._Label9_11.Text = "IMC"
        Me._Label9_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me._Label9_11, "Indice de masse corporelle ")
        '
        '_Label9_12
        '
        Me._Label9_12.AutoSize = True
        Me._Label9_12.BackColor = System.Drawing.Color.Transparent
        Me._Label9_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label9_12.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label9_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label9_12.Location = New System.Drawing.Point(0, 114)
        Me._Label9_12.Margin = New System.Windows.Forms.Padding(0)
        Me._Label9_12.Name = "_Label9_12"
        Me._Label9_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_12.Size = New System.Drawing.Size(125, 15)
        Me._Label9_12.TabIndex = 139
        Me._Label9_12.Text = "LORENTZ"
        Me._Label9_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me._Label9_12, "Formule de LORENTZ")
        '
        'Label_clairance
        '
        Me.Label_clairance.BackColor = System.Drawing.SystemColors.Info
        Me.Label_clairance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_clairance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_clairance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_clairance.Location = New System.Drawing.Point(125, 80)
        Me.Label_clairance.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_clairance.Name = "Label_clairance"
        Me.Label_clairance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_clairance.Size = New System.Drawing.Size(50, 15)
        Me.Label_clairance.TabIndex = 147
        Me.Label_clairance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_clairance, "Clairance de créatinine")
        '
        'Label_IMC
        '
        Me.Label_IMC.BackColor = System.Drawing.SystemColors.Info
        Me.Label_IMC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_IMC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_IMC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_IMC.Location = New System.Drawing.Point(125, 95)
        Me.Label_IMC.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_IMC.Name = "Label_IMC"
        Me.Label_IMC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_IMC.Size = New System.Drawing.Size(50, 19)
        Me.Label_IMC.TabIndex = 143
        Me.Label_IMC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_IMC, "Indice de masse corporelle ")
        '
        'Label_Lorentz
        '
        Me.Label_Lorentz.BackColor = System.Drawing.SystemColors.Info
        Me.Label_Lorentz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Lorentz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Lorentz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Lorentz.Location = New System.Drawing.Point(125, 114)
        Me.Label_Lorentz.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_Lorentz.Name = "Label_Lorentz"
        Me.Label_Lorentz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Lorentz.Size = New System.Drawing.Size(50, 15)
        Me.Label_Lorentz.TabIndex = 144
        Me.Label_Lorentz.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_Lorentz, "Formule de LORENTZ")
        '
        '_Label9_22
        '
        Me._Label9_22.AutoSize = True
        Me._Label9_22.BackColor = System.Drawing.Color.Transparent
        Me._Label9_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP_info.SetColumnSpan(Me._Label9_22, 2)
        Me._Label9_22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InitializeMiseEnPageOrdonnance()
        Me.InitializeMiseEnPageVolets()
        Me.InitializeMiseEnPageInfosDMP()

    End Sub

End Class
