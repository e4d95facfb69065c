Partial Class Form3
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelChrono = New System.Windows.Forms.Label()
        Me.Bt_suite = New System.Windows.Forms.Button()
        Me.BTfermer = New System.Windows.Forms.Button()
        Me.BTenregistrer = New System.Windows.Forms.Button()
        Me.Btannuler = New System.Windows.Forms.Button()
        Me.SSCommand3 = New System.Windows.Forms.Button()
        Me.SScommand1 = New System.Windows.Forms.Button()
        Me.sscommand2 = New System.Windows.Forms.Button()
        Me.Command3D3 = New System.Windows.Forms.Button()
        Me.Command3D2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Combomotif = New System.Windows.Forms.ComboBox()
        Me.Combodate = New System.Windows.Forms.ComboBox()
        Me.Labelnbs = New System.Windows.Forms.Label()
        Me.commandformat = New System.Windows.Forms.Button()
        Me.TLP2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP2_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Bt_flash = New System.Windows.Forms.Button()
        Me.Bt_ante = New System.Windows.Forms.Button()
        Me.Bt_physio = New System.Windows.Forms.Button()
        Me.Bt_consult = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Bt_DMP = New System.Windows.Forms.Button()
        Me.Button_zoomP = New System.Windows.Forms.Button()
        Me.Button_zoomM = New System.Windows.Forms.Button()
        Me.Button_refaire = New System.Windows.Forms.Button()
        Me.Button_defaire = New System.Windows.Forms.Button()
        Me.Button_italique = New System.Windows.Forms.Button()
        Me.Button_souligne = New System.Windows.Forms.Button()
        Me.Button_gras = New System.Windows.Forms.Button()
        Me.Button_aligne_d = New System.Windows.Forms.Button()
        Me.Button_police = New System.Windows.Forms.Button()
        Me.Button_aligne_g = New System.Windows.Forms.Button()
        Me.Button_couleur = New System.Windows.Forms.Button()
        Me.Button_centre = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboChoixMotif = New System.Windows.Forms.ComboBox()
        Me.BTconsultype = New System.Windows.Forms.Button()
        Me.BTPathologieType = New System.Windows.Forms.Button()
        Me.SSCheckDFG = New System.Windows.Forms.CheckBox()
        Me._SSPanel3_3 = New System.Windows.Forms.Label()
        Me.PanelChrono = New System.Windows.Forms.Panel()
        Me.TLP_labelchrono = New System.Windows.Forms.TableLayoutPanel()
        Me._BtChrono_0 = New System.Windows.Forms.Button()
        Me._BtChrono_2 = New System.Windows.Forms.Button()
        Me._BtChrono_1 = New System.Windows.Forms.Button()
        Me.RichTextBoxflash = New System.Windows.Forms.RichTextBox()
        Me.Comboflash = New System.Windows.Forms.ComboBox()
        Me.TLP_Ante = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.TableLayoutPanel()
        Me._Comboante_0 = New System.Windows.Forms.ComboBox()
        Me._Pante_0 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.TableLayoutPanel()
        Me._Comboante_4 = New System.Windows.Forms.ComboBox()
        Me._Pante_4 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.TableLayoutPanel()
        Me._Comboante_5 = New System.Windows.Forms.ComboBox()
        Me._Pante_5 = New System.Windows.Forms.Button()
        Me._textante_0 = New System.Windows.Forms.RichTextBox()
        Me._textante_1 = New System.Windows.Forms.RichTextBox()
        Me._textante_2 = New System.Windows.Forms.RichTextBox()
        Me._textante_3 = New System.Windows.Forms.RichTextBox()
        Me._textante_4 = New System.Windows.Forms.RichTextBox()
        Me._textante_5 = New System.Windows.Forms.RichTextBox()
        Me._textante_6 = New System.Windows.Forms.RichTextBox()
        Me.Panel7 = New System.Windows.Forms.TableLayoutPanel()
        Me._Comboante_6 = New System.Windows.Forms.ComboBox()
        Me._Pante_6 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.TableLayoutPanel()
        Me._Comboante_3 = New System.Windows.Forms.ComboBox()
        Me._Pante_3 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.TableLayoutPanel()
        Me._Comboante_2 = New System.Windows.Forms.ComboBox()
        Me._Pante_2 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.TableLayoutPanel()
        Me._Comboante_1 = New System.Windows.Forms.ComboBox()
        Me._Pante_1 = New System.Windows.Forms.Button()
        Me.AnteStruct1 = New IxraNix.AnteStruct()
        Me.PictureRisize = New System.Windows.Forms.PictureBox()
        Me.TimerChrono = New System.Windows.Forms.Timer(Me.components)
        Me.Text3 = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_Copier2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.consultation = New System.Windows.Forms.RichTextBox()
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
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI_Ajouter_ante = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSPanel2 = New System.Windows.Forms.Label()
        Me.text4 = New System.Windows.Forms.Timer(Me.components)
        Me.panel_new_liste = New System.Windows.Forms.Panel()
        Me._panel_new_icone_0 = New System.Windows.Forms.PictureBox()
        Me.Timer_load_ico = New System.Windows.Forms.Timer(Me.components)
        Me._panel_icone_0 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip_objet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.motif = New System.Windows.Forms.TextBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me._Command3D6_3 = New System.Windows.Forms.Button()
        Me.Commandsup = New System.Windows.Forms.Button()
        Me.btconscons = New System.Windows.Forms.Button()
        Me.btconsordo = New System.Windows.Forms.Button()
        Me._Command3D6_2 = New System.Windows.Forms.Button()
        Me._Command3D6_1 = New System.Windows.Forms.Button()
        Me.Command3D1 = New System.Windows.Forms.Button()
        Me._Command3D6_0 = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.DateTimePicker()
        Me.Comboconsultation = New System.Windows.Forms.ComboBox()
        Me.Combosoustexte = New System.Windows.Forms.ComboBox()
        Me.Comboconsultype = New System.Windows.Forms.ComboBox()
        Me.text2 = New System.Windows.Forms.Label()
        Me._SSPanel3_2 = New System.Windows.Forms.Label()
        Me._SSPanel3_1 = New System.Windows.Forms.Label()
        Me._SSPanel3_4 = New System.Windows.Forms.Label()
        Me._SSPanel3_0 = New System.Windows.Forms.Label()
        Me.text0 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PA = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.SSPanel3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.SSPanel6 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.textante = New Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray(Me.components)
        Me.Panel3D4 = New System.Windows.Forms.Button()
        Me.Panel3D1 = New System.Windows.Forms.Button()
        Me.Panel3D3 = New System.Windows.Forms.Button()
        Me.SSLabel_nbrC = New System.Windows.Forms.Label()
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Line1 = New System.Windows.Forms.Panel()
        Me.Line2 = New System.Windows.Forms.Panel()
        Me.TLP3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP3_3 = New System.Windows.Forms.TableLayoutPanel()
        Me.P4 = New System.Windows.Forms.Panel()
        Me.Panel3D7 = New System.Windows.Forms.Button()
        Me.TLP3_2 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelformat = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP3_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btSynapse = New System.Windows.Forms.Button()
        Me.TLP3_1_consultType = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP3_1_detail = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP3_1_pathologie = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Border = New System.Windows.Forms.Panel()
        Me.TLP2_2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP2_2_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TLP2_2_1_3 = New System.Windows.Forms.TableLayoutPanel()
        Me.panel_liste = New System.Windows.Forms.Panel()
        Me.TLP2_2_1_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP2_2_1_2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_info = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._textinf2_7 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._textinf1_7 = New System.Windows.Forms.TextBox()
        Me.SSCheck2 = New System.Windows.Forms.CheckBox()
        Me._textinf2_4 = New System.Windows.Forms.TextBox()
        Me.SSCheck1 = New System.Windows.Forms.CheckBox()
        Me._textinf2_6 = New System.Windows.Forms.TextBox()
        Me._textinf2_3 = New System.Windows.Forms.TextBox()
        Me._Label9_18 = New System.Windows.Forms.Label()
        Me.Text13 = New System.Windows.Forms.TextBox()
        Me._textinf2_2 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.ComboHepatique = New System.Windows.Forms.ComboBox()
        Me._textinf2_5 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me._textinf1_4 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me._textinf1_3 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me._textinf1_2 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label_Lorentz = New System.Windows.Forms.Label()
        Me.Label_clairance = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label_IMC = New System.Windows.Forms.Label()
        Me._textinf2_0 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label_commentIMC = New System.Windows.Forms.Label()
        Me._textinf1_0 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me._textinf1_1 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me._textinf1_5 = New System.Windows.Forms.TextBox()
        Me.SSCheckAllait = New System.Windows.Forms.CheckBox()
        Me.Label_line_info1 = New System.Windows.Forms.Label()
        Me.Label_line_info2 = New System.Windows.Forms.Label()
        Me.Label_line_info3 = New System.Windows.Forms.Label()
        Me.LabelNbSem = New System.Windows.Forms.Label()
        Me._Label9_19 = New System.Windows.Forms.Label()
        Me._textinf2_1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._textinf2_8 = New System.Windows.Forms.TextBox()
        Me.SSPanelflash = New System.Windows.Forms.TableLayoutPanel()
        Me.ListView_DMP = New System.Windows.Forms.ListView()
        Me.legende = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.legende1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.legende2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.legende3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.WebView22 = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me._Label9_1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.RichTextBoxTemp = New System.Windows.Forms.RichTextBox()
        Me.ListTab = New System.Windows.Forms.ListBox()
        Me.TimerBtChrono = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_panel_gauche = New System.Windows.Forms.Timer(Me.components)
        Me.TLP2.SuspendLayout()
        Me.TLP2_1.SuspendLayout()
        Me.PanelChrono.SuspendLayout()
        Me.TLP_labelchrono.SuspendLayout()
        Me.TLP_Ante.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureRisize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.panel_new_liste.SuspendLayout()
        CType(Me._panel_new_icone_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._panel_icone_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_objet.SuspendLayout()
        CType(Me.PA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TLP0.SuspendLayout()
        Me.TLP1.SuspendLayout()
        Me.TLP3.SuspendLayout()
        Me.TLP3_3.SuspendLayout()
        Me.P4.SuspendLayout()
        Me.TLP3_2.SuspendLayout()
        Me.panelformat.SuspendLayout()
        Me.TLP3_1.SuspendLayout()
        Me.TLP3_1_consultType.SuspendLayout()
        Me.TLP3_1_detail.SuspendLayout()
        Me.TLP3_1_pathologie.SuspendLayout()
        Me.Panel_Border.SuspendLayout()
        Me.TLP2_2.SuspendLayout()
        Me.TLP2_2_1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TLP2_2_1_3.SuspendLayout()
        Me.panel_liste.SuspendLayout()
        Me.TLP2_2_1_1.SuspendLayout()
        Me.TLP2_2_1_2.SuspendLayout()
        Me.TLP_info.SuspendLayout()
        Me.SSPanelflash.SuspendLayout()
        Me.legende.SuspendLayout()
        CType(Me.WebView22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelChrono
        '
        Me.LabelChrono.AutoSize = True
        Me.LabelChrono.BackColor = System.Drawing.Color.Transparent
        Me.LabelChrono.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelChrono.Location = New System.Drawing.Point(1, 1)
        Me.LabelChrono.Margin = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.LabelChrono.Name = "LabelChrono"
        Me.LabelChrono.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelChrono.Size = New System.Drawing.Size(49, 13)
        Me.LabelChrono.TabIndex = 95
        Me.LabelChrono.Text = "00:00:00"
        Me.LabelChrono.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LabelChrono, "Double cliquer pour ajouter la durée à la consultation")
        '
        'Bt_suite
        '
        Me.Bt_suite.AutoSize = True
        Me.Bt_suite.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_suite.BackColor = System.Drawing.Color.Transparent
        Me.Bt_suite.BackgroundImage = CType(resources.GetObject("Bt_suite.BackgroundImage"), System.Drawing.Image)
        Me.Bt_suite.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Bt_suite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_suite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bt_suite.Location = New System.Drawing.Point(688, 1)
        Me.Bt_suite.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Bt_suite.Name = "Bt_suite"
        Me.Bt_suite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Bt_suite.Size = New System.Drawing.Size(50, 25)
        Me.Bt_suite.TabIndex = 92
        Me.Bt_suite.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Bt_suite, "Suite...")
        Me.Bt_suite.UseVisualStyleBackColor = False
        '
        'BTfermer
        '
        Me.BTfermer.AutoSize = True
        Me.BTfermer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTfermer.BackColor = System.Drawing.Color.Transparent
        Me.BTfermer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTfermer.Location = New System.Drawing.Point(639, 1)
        Me.BTfermer.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTfermer.Size = New System.Drawing.Size(49, 25)
        Me.BTfermer.TabIndex = 19
        Me.BTfermer.Text = "Fer&mer"
        Me.ToolTip1.SetToolTip(Me.BTfermer, "Fermer l'écran consultation")
        Me.BTfermer.UseVisualStyleBackColor = False
        '
        'BTenregistrer
        '
        Me.BTenregistrer.AutoSize = True
        Me.BTenregistrer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTenregistrer.BackColor = System.Drawing.Color.Transparent
        Me.BTenregistrer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTenregistrer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTenregistrer.Location = New System.Drawing.Point(571, 1)
        Me.BTenregistrer.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.BTenregistrer.Name = "BTenregistrer"
        Me.BTenregistrer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTenregistrer.Size = New System.Drawing.Size(67, 25)
        Me.BTenregistrer.TabIndex = 18
        Me.BTenregistrer.Text = "Enre&gistrer"
        Me.ToolTip1.SetToolTip(Me.BTenregistrer, "Enregistrer la consultation du jour")
        Me.BTenregistrer.UseVisualStyleBackColor = False
        '
        'Btannuler
        '
        Me.Btannuler.AutoSize = True
        Me.Btannuler.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btannuler.BackColor = System.Drawing.Color.Transparent
        Me.Btannuler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btannuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btannuler.Location = New System.Drawing.Point(517, 1)
        Me.Btannuler.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.Btannuler.Name = "Btannuler"
        Me.Btannuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Btannuler.Size = New System.Drawing.Size(53, 25)
        Me.Btannuler.TabIndex = 17
        Me.Btannuler.Text = "&Annuler"
        Me.ToolTip1.SetToolTip(Me.Btannuler, "Effacer la consultation en cours")
        Me.Btannuler.UseVisualStyleBackColor = False
        '
        'SSCommand3
        '
        Me.SSCommand3.AutoSize = True
        Me.SSCommand3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SSCommand3.BackColor = System.Drawing.Color.Transparent
        Me.SSCommand3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSCommand3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSCommand3.Image = CType(resources.GetObject("SSCommand3.Image"), System.Drawing.Image)
        Me.SSCommand3.Location = New System.Drawing.Point(0, 1)
        Me.SSCommand3.Margin = New System.Windows.Forms.Padding(0)
        Me.SSCommand3.Name = "SSCommand3"
        Me.SSCommand3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSCommand3.Size = New System.Drawing.Size(22, 23)
        Me.SSCommand3.TabIndex = 5
        Me.SSCommand3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.SSCommand3, "Afficher toutes les consultations")
        Me.SSCommand3.UseVisualStyleBackColor = False
        '
        'SScommand1
        '
        Me.SScommand1.AutoSize = True
        Me.SScommand1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SScommand1.BackColor = System.Drawing.Color.Transparent
        Me.SScommand1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SScommand1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SScommand1.Enabled = False
        Me.SScommand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SScommand1.Image = CType(resources.GetObject("SScommand1.Image"), System.Drawing.Image)
        Me.SScommand1.Location = New System.Drawing.Point(84, 1)
        Me.SScommand1.Margin = New System.Windows.Forms.Padding(0)
        Me.SScommand1.Name = "SScommand1"
        Me.SScommand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SScommand1.Size = New System.Drawing.Size(42, 23)
        Me.SScommand1.TabIndex = 9
        Me.SScommand1.Text = "          "
        Me.SScommand1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.SScommand1, "Renouveler la consultation")
        Me.SScommand1.UseVisualStyleBackColor = False
        '
        'sscommand2
        '
        Me.sscommand2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.sscommand2.BackColor = System.Drawing.Color.Transparent
        Me.sscommand2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.sscommand2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sscommand2.Enabled = False
        Me.sscommand2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sscommand2.Image = CType(resources.GetObject("sscommand2.Image"), System.Drawing.Image)
        Me.sscommand2.Location = New System.Drawing.Point(42, 1)
        Me.sscommand2.Margin = New System.Windows.Forms.Padding(0)
        Me.sscommand2.Name = "sscommand2"
        Me.sscommand2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sscommand2.Size = New System.Drawing.Size(42, 23)
        Me.sscommand2.TabIndex = 8
        Me.sscommand2.Text = "          "
        Me.sscommand2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.sscommand2, "Renouveler la consultation avec ses objets")
        Me.sscommand2.UseVisualStyleBackColor = False
        '
        'Command3D3
        '
        Me.Command3D3.AutoSize = True
        Me.Command3D3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command3D3.BackColor = System.Drawing.Color.Transparent
        Me.Command3D3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3D3.Enabled = False
        Me.Command3D3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3D3.Image = CType(resources.GetObject("Command3D3.Image"), System.Drawing.Image)
        Me.Command3D3.Location = New System.Drawing.Point(187, 1)
        Me.Command3D3.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3D3.Name = "Command3D3"
        Me.Command3D3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3D3.Size = New System.Drawing.Size(62, 23)
        Me.Command3D3.TabIndex = 11
        Me.Command3D3.Text = "          "
        Me.Command3D3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command3D3, "Consultation suivante")
        Me.Command3D3.UseVisualStyleBackColor = False
        '
        'Command3D2
        '
        Me.Command3D2.AutoSize = True
        Me.Command3D2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command3D2.BackColor = System.Drawing.Color.Transparent
        Me.Command3D2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command3D2.Enabled = False
        Me.Command3D2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3D2.Image = CType(resources.GetObject("Command3D2.Image"), System.Drawing.Image)
        Me.Command3D2.Location = New System.Drawing.Point(126, 1)
        Me.Command3D2.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3D2.Name = "Command3D2"
        Me.Command3D2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3D2.Size = New System.Drawing.Size(61, 23)
        Me.Command3D2.TabIndex = 10
        Me.Command3D2.Text = "          "
        Me.Command3D2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command3D2, "Consultation précédente")
        Me.Command3D2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.AutoSize = True
        Me.Command1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Command1.BackColor = System.Drawing.Color.Transparent
        Me.Command1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Image = CType(resources.GetObject("Command1.Image"), System.Drawing.Image)
        Me.Command1.Location = New System.Drawing.Point(343, 0)
        Me.Command1.Margin = New System.Windows.Forms.Padding(0)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(20, 22)
        Me.Command1.TabIndex = 25
        Me.Command1.TabStop = False
        Me.Command1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command1, "motif = mots de la consultation surbrillés")
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Combomotif
        '
        Me.Combomotif.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Combomotif.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combomotif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combomotif.Location = New System.Drawing.Point(48, 1)
        Me.Combomotif.Margin = New System.Windows.Forms.Padding(0, 1, 1, 0)
        Me.Combomotif.Name = "Combomotif"
        Me.Combomotif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combomotif.Size = New System.Drawing.Size(200, 21)
        Me.Combomotif.Sorted = True
        Me.Combomotif.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Combomotif, "Liste des motifs des consultations précédentes")
        '
        'Combodate
        '
        Me.Combodate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TLP2_2_1_1.SetColumnSpan(Me.Combodate, 2)
        Me.Combodate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combodate.Enabled = False
        Me.Combodate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combodate.Location = New System.Drawing.Point(161, 1)
        Me.Combodate.Margin = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.Combodate.Name = "Combodate"
        Me.Combodate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combodate.Size = New System.Drawing.Size(87, 21)
        Me.Combodate.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.Combodate, "Liste des consultations précédentes")
        '
        'Labelnbs
        '
        Me.Labelnbs.AutoSize = True
        Me.Labelnbs.BackColor = System.Drawing.Color.LightYellow
        Me.Labelnbs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labelnbs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Labelnbs.ForeColor = System.Drawing.Color.DarkRed
        Me.Labelnbs.Location = New System.Drawing.Point(159, 1)
        Me.Labelnbs.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Labelnbs.Name = "Labelnbs"
        Me.Labelnbs.Size = New System.Drawing.Size(2, 21)
        Me.Labelnbs.TabIndex = 156
        Me.Labelnbs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Labelnbs, "Nombres de consultations dans l'année en cours.")
        '
        'commandformat
        '
        Me.commandformat.AutoSize = True
        Me.commandformat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.commandformat.BackColor = System.Drawing.SystemColors.Control
        Me.commandformat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.commandformat.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.commandformat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.commandformat.ForeColor = System.Drawing.Color.MediumBlue
        Me.commandformat.Location = New System.Drawing.Point(0, 0)
        Me.commandformat.Margin = New System.Windows.Forms.Padding(0)
        Me.commandformat.Name = "commandformat"
        Me.commandformat.Size = New System.Drawing.Size(33, 22)
        Me.commandformat.TabIndex = 11
        Me.commandformat.Text = "F>"
        Me.ToolTip1.SetToolTip(Me.commandformat, "Format ...")
        Me.commandformat.UseVisualStyleBackColor = False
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
        Me.TLP2.Location = New System.Drawing.Point(3, 47)
        Me.TLP2.Margin = New System.Windows.Forms.Padding(2, 2, 3, 1)
        Me.TLP2.Name = "TLP2"
        Me.TLP2.RowCount = 2
        Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2.Size = New System.Drawing.Size(362, 439)
        Me.TLP2.TabIndex = 170
        Me.ToolTip1.SetToolTip(Me.TLP2, "Données physiologiques")
        '
        'TLP2_1
        '
        Me.TLP2_1.AccessibleDescription = "TLP2_1_tlp2_ab0_or0_sp1"
        Me.TLP2_1.AutoSize = True
        Me.TLP2_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLP2_1.BackColor = System.Drawing.Color.Transparent
        Me.TLP2_1.ColumnCount = 6
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP2_1.Controls.Add(Me.Bt_flash, 4, 0)
        Me.TLP2_1.Controls.Add(Me.Bt_ante, 3, 0)
        Me.TLP2_1.Controls.Add(Me.Bt_physio, 2, 0)
        Me.TLP2_1.Controls.Add(Me.Bt_consult, 1, 0)
        Me.TLP2_1.Controls.Add(Me.Label1, 0, 0)
        Me.TLP2_1.Controls.Add(Me.Bt_DMP, 5, 0)
        Me.TLP2_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP2_1.Location = New System.Drawing.Point(0, 0)
        Me.TLP2_1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TLP2_1.Name = "TLP2_1"
        Me.TLP2_1.RowCount = 1
        Me.TLP2_1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP2_1.Size = New System.Drawing.Size(362, 32)
        Me.TLP2_1.TabIndex = 170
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
        Me.Bt_flash.Location = New System.Drawing.Point(300, 1)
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
        Me.Bt_ante.Location = New System.Drawing.Point(270, 1)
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
        Me.Bt_physio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Bt_physio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_physio.Location = New System.Drawing.Point(240, 1)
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
        'Bt_consult
        '
        Me.Bt_consult.AutoSize = True
        Me.Bt_consult.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_consult.BackColor = System.Drawing.Color.White
        Me.Bt_consult.BackgroundImage = CType(resources.GetObject("Bt_consult.BackgroundImage"), System.Drawing.Image)
        Me.Bt_consult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Bt_consult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_consult.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.Bt_consult.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Bt_consult.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Khaki
        Me.Bt_consult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_consult.Location = New System.Drawing.Point(210, 1)
        Me.Bt_consult.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Bt_consult.MaximumSize = New System.Drawing.Size(30, 30)
        Me.Bt_consult.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Bt_consult.Name = "Bt_consult"
        Me.Bt_consult.Size = New System.Drawing.Size(30, 30)
        Me.Bt_consult.TabIndex = 180
        Me.Bt_consult.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Bt_consult, "Dernières consultations")
        Me.Bt_consult.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(210, 32)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Derniéres consultations"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Bt_DMP.Location = New System.Drawing.Point(330, 1)
        Me.Bt_DMP.Margin = New System.Windows.Forms.Padding(0, 1, 2, 1)
        Me.Bt_DMP.MaximumSize = New System.Drawing.Size(30, 30)
        Me.Bt_DMP.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Bt_DMP.Name = "Bt_DMP"
        Me.Bt_DMP.Size = New System.Drawing.Size(30, 30)
        Me.Bt_DMP.TabIndex = 184
        Me.Bt_DMP.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Bt_DMP, "Documents DMP (bleu nouveaux choisis, Vert autres nouveaux)")
        Me.Bt_DMP.UseCompatibleTextRendering = True
        Me.Bt_DMP.UseVisualStyleBackColor = False
        Me.Bt_DMP.Visible = False
        '
        'Button_zoomP
        '
        Me.Button_zoomP.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_zoomP.BackColor = System.Drawing.Color.Transparent
        Me.Button_zoomP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_zoomP.Image = CType(resources.GetObject("Button_zoomP.Image"), System.Drawing.Image)
        Me.Button_zoomP.Location = New System.Drawing.Point(220, 0)
        Me.Button_zoomP.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_zoomP.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_zoomP.Name = "Button_zoomP"
        Me.Button_zoomP.Size = New System.Drawing.Size(20, 22)
        Me.Button_zoomP.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.Button_zoomP, "Zoom avant")
        Me.Button_zoomP.UseVisualStyleBackColor = False
        '
        'Button_zoomM
        '
        Me.Button_zoomM.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_zoomM.BackColor = System.Drawing.Color.Transparent
        Me.Button_zoomM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_zoomM.Image = CType(resources.GetObject("Button_zoomM.Image"), System.Drawing.Image)
        Me.Button_zoomM.Location = New System.Drawing.Point(200, 0)
        Me.Button_zoomM.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_zoomM.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_zoomM.Name = "Button_zoomM"
        Me.Button_zoomM.Size = New System.Drawing.Size(20, 22)
        Me.Button_zoomM.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.Button_zoomM, "Zoom arrière")
        Me.Button_zoomM.UseVisualStyleBackColor = False
        '
        'Button_refaire
        '
        Me.Button_refaire.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_refaire.BackColor = System.Drawing.Color.Transparent
        Me.Button_refaire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_refaire.Image = CType(resources.GetObject("Button_refaire.Image"), System.Drawing.Image)
        Me.Button_refaire.Location = New System.Drawing.Point(180, 0)
        Me.Button_refaire.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_refaire.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_refaire.Name = "Button_refaire"
        Me.Button_refaire.Size = New System.Drawing.Size(20, 22)
        Me.Button_refaire.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.Button_refaire, "Refaire")
        Me.Button_refaire.UseVisualStyleBackColor = False
        '
        'Button_defaire
        '
        Me.Button_defaire.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_defaire.BackColor = System.Drawing.Color.Transparent
        Me.Button_defaire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_defaire.Image = CType(resources.GetObject("Button_defaire.Image"), System.Drawing.Image)
        Me.Button_defaire.Location = New System.Drawing.Point(160, 0)
        Me.Button_defaire.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_defaire.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_defaire.Name = "Button_defaire"
        Me.Button_defaire.Size = New System.Drawing.Size(20, 22)
        Me.Button_defaire.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.Button_defaire, "Défaire")
        Me.Button_defaire.UseVisualStyleBackColor = False
        '
        'Button_italique
        '
        Me.Button_italique.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_italique.BackColor = System.Drawing.Color.Transparent
        Me.Button_italique.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_italique.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_italique.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button_italique.Image = CType(resources.GetObject("Button_italique.Image"), System.Drawing.Image)
        Me.Button_italique.Location = New System.Drawing.Point(80, 0)
        Me.Button_italique.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_italique.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_italique.Name = "Button_italique"
        Me.Button_italique.Size = New System.Drawing.Size(20, 22)
        Me.Button_italique.TabIndex = 16
        Me.Button_italique.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button_italique, "Italique")
        Me.Button_italique.UseVisualStyleBackColor = False
        '
        'Button_souligne
        '
        Me.Button_souligne.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_souligne.BackColor = System.Drawing.Color.Transparent
        Me.Button_souligne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_souligne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_souligne.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button_souligne.Image = CType(resources.GetObject("Button_souligne.Image"), System.Drawing.Image)
        Me.Button_souligne.Location = New System.Drawing.Point(60, 0)
        Me.Button_souligne.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_souligne.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_souligne.Name = "Button_souligne"
        Me.Button_souligne.Size = New System.Drawing.Size(20, 22)
        Me.Button_souligne.TabIndex = 15
        Me.Button_souligne.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button_souligne, "Souligné")
        Me.Button_souligne.UseVisualStyleBackColor = False
        '
        'Button_gras
        '
        Me.Button_gras.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_gras.BackColor = System.Drawing.Color.Transparent
        Me.Button_gras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_gras.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_gras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button_gras.Image = CType(resources.GetObject("Button_gras.Image"), System.Drawing.Image)
        Me.Button_gras.Location = New System.Drawing.Point(40, 0)
        Me.Button_gras.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_gras.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_gras.Name = "Button_gras"
        Me.Button_gras.Size = New System.Drawing.Size(20, 22)
        Me.Button_gras.TabIndex = 14
        Me.Button_gras.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button_gras, "Gras")
        Me.Button_gras.UseVisualStyleBackColor = False
        '
        'Button_aligne_d
        '
        Me.Button_aligne_d.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_aligne_d.BackColor = System.Drawing.Color.Transparent
        Me.Button_aligne_d.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_aligne_d.Image = CType(resources.GetObject("Button_aligne_d.Image"), System.Drawing.Image)
        Me.Button_aligne_d.Location = New System.Drawing.Point(140, 0)
        Me.Button_aligne_d.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_aligne_d.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_aligne_d.Name = "Button_aligne_d"
        Me.Button_aligne_d.Size = New System.Drawing.Size(20, 22)
        Me.Button_aligne_d.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.Button_aligne_d, "Aligner le texte à droite")
        Me.Button_aligne_d.UseVisualStyleBackColor = False
        '
        'Button_police
        '
        Me.Button_police.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_police.BackColor = System.Drawing.Color.Transparent
        Me.Button_police.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_police.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button_police.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button_police.Image = CType(resources.GetObject("Button_police.Image"), System.Drawing.Image)
        Me.Button_police.Location = New System.Drawing.Point(0, 0)
        Me.Button_police.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_police.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_police.Name = "Button_police"
        Me.Button_police.Size = New System.Drawing.Size(20, 22)
        Me.Button_police.TabIndex = 12
        Me.Button_police.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button_police, "Police")
        Me.Button_police.UseVisualStyleBackColor = False
        '
        'Button_aligne_g
        '
        Me.Button_aligne_g.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_aligne_g.BackColor = System.Drawing.Color.Transparent
        Me.Button_aligne_g.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_aligne_g.Image = CType(resources.GetObject("Button_aligne_g.Image"), System.Drawing.Image)
        Me.Button_aligne_g.Location = New System.Drawing.Point(100, 0)
        Me.Button_aligne_g.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_aligne_g.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_aligne_g.Name = "Button_aligne_g"
        Me.Button_aligne_g.Size = New System.Drawing.Size(20, 22)
        Me.Button_aligne_g.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.Button_aligne_g, "Aligner le texte à gauche")
        Me.Button_aligne_g.UseVisualStyleBackColor = False
        '
        'Button_couleur
        '
        Me.Button_couleur.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_couleur.BackColor = System.Drawing.Color.Transparent
        Me.Button_couleur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_couleur.Image = CType(resources.GetObject("Button_couleur.Image"), System.Drawing.Image)
        Me.Button_couleur.Location = New System.Drawing.Point(20, 0)
        Me.Button_couleur.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_couleur.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_couleur.Name = "Button_couleur"
        Me.Button_couleur.Size = New System.Drawing.Size(20, 22)
        Me.Button_couleur.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Button_couleur, "Couleur")
        Me.Button_couleur.UseVisualStyleBackColor = False
        '
        'Button_centre
        '
        Me.Button_centre.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_centre.BackColor = System.Drawing.Color.Transparent
        Me.Button_centre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_centre.Image = CType(resources.GetObject("Button_centre.Image"), System.Drawing.Image)
        Me.Button_centre.Location = New System.Drawing.Point(120, 0)
        Me.Button_centre.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_centre.MinimumSize = New System.Drawing.Size(17, 17)
        Me.Button_centre.Name = "Button_centre"
        Me.Button_centre.Size = New System.Drawing.Size(20, 22)
        Me.Button_centre.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.Button_centre, "Centrer le texte")
        Me.Button_centre.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoEllipsis = True
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(1, 134)
        Me.Label26.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(124, 21)
        Me.Label26.TabIndex = 278
        Me.Label26.Text = "LORENTZ"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label26, "Formule de LORENTZ")
        '
        'Label24
        '
        Me.Label24.AutoEllipsis = True
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(1, 113)
        Me.Label24.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(124, 21)
        Me.Label24.TabIndex = 275
        Me.Label24.Text = "IMC"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label24, "Indice de masse corporelle ")
        '
        'Label27
        '
        Me.Label27.AutoEllipsis = True
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(1, 92)
        Me.Label27.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(124, 21)
        Me.Label27.TabIndex = 321
        Me.Label27.Text = "Clairance"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label27, "Clairance de créatinine")
        '
        'ComboChoixMotif
        '
        Me.ComboChoixMotif.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ComboChoixMotif.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboChoixMotif.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboChoixMotif.FormattingEnabled = True
        Me.ComboChoixMotif.Location = New System.Drawing.Point(30, 1)
        Me.ComboChoixMotif.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ComboChoixMotif.Name = "ComboChoixMotif"
        Me.ComboChoixMotif.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ComboChoixMotif.Size = New System.Drawing.Size(18, 21)
        Me.ComboChoixMotif.TabIndex = 172
        Me.ToolTip1.SetToolTip(Me.ComboChoixMotif, "Afficher qu'un type de motif")
        '
        'BTconsultype
        '
        Me.BTconsultype.AutoSize = True
        Me.BTconsultype.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTconsultype.BackColor = System.Drawing.Color.Transparent
        Me.BTconsultype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTconsultype.ForeColor = System.Drawing.Color.Maroon
        Me.BTconsultype.Location = New System.Drawing.Point(0, 0)
        Me.BTconsultype.Margin = New System.Windows.Forms.Padding(0)
        Me.BTconsultype.Name = "BTconsultype"
        Me.BTconsultype.Size = New System.Drawing.Size(24, 23)
        Me.BTconsultype.TabIndex = 8
        Me.BTconsultype.Text = "&C"
        Me.BTconsultype.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BTconsultype, "Configuration des consultations types")
        Me.BTconsultype.UseVisualStyleBackColor = False
        '
        'BTPathologieType
        '
        Me.BTPathologieType.AutoSize = True
        Me.BTPathologieType.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTPathologieType.BackColor = System.Drawing.Color.Transparent
        Me.BTPathologieType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTPathologieType.ForeColor = System.Drawing.Color.Maroon
        Me.BTPathologieType.Location = New System.Drawing.Point(0, 0)
        Me.BTPathologieType.Margin = New System.Windows.Forms.Padding(0)
        Me.BTPathologieType.Name = "BTPathologieType"
        InitializeMiseEnPageAntecedents()
        InitializeMiseEnPageVolets()
        InitializeMiseEnPageInfosDMP()
    End Sub

End Class
