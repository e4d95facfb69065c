Partial Class Form2
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    private sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Form2))
        TLP0_2_3_Panel1 = New Panel()
        Panel3D7 = New System.Windows.Forms.Button()
        Combo3 = New System.Windows.Forms.ComboBox()
        _Command3D6_0 = New System.Windows.Forms.Button()
        panel_new_liste = New Panel()
        panel_new_icon = New PictureBox()
        ContextMenuStrip_objet = New ContextMenuStrip(components)
        ToolStripMenuItem1 = New ToolStripMenuItem()
        ToolStripMenuItem2 = New ToolStripMenuItem()
        _Command3D6_1 = New System.Windows.Forms.Button()
        _Command3D6_2 = New System.Windows.Forms.Button()
        _Command3D6_3 = New System.Windows.Forms.Button()
        Panel3D4 = New System.Windows.Forms.Button()
        Comboantechi = New System.Windows.Forms.ComboBox()
        SSPanel4 = New System.Windows.Forms.Button()
        Comboobste = New System.Windows.Forms.ComboBox()
        Panel3D5 = New System.Windows.Forms.Button()
        Comboantefa = New System.Windows.Forms.ComboBox()
        SSPanel5 = New System.Windows.Forms.Button()
        Combotrans = New System.Windows.Forms.ComboBox()
        Panel3D6 = New System.Windows.Forms.Button()
        Comboallergies = New System.Windows.Forms.ComboBox()
        Panel3D9 = New System.Windows.Forms.Button()
        Comboante5 = New System.Windows.Forms.ComboBox()
        Panel3D3 = New System.Windows.Forms.Button()
        Comboantecedent = New System.Windows.Forms.ComboBox()
        antecedent = New RichTextBox()
        antechi = New RichTextBox()
        anteobste = New RichTextBox()
        antefa = New RichTextBox()
        antetrans = New RichTextBox()
        allergies = New RichTextBox()
        ante5 = New RichTextBox()
        Combo5 = New ComboBox()
        Combo2 = New ComboBox()
        critere = New TextBox()
        Combo1 = New ComboBox()
        Combo6 = New ComboBox()
        Label_vnomini = New Label()
        recherche = New TextBox()
        _Bt_suite_1 = New Button()
        Bt_requetesmall = New Button()
        Bt_exporterdossier = New Button()
        Bt_imprimerliste = New Button()
        Bt_exporterliste = New Button()
        bt_requete = New Button()
        situation = New ComboBox()
        recherche2 = New TextBox()
        Picture1 = New PictureBox()
        BTfermer = New Button()
        BTok = New Button()
        BTnouveau = New Button()
        _Label_phone_7 = New Label()
        _Label_phone_3 = New Label()
        _Label_phone_6 = New Label()
        _Label_phone_2 = New Label()
        _Label_phone_5 = New Label()
        _Label_phone_1 = New Label()
        _Label_phone_4 = New Label()
        _Label_phone_0 = New Label()
        _Bt_suite_0 = New Button()
        _SSPanel3_18 = New Label()
        _SSPanel3_17 = New Label()
        _SSPanel3_12 = New Label()
        _SSPanel3_8 = New Label()
        _SSPanel3_6 = New Label()
        _SSPanel3_5 = New Label()
        _SSPanel3_4 = New Label()
        _SSPanel3_0 = New Label()
        Panel3D2 = New Panel()
        btrechconf = New Button()
        Option2 = New RadioButton()
        Option1 = New RadioButton()
        Label4 = New Label()
        _Command_P_0 = New Button()
        Checknot = New System.Windows.Forms.CheckBox()
        btend = New Button()
        _Command_P_1 = New Button()
        Label8 = New Label()
        Label13 = New Label()
        Label12 = New Label()
        text_renommer = New TextBox()
        Command2 = New Button()
        btsave = New Button()
        Listrecherchetype = New ListBox()
        ContextMenuRechType = New ContextMenuStrip(components)
        Envoi_RT = New ToolStripMenuItem()
        Renommer_RT = New ToolStripMenuItem()
        Enregistrer_RT = New ToolStripMenuItem()
        Supprimer_RT = New ToolStripMenuItem()
        Text3 = New TextBox()
        Grid2 = New ListView()
        ColumnHeader5 = New ColumnHeader()
        ColumnHeader6 = New ColumnHeader()
        ColumnHeader7 = New ColumnHeader()
        ColumnHeader8 = New ColumnHeader()
        Panel_liens = New Panel()
        TLP_lien1 = New TableLayoutPanel()
        TreeView1 = New TreeView()
        SSCommand9 = New Button()
        SSCommand10 = New Button()
        ImageList2 = New ImageList(components)
        nombre = New Label()
        Label16 = New Label()
        btepifermer = New Button()
        Btepirechercher = New Button()
        btnouvelle = New Button()
        Listcol1 = New CheckedListBox()
        Listcol3 = New CheckedListBox()
        Button1 = New Button()
        _ssCommand4_1 = New Button()
        _SSCommand3_0 = New Button()
        _SSCommand3_1 = New Button()
        ImageList_objet = New ImageList(components)
        _SSCommand3_2 = New Button()
        Labelag = New Label()
        Button2 = New Button()
        ListViewVirtualMode = New ListView()
        ColumnHeader1 = New ColumnHeader()
        ColumnHeader2 = New ColumnHeader()
        ColumnHeader14 = New ColumnHeader()
        ColumnHeader3 = New ColumnHeader()
        ColumnHeader4 = New ColumnHeader()
        ColumnHeader15 = New ColumnHeader()
        ImageList1 = New ImageList(components)
        label7 = New Button()
        Command3D3 = New Button()
        Check_archive = New CheckBox()
        SSlabelEtatListe = New Label()
        _ssCommand4_0 = New Button()
        Labelacoch = New Label()
        Panel_Free = New Panel()
        TLP = New TableLayoutPanel()
        SSCommand8 = New Button()
        TLP_free1 = New TableLayoutPanel()
        _combo_free_0 = New ComboBox()
        _Text_free_0 = New TextBox()
        TLP_free3 = New TableLayoutPanel()
        _combo_free_2 = New ComboBox()
        _Text_free_2 = New TextBox()
        TLP_free4 = New TableLayoutPanel()
        _combo_free_3 = New ComboBox()
        _Text_free_3 = New TextBox()
        _Label_free_3 = New Label()
        _Label_free_2 = New Label()
        _Label_free_1 = New Label()
        _Label_free_0 = New Label()
        TLP_free2 = New TableLayoutPanel()
        _combo_free_1 = New ComboBox()
        _Text_free_1 = New TextBox()
        Panel_phone = New Panel()
        TableLayoutPanel_phone = New TableLayoutPanel()
        SSCommand7 = New Button()
        _Text_phone_6 = New TextBox()
        _Text_phone_7 = New TextBox()
        _Text_phone_5 = New TextBox()
        _Text_phone_4 = New TextBox()
        _Text_phone_3 = New TextBox()
        _Text_phone_2 = New TextBox()
        _Text_phone_0 = New TextBox()
        _Text_phone_1 = New TextBox()
        adresse = New TextBox()
        nomjf = New TextBox()
        divers = New TextBox()
        Command3D2 = New Button()
        BTsupprimer = New Button()
        BTannuler = New Button()
        BTenregistrer2 = New Button()
        feminin = New RadioButton()
        masculin = New RadioButton()
        nom = New TextBox()
        CP = New TextBox()
        tel = New TextBox()
        secu = New TextBox()
        Prenom = New TextBox()
        SSTab1 = New TabControl()
        _SSTab1_TabPage0 = New TabPage()
        TLP_Ante = New TableLayoutPanel()
        TLP_Ante_1 = New TableLayoutPanel()
        _PA_6 = New TableLayoutPanel()
        _PA_5 = New TableLayoutPanel()
        _PA_4 = New TableLayoutPanel()
        _PA_0 = New TableLayoutPanel()
        _PA_3 = New TableLayoutPanel()
        _PA_2 = New TableLayoutPanel()
        _PA_1 = New TableLayoutPanel()
        AnteStruct1 = New AnteStruct()
        _SSTab1_TabPage1 = New TabPage()
        TLP_Assu = New TableLayoutPanel()
        Check2 = New CheckBox()
        Anom = New TextBox()
        _Option5_3 = New RadioButton()
        _Option4_0 = New RadioButton()
        _Option5_4 = New RadioButton()
        Label_line_Assu1 = New Label()
        _Option4_1 = New RadioButton()
        Label42 = New Label()
        notesitu = New TextBox()
        Label41 = New Label()
        Check1 = New CheckBox()
        _Option3_3 = New RadioButton()
        CheckALD = New CheckBox()
        Label18 = New Label()
        _Option3_4 = New RadioButton()
        datesitu = New TextBox()
        Ldatesitu = New Label()
        Label6 = New Label()
        Label29 = New Label()
        Label30 = New Label()
        Label31 = New Label()
        Label32 = New Label()
        _Option3_1 = New RadioButton()
        Acentre = New TextBox()
        _Option3_0 = New RadioButton()
        Label33 = New Label()
        Label38 = New Label()
        Label37 = New Label()
        Label34 = New Label()
        Acaisse = New TextBox()
        Asecu = New TextBox()
        Aregime = New TextBox()
        Label36 = New Label()
        Aclefsecu = New TextBox()
        Aprenom = New TextBox()
        Aadresse = New TextBox()
        ComboAville = New ComboBox()
        Acp = New TextBox()
        Label35 = New Label()
        _Option3_2 = New RadioButton()
        Label39 = New Label()
        _Option5_0 = New RadioButton()
        _Option5_1 = New RadioButton()
        _Option5_2 = New RadioButton()
        _SSTab1_TabPage2 = New TabPage()
        TLP_TLD = New TableLayoutPanel()
        text2 = New RichTextBox()
        TLP_TLD_2 = New TableLayoutPanel()
        Label19 = New Label()
        Text5 = New TextBox()
        TLP_TLD_1 = New TableLayoutPanel()
        SSCheck3 = New CheckBox()
        SSCommand2 = New Button()
        SSCheck_ald_tld = New CheckBox()
        text1 = New RichTextBox()
        TLP_ALD = New TableLayoutPanel()
        cald_1 = New ComboBox()
        ccim_1 = New ComboBox()
        cald_2 = New ComboBox()
        ccim_2 = New ComboBox()
        cald_3 = New ComboBox()
        ccim_3 = New ComboBox()
        Label54 = New Label()
        Label56 = New Label()
        Label57 = New Label()
        Label58 = New Label()
        Label59 = New Label()
        Label60 = New Label()
        Label61 = New Label()
        ddeb1 = New TextBox()
        dfin1 = New TextBox()
        ddeb2 = New TextBox()
        dfin2 = New TextBox()
        ddeb3 = New TextBox()
        dfin3 = New TextBox()
        Label62 = New Label()
        Label47 = New Label()
        _SSTab1_TabPage3 = New TabPage()
        TLP_info = New TableLayoutPanel()
        PictureBox2 = New PictureBox()
        Label2 = New Label()
        _textinf2_8 = New TextBox()
        Label40 = New Label()
        _textinf2_7 = New TextBox()
        Label14 = New Label()
        SSCheckDFG = New CheckBox()
        _textinf1_7 = New TextBox()
        SSCheck2 = New CheckBox()
        _textinf2_4 = New TextBox()
        SSCheck1 = New CheckBox()
        _textinf2_6 = New TextBox()
        _textinf2_3 = New TextBox()
        _Label9_18 = New Label()
        Text13 = New TextBox()
        _textinf2_2 = New TextBox()
        Label55 = New Label()
        ComboHepatique = New ComboBox()
        _textinf2_1 = New TextBox()
        Label53 = New Label()
        Label52 = New Label()
        _textinf1_4 = New TextBox()
        Label51 = New Label()
        Label50 = New Label()
        _textinf1_3 = New TextBox()
        Label49 = New Label()
        Label26 = New Label()
        _textinf1_2 = New TextBox()
        Label48 = New Label()
        Label24 = New Label()
        Label27 = New Label()
        Label17 = New Label()
        Label_Lorentz = New Label()
        Label_clairance = New Label()
        Label21 = New Label()
        Label_IMC = New Label()
        _textinf2_0 = New TextBox()
        Label43 = New Label()
        Label25 = New Label()
        Label3 = New Label()
        Label46 = New Label()
        Label_commentIMC = New Label()
        _textinf1_0 = New TextBox()
        Label45 = New Label()
        _textinf1_1 = New TextBox()
        Label44 = New Label()
        _textinf1_5 = New TextBox()
        SSCheckAllait = New CheckBox()
        Label_line_info1 = New Label()
        Label_line_info2 = New Label()
        Label_line_info3 = New Label()
        LabelNbSem = New Label()
        _Label9_19 = New Label()
        _textinf2_5 = New TextBox()
        PictureBox1 = New PictureBox()
        TabPage1 = New TabPage()
        TLPInfosSup = New TableLayoutPanel()
        rtbPlanDeSoins = New RichTextBox()
        Label9 = New Label()
        Label68 = New Label()
        Label69 = New Label()
        dgvStatutFonctionel = New DataGridView()
        ColDate = New DataGridViewTextBoxColumn()
        ColLibelle = New DataGridViewTextBoxColumn()
        ColValeur = New DataGridViewTextBoxColumn()
        ColCommentaire = New DataGridViewImageColumn()
        dgvDirectivesAnticipees = New DataGridView()
        ColDate2 = New DataGridViewTextBoxColumn()
        ColLibelle2 = New DataGridViewTextBoxColumn()
        ColValeur2 = New DataGridViewTextBoxColumn()
        ColCommentaire2 = New DataGridViewImageColumn()
        SSCommand1 = New Button()
        Combomedtrait = New ComboBox()
        Check3D1 = New System.Windows.Forms.CheckBox()
        telp = New TextBox()
        Combo4 = New ComboBox()
        Panel3D1 = New Panel()
        Label22 = New Label()
        Label5 = New Label()
        _Label9_0 = New Label()
        Label11 = New Label()
        picture2 = New PictureBox()
        Label10 = New Label()
        Label23 = New Label()
        SSCheck4 = New System.Windows.Forms.CheckBox()
        PictureRisize = New PictureBox()
        ListView1 = New ListView()
        ColumnHeader9 = New ColumnHeader()
        ColumnHeader10 = New ColumnHeader()
        ColumnHeader11 = New ColumnHeader()
        ColumnHeader12 = New ColumnHeader()
        ColumnHeader13 = New ColumnHeader()
        ContextMenuStrip_medtrait = New ContextMenuStrip(components)
        ToolStrip_modifier = New ToolStripMenuItem()
        ToolStrip_supprimer = New ToolStripMenuItem()
        ToolStripSeparator1 = New ToolStripSeparator()
        ToolStrip_couleur = New ToolStripMenuItem()
        ToolStrip_medtrait = New ToolStripMenuItem()
        SSCheck_trans = New CheckBox()
        Label_deces = New Label()
        Labelcoche = New Label()
        Label20 = New Label()
        Label1 = New Label()
        _SSPanel3_15 = New Label()
        _SSPanel3_13 = New Label()
        _SSPanel3_11 = New Label()
        _SSPanel3_10 = New Label()
        _SSPanel3_9 = New Label()
        _SSPanel3_7 = New Label()
        _SSPanel3_3 = New Label()
        _SSPanel3_2 = New Label()
        _SSPanel3_1 = New Label()
        Label15 = New Label()
        Timer1 = New Timer(components)
        ToolTip1 = New ToolTip(components)
        SSCommand5 = New Button()
        SSCommand6 = New Button()
        SSCommandplus = New Button()
        Button_Nom = New Button()
        Label64 = New Label()
        Label65 = New Label()
        Label67 = New Label()
        Label66 = New Label()
        recherche_dnaiss = New TextBox()
        indetermine = New RadioButton()
        New_doc_DMP = New Label()
        PictureBox_Hourglass_DMP = New PictureBox()
        PictureBox_DMP = New PictureBox()
        PictureBox_VSMOut = New PictureBox()
        PictureBox_VSMIn = New PictureBox()
        SSPanelmedtrait = New Button()
        DatecreTP = New DateTimePicker()
        ErrorProvider1 = New ErrorProvider(components)
        Bt_liens = New Button()
        Text0 = New TextBox()
        TLP0 = New TableLayoutPanel()
        TLP0_3 = New TableLayoutPanel()
        TLP0_2 = New TableLayoutPanel()
        TLP0_2_3 = New TableLayoutPanel()
        TLP0_2_0 = New TableLayoutPanel()
        Line2 = New Panel()
        PictureBox_INS = New PictureBox()
        TLP0_2_1 = New TableLayoutPanel()
        ville = New ComboBox()
        TLP_prat_assos = New TableLayoutPanel()
        TLP_dnaiss = New TableLayoutPanel()
        DnaissTP = New DateTimePicker()
        dnaiss = New TextBox()
        TLP0_2_2 = New TableLayoutPanel()
        TextBox_prenom_utilise = New TextBox()
        numdossier = New TextBox()
        Combopro = New ComboBox()
        ranggem = New ComboBox()
        lnaiss = New TextBox()
        _SSPanel3_16 = New Label()
        Combogps = New ComboBox()
        TLP_sex = New TableLayoutPanel()
        TLP0_4 = New TableLayoutPanel()
        Panel_ListViewVirtualMode = New Panel()
        TLP0_4_6 = New TableLayoutPanel()
        TLP0_4_1 = New TableLayoutPanel()
        TLP0_4_5 = New TableLayoutPanel()
        TLP0_4_2 = New TableLayoutPanel()
        TLP0_4_4 = New TableLayoutPanel()
        gauge1 = New ProgressBar()
        Panelepi2 = New Panel()
        TLP0_4_3 = New TableLayoutPanel()
        TLP0_1 = New TableLayoutPanel()
        Label28 = New Label()
        btsup = New Button()
        TLP0_1_1 = New TableLayoutPanel()
        TextBox_for_height = New TextBox()
        TLP0_1_2 = New TableLayoutPanel()
        TLP0_1_3 = New TableLayoutPanel()
        TimerRequetSQL = New Timer(components)
        Label_autre_cas = New Label()
        CheckedListBox_trans = New CheckedListBox()
        Panel_identite = New Panel()
        TableLayoutPanel1 = New TableLayoutPanel()
        Button3 = New Button()
        Label63 = New Label()
        TextBox_INSEE = New TextBox()
        TextBox_OID = New TextBox()
        TextBox_prenoms = New TextBox()
        TextBox_INS = New TextBox()
        ContextMenuStrip1 = New ContextMenuStrip(components)
        TLP0_2_3_Panel1.SuspendLayout()
        panel_new_liste.SuspendLayout()
        CType(panel_new_icon, ComponentModel.ISupportInitialize).BeginInit()
        ContextMenuStrip_objet.SuspendLayout()
        CType(Picture1, ComponentModel.ISupportInitialize).BeginInit()
        Panel3D2.SuspendLayout()
        ContextMenuRechType.SuspendLayout()
        Panel_liens.SuspendLayout()
        TLP_lien1.SuspendLayout()
        Panel_Free.SuspendLayout()
        TLP.SuspendLayout()
        TLP_free1.SuspendLayout()
        TLP_free3.SuspendLayout()
        TLP_free4.SuspendLayout()
        TLP_free2.SuspendLayout()
        Panel_phone.SuspendLayout()
        TableLayoutPanel_phone.SuspendLayout()
        SSTab1.SuspendLayout()
        _SSTab1_TabPage0.SuspendLayout()
        TLP_Ante.SuspendLayout()
        TLP_Ante_1.SuspendLayout()
        _PA_6.SuspendLayout()
        _PA_5.SuspendLayout()
        _PA_4.SuspendLayout()
        _PA_0.SuspendLayout()
        _PA_3.SuspendLayout()
        _PA_2.SuspendLayout()
        _PA_1.SuspendLayout()
        _SSTab1_TabPage1.SuspendLayout()
        TLP_Assu.SuspendLayout()
        _SSTab1_TabPage2.SuspendLayout()
        TLP_TLD.SuspendLayout()
        TLP_TLD_2.SuspendLayout()
        TLP_TLD_1.SuspendLayout()
        TLP_ALD.SuspendLayout()
        _SSTab1_TabPage3.SuspendLayout()
        TLP_info.SuspendLayout()
        CType(PictureBox2, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        TabPage1.SuspendLayout()
        TLPInfosSup.SuspendLayout()
        CType(dgvStatutFonctionel, ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvDirectivesAnticipees, ComponentModel.ISupportInitialize).BeginInit()
        Panel3D1.SuspendLayout()
        CType(picture2, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureRisize, ComponentModel.ISupportInitialize).BeginInit()
        ContextMenuStrip_medtrait.SuspendLayout()
        CType(PictureBox_Hourglass_DMP, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox_DMP, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox_VSMOut, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox_VSMIn, ComponentModel.ISupportInitialize).BeginInit()
        CType(ErrorProvider1, ComponentModel.ISupportInitialize).BeginInit()
        TLP0.SuspendLayout()
        TLP0_3.SuspendLayout()
        TLP0_2.SuspendLayout()
        TLP0_2_3.SuspendLayout()
        TLP0_2_0.SuspendLayout()
        CType(PictureBox_INS, ComponentModel.ISupportInitialize).BeginInit()
        TLP0_2_1.SuspendLayout()
        TLP_prat_assos.SuspendLayout()
        TLP_dnaiss.SuspendLayout()
        TLP0_2_2.SuspendLayout()
        TLP_sex.SuspendLayout()
        TLP0_4.SuspendLayout()
        Panel_ListViewVirtualMode.SuspendLayout()
        TLP0_4_6.SuspendLayout()
        TLP0_4_1.SuspendLayout()
        TLP0_4_5.SuspendLayout()
        TLP0_4_2.SuspendLayout()
        TLP0_4_4.SuspendLayout()
        Panelepi2.SuspendLayout()
        TLP0_4_3.SuspendLayout()
        TLP0_1.SuspendLayout()
        TLP0_1_1.SuspendLayout()
        TLP0_1_2.SuspendLayout()
        TLP0_1_3.SuspendLayout()
        Panel_identite.SuspendLayout()
        TableLayoutPanel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' TLP0_2_3_Panel1
        ' 
        TLP0_2_3_Panel1.AutoSize = True
        TLP0_2_3_Panel1.BackColor = Color.Transparent
        TLP0_2_3_Panel1.Controls.Add(Panel3D7)
        TLP0_2_3_Panel1.Controls.Add(Combo3)
        TLP0_2_3_Panel1.Dock = DockStyle.Fill
        TLP0_2_3_Panel1.Location = New Point(296, 0)
        TLP0_2_3_Panel1.Margin = New Padding(0)
        TLP0_2_3_Panel1.Name = "TLP0_2_3_Panel1"
        TLP0_2_3_Panel1.Size = New Size(57, 23)
        TLP0_2_3_Panel1.TabIndex = 342
        ' 
        ' Panel3D7
        ' 
        Panel3D7.AutoSize = True
        Panel3D7.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Panel3D7.BackColor = SystemColors.ButtonHighlight
        Panel3D7.Dock = DockStyle.Fill
        Panel3D7.ForeColor = Color.Maroon
        Panel3D7.Location = New Point(0, 0)
        Panel3D7.Name = "Panel3D7"
        Panel3D7.Size = New Size(57, 23)
        Panel3D7.TabIndex = 34
        Panel3D7.Text = "Modules"
        Panel3D7.UseVisualStyleBackColor = False
        ' 
        ' Combo3
        ' 
        Combo3.BackColor = SystemColors.Control
        Combo3.Dock = DockStyle.Fill
        Combo3.DropDownStyle = ComboBoxStyle.DropDownList
        Combo3.ForeColor = Color.FromArgb(CByte(128), CByte(0), CByte(0))
        Combo3.Location = New Point(0, 0)
        Combo3.Margin = New Padding(1)
        Combo3.Name = "Combo3"
        Combo3.RightToLeft = RightToLeft.No
        Combo3.Size = New Size(57, 21)
        Combo3.Sorted = True
        Combo3.TabIndex = 24
        Combo3.Tag = "1"
        ' 
        ' _Command3D6_0
        ' 
        _Command3D6_0.AutoSize = True
        _Command3D6_0.AutoSizeMode = AutoSizeMode.GrowAndShrink
        _Command3D6_0.BackColor = SystemColors.ButtonHighlight
        _Command3D6_0.Dock = DockStyle.Fill
        _Command3D6_0.ForeColor = Color.Maroon
        _Command3D6_0.Location = New Point(290, 0)
        _Command3D6_0.Margin = New Padding(0)
        _Command3D6_0.Name = "_Command3D6_0"
        _Command3D6_0.Size = New Size(6, 23)
        _Command3D6_0.TabIndex = 28
        _Command3D6_0.TextImageRelation = TextImageRelation.ImageBeforeText
        _Command3D6_0.UseVisualStyleBackColor = False
        _Command3D6_0.Visible = False
        ' 
        ' panel_new_liste
        ' 
        panel_new_liste.AutoScroll = True
        panel_new_liste.AutoSize = True
        panel_new_liste.AutoSizeMode = AutoSizeMode.GrowAndShrink
        panel_new_liste.BorderStyle = BorderStyle.FixedSingle
        panel_new_liste.Controls.Add(panel_new_icon)
        panel_new_liste.Dock = DockStyle.Fill
        ErrorProvider1.SetIconAlignment(panel_new_liste, ErrorIconAlignment.MiddleLeft)
        panel_new_liste.Location = New Point(2, 1)
        panel_new_liste.Margin = New Padding(2, 1, 1, 1)
        panel_new_liste.Name = "panel_new_liste"
        TLP0_2_3.SetRowSpan(panel_new_liste, 2)
        panel_new_liste.Size = New Size(281, 36)
        panel_new_liste.TabIndex = 179
        ' 
        ' panel_new_icon
        ' 
        panel_new_icon.BackColor = Color.Transparent
        panel_new_icon.BackgroundImageLayout = ImageLayout.Center
        panel_new_icon.ContextMenuStrip = ContextMenuStrip_objet
        panel_new_icon.ForeColor = SystemColors.WindowText
        panel_new_icon.Location = New Point(0, 1)
        panel_new_icon.Margin = New Padding(0, 0, 0, 1)
        panel_new_icon.Name = "panel_new_icon"
        panel_new_icon.RightToLeft = RightToLeft.No
        panel_new_icon.Size = New Size(32, 32)
        panel_new_icon.SizeMode = PictureBoxSizeMode.AutoSize
        panel_new_icon.TabIndex = 181
        panel_new_icon.TabStop = False
        panel_new_icon.Visible = False
        ' 
        ' ContextMenuStrip_objet
        ' 
        ContextMenuStrip_objet.AccessibleRole = AccessibleRole.MenuPopup
        ContextMenuStrip_objet.ImageScalingSize = New Size(20, 20)
        ContextMenuStrip_objet.Items.AddRange(New ToolStripItem() {ToolStripMenuItem1, ToolStripMenuItem2})
        ContextMenuStrip_objet.Name = "ContextMenuStrip1"
        ContextMenuStrip_objet.Size = New Size(134, 56)
        ' 
        ' ToolStripMenuItem1
        ' 
        ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), Image)
        ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        ToolStripMenuItem1.Size = New Size(133, 26)
        ToolStripMenuItem1.Text = "Ouvrir"
        ' 
        ' ToolStripMenuItem2
        ' 
        ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), Image)
        ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        ToolStripMenuItem2.Size = New Size(133, 26)
        ToolStripMenuItem2.Text = "Supprimer"
        ' 
        ' _Command3D6_1
        ' 
        _Command3D6_1.AutoSize = True
        _Command3D6_1.AutoSizeMode = AutoSizeMode.GrowAndShrink
        _Command3D6_1.BackColor = SystemColors.ButtonHighlight
        _Command3D6_1.Dock = DockStyle.Fill
        _Command3D6_1.ForeColor = Color.Maroon
        _Command3D6_1.Location = New Point(290, 23)
        _Command3D6_1.Margin = New Padding(0)
        _Command3D6_1.Name = "_Command3D6_1"
        _Command3D6_1.Size = New Size(6, 15)
        _Command3D6_1.TabIndex = 27
        _Command3D6_1.TextImageRelation = TextImageRelation.ImageBeforeText
        _Command3D6_1.UseVisualStyleBackColor = False
        _Command3D6_1.Visible = False
        ' 
        ' _Command3D6_2
        ' 
        _Command3D6_2.AutoSize = True
        _Command3D6_2.AutoSizeMode = AutoSizeMode.GrowAndShrink
        _Command3D6_2.BackColor = SystemColors.ButtonHighlight
        _Command3D6_2.Dock = DockStyle.Fill
        _Command3D6_2.ForeColor = Color.Maroon
        _Command3D6_2.Location = New Point(284, 0)
        _Command3D6_2.Margin = New Padding(0)
        _Command3D6_2.Name = "_Command3D6_2"
        _Command3D6_2.Size = New Size(6, 23)
        _Command3D6_2.TabIndex = 26
        _Command3D6_2.TextImageRelation = TextImageRelation.ImageBeforeText
        _Command3D6_2.UseVisualStyleBackColor = False
        _Command3D6_2.Visible = False
        ' 
        ' _Command3D6_3
        ' 
        _Command3D6_3.AutoSize = True
        _Command3D6_3.AutoSizeMode = AutoSizeMode.GrowAndShrink
        _Command3D6_3.BackColor = SystemColors.ButtonHighlight
        _Command3D6_3.Dock = DockStyle.Fill
        _Command3D6_3.ForeColor = Color.Maroon
        _Command3D6_3.Location = New Point(284, 23)
        _Command3D6_3.Margin = New Padding(0)
        _Command3D6_3.Name = "_Command3D6_3"
        _Command3D6_3.Size = New Size(6, 15)
        _Command3D6_3.TabIndex = 25
        _Command3D6_3.TextImageRelation = TextImageRelation.ImageBeforeText
        _Command3D6_3.UseVisualStyleBackColor = False
        _Command3D6_3.Visible = False
        ' 
        ' Panel3D4
        ' 
        Panel3D4.AutoSize = True
        Panel3D4.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Panel3D4.Dock = DockStyle.Fill
        Panel3D4.ForeColor = Color.Maroon
        Panel3D4.Location = New Point(0, 0)
        Panel3D4.Margin = New Padding(0)
        Panel3D4.Name = "Panel3D4"
        Panel3D4.Size = New Size(327, 23)
        Panel3D4.TabIndex = 36
        Panel3D4.Text = "Antécédents chirurgicaux"
        Panel3D4.UseVisualStyleBackColor = True
        ' 
        ' Comboantechi
        ' 
        Comboantechi.BackColor = SystemColors.HighlightText
        Comboantechi.Dock = DockStyle.Fill
        Comboantechi.ForeColor = SystemColors.WindowText
        Comboantechi.Location = New Point(327, 1)
        Comboantechi.Margin = New Padding(0, 1, 0, 0)
        Comboantechi.Name = "Comboantechi"
        Comboantechi.RightToLeft = RightToLeft.No
        Comboantechi.Size = New Size(17, 21)
        Comboantechi.Sorted = True
        Comboantechi.TabIndex = 33
        ' 
        ' SSPanel4
        ' 
        SSPanel4.AutoSize = True
        SSPanel4.AutoSizeMode = AutoSizeMode.GrowAndShrink
        SSPanel4.Dock = DockStyle.Fill
        SSPanel4.ForeColor = Color.Maroon
        SSPanel4.Location = New Point(0, 0)
        SSPanel4.Margin = New Padding(0)
        SSPanel4.Name = "SSPanel4"
        SSPanel4.Size = New Size(327, 23)
        SSPanel4.TabIndex = 39
        SSPanel4.Text = "Antécédents obstétricaux"
        SSPanel4.UseVisualStyleBackColor = True
        ' 
        ' Comboobste
        ' 
        Comboobste.BackColor = SystemColors.HighlightText
        Comboobste.Dock = DockStyle.Fill
        Comboobste.ForeColor = SystemColors.WindowText
        Comboobste.Location = New Point(327, 1)
        Comboobste.Margin = New Padding(0, 1, 0, 0)
        Comboobste.Name = "Comboobste"
        Comboobste.RightToLeft = RightToLeft.No
        Comboobste.Size = New Size(17, 21)
        Comboobste.Sorted = True
        Comboobste.TabIndex = 36
        ' 
        ' Panel3D5
        ' 
        Panel3D5.AutoSize = True
        Panel3D5.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Panel3D5.Dock = DockStyle.Fill
        Panel3D5.ForeColor = Color.Maroon
        Panel3D5.Location = New Point(0, 0)
        Panel3D5.Margin = New Padding(0)
        Panel3D5.Name = "Panel3D5"
        Panel3D5.Size = New Size(327, 23)
        Panel3D5.TabIndex = 42
        Panel3D5.Text = "Antécédents familiaux"
        Panel3D5.UseVisualStyleBackColor = True
        ' 
        ' Comboantefa
        ' 
        Comboantefa.BackColor = SystemColors.HighlightText
        Comboantefa.Dock = DockStyle.Fill
        Comboantefa.ForeColor = SystemColors.WindowText
        Comboantefa.Location = New Point(327, 1)
        Comboantefa.Margin = New Padding(0, 1, 0, 0)
        Comboantefa.Name = "Comboantefa"
        Comboantefa.RightToLeft = RightToLeft.No
        Comboantefa.Size = New Size(17, 21)
        Comboantefa.Sorted = True
        Comboantefa.TabIndex = 39
        ' 
        ' SSPanel5
        ' 
        SSPanel5.AutoSize = True
        SSPanel5.AutoSizeMode = AutoSizeMode.GrowAndShrink
        SSPanel5.Dock = DockStyle.Fill
        SSPanel5.ForeColor = Color.Maroon
        SSPanel5.Location = New Point(0, 0)
        SSPanel5.Margin = New Padding(0)
        SSPanel5.Name = "SSPanel5"
        SSPanel5.Size = New Size(327, 23)
        SSPanel5.TabIndex = 45
        SSPanel5.Text = "Transfusions"
        SSPanel5.UseVisualStyleBackColor = True
        ' 
        ' Combotrans
        ' 
        Combotrans.BackColor = SystemColors.HighlightText
        Combotrans.Dock = DockStyle.Fill
        Combotrans.ForeColor = SystemColors.WindowText
        Combotrans.Location = New Point(327, 1)
        Combotrans.Margin = New Padding(0, 1, 0, 0)
        Combotrans.Name = "Combotrans"
        Combotrans.RightToLeft = RightToLeft.No
        Combotrans.Size = New Size(17, 21)
        Combotrans.Sorted = True
        Combotrans.TabIndex = 42
        ' 
        ' Panel3D6
        ' 
        Panel3D6.AutoSize = True
        Panel3D6.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Panel3D6.Dock = DockStyle.Fill
        Panel3D6.ForeColor = Color.Maroon
        Panel3D6.Location = New Point(0, 0)
        Panel3D6.Margin = New Padding(0)
        Panel3D6.Name = "Panel3D6"
        Panel3D6.Size = New Size(327, 23)
        Panel3D6.TabIndex = 48
        Panel3D6.Text = "Allergies"
        Panel3D6.UseVisualStyleBackColor = True
        ' 
        ' Comboallergies
        ' 
        Comboallergies.BackColor = SystemColors.HighlightText
        Comboallergies.Dock = DockStyle.Fill
        Comboallergies.ForeColor = SystemColors.WindowText
        Comboallergies.Location = New Point(327, 1)
        Comboallergies.Margin = New Padding(0, 1, 0, 0)
        Comboallergies.Name = "Comboallergies"
        Comboallergies.RightToLeft = RightToLeft.No
        Comboallergies.Size = New Size(17, 21)
        Comboallergies.Sorted = True
        Comboallergies.TabIndex = 45
        ' 
        ' Panel3D9
        ' 
        Panel3D9.AutoSize = True
        Panel3D9.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Panel3D9.Dock = DockStyle.Fill
        Panel3D9.ForeColor = Color.Maroon
        Panel3D9.Location = New Point(0, 0)
        Panel3D9.Margin = New Padding(0)
        Panel3D9.Name = "Panel3D9"
        Panel3D9.Size = New Size(327, 23)
        Panel3D9.TabIndex = 51
        Panel3D9.Text = "Ante5"
        Panel3D9.UseVisualStyleBackColor = True
        ' 
        ' Comboante5
        ' 
        Comboante5.BackColor = SystemColors.HighlightText
        Comboante5.Dock = DockStyle.Fill
        Comboante5.ForeColor = SystemColors.WindowText
        Comboante5.Location = New Point(327, 1)
        Comboante5.Margin = New Padding(0, 1, 0, 0)
        Comboante5.Name = "Comboante5"
        Comboante5.RightToLeft = RightToLeft.No
        Comboante5.Size = New Size(17, 21)
        Comboante5.Sorted = True
        Comboante5.TabIndex = 48
        ' 
        ' Panel3D3
        ' 
        Panel3D3.AutoSize = True
        Panel3D3.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Panel3D3.Dock = DockStyle.Fill
        Panel3D3.FlatAppearance.BorderColor = SystemColors.Control
        Panel3D3.FlatAppearance.BorderSize = 0
        Panel3D3.ForeColor = Color.Maroon
        Panel3D3.Location = New Point(0, 0)
        Panel3D3.Margin = New Padding(0)
        Panel3D3.Name = "Panel3D3"
        Panel3D3.Size = New Size(327, 23)
        Panel3D3.TabIndex = 34
        Panel3D3.Text = "Antécédents médicaux"
        Panel3D3.UseVisualStyleBackColor = True
        ' 
        ' Comboantecedent
        ' 
        Comboantecedent.BackColor = SystemColors.HighlightText
        Comboantecedent.Dock = DockStyle.Fill
        Comboantecedent.ForeColor = SystemColors.WindowText
        Comboantecedent.Location = New Point(327, 1)
        Comboantecedent.Margin = New Padding(0, 1, 0, 0)
        Comboantecedent.Name = "Comboantecedent"
        Comboantecedent.RightToLeft = RightToLeft.No
        Comboantecedent.Size = New Size(17, 21)
        Comboantecedent.Sorted = True
        Comboantecedent.TabIndex = 30
        ' 
        ' antecedent
        ' 
        antecedent.BackColor = SystemColors.Window
        antecedent.Cursor = Cursors.IBeam
        antecedent.Dock = DockStyle.Fill
        antecedent.Font = New Font("Microsoft Sans Serif", 9.75F)
        antecedent.ForeColor = SystemColors.WindowText
        antecedent.Location = New Point(1, 23)
        antecedent.Margin = New Padding(1, 0, 0, 0)
        antecedent.MaxLength = 0
        antecedent.Name = "antecedent"
        antecedent.RightToLeft = RightToLeft.No
        antecedent.ScrollBars = RichTextBoxScrollBars.Vertical
        antecedent.Size = New Size(343, 28)
        antecedent.TabIndex = 32
        antecedent.Text = ""
        ' 
        ' antechi
        ' 
        antechi.BackColor = SystemColors.Window
        antechi.Cursor = Cursors.IBeam
        antechi.Dock = DockStyle.Fill
        antechi.Font = New Font("Microsoft Sans Serif", 9.75F)
        antechi.ForeColor = SystemColors.WindowText
        antechi.Location = New Point(1, 78)
        antechi.Margin = New Padding(1, 0, 0, 0)
        antechi.MaxLength = 0
        antechi.Name = "antechi"
        antechi.RightToLeft = RightToLeft.No
        antechi.ScrollBars = RichTextBoxScrollBars.Vertical
        antechi.Size = New Size(343, 28)
        antechi.TabIndex = 35
        antechi.Text = ""
        ' 
        ' anteobste
        ' 
        anteobste.BackColor = SystemColors.Window
        anteobste.Cursor = Cursors.IBeam
        anteobste.Dock = DockStyle.Fill
        anteobste.Font = New Font("Microsoft Sans Serif", 9.75F)
        anteobste.ForeColor = SystemColors.WindowText
        anteobste.Location = New Point(1, 133)
        anteobste.Margin = New Padding(1, 0, 0, 0)
        anteobste.MaxLength = 0
        anteobste.Name = "anteobste"
        anteobste.RightToLeft = RightToLeft.No
        anteobste.ScrollBars = RichTextBoxScrollBars.Vertical
        anteobste.Size = New Size(343, 28)
        anteobste.TabIndex = 38
        anteobste.Text = ""
        ' 
        ' antefa
        ' 
        antefa.BackColor = SystemColors.Window
        antefa.Cursor = Cursors.IBeam
        antefa.Dock = DockStyle.Fill
        antefa.Font = New Font("Microsoft Sans Serif", 9.75F)
        antefa.ForeColor = SystemColors.WindowText
        antefa.Location = New Point(1, 188)
        antefa.Margin = New Padding(1, 0, 0, 0)
        antefa.MaxLength = 0
        antefa.Name = "antefa"
        antefa.RightToLeft = RightToLeft.No
        antefa.ScrollBars = RichTextBoxScrollBars.Vertical
        antefa.Size = New Size(343, 28)
        antefa.TabIndex = 41
        antefa.Text = ""
        ' 
        ' antetrans
        ' 
        antetrans.BackColor = SystemColors.Window
        antetrans.Cursor = Cursors.IBeam
        antetrans.Dock = DockStyle.Fill
        antetrans.Font = New Font("Microsoft Sans Serif", 9.75F)
        antetrans.ForeColor = SystemColors.WindowText
        antetrans.Location = New Point(1, 243)
        antetrans.Margin = New Padding(1, 0, 0, 0)
        antetrans.MaxLength = 0
        antetrans.Name = "antetrans"
        antetrans.RightToLeft = RightToLeft.No
        antetrans.ScrollBars = RichTextBoxScrollBars.Vertical
        antetrans.Size = New Size(343, 28)
        antetrans.TabIndex = 44
        antetrans.Text = ""
        ' 
        ' allergies
        ' 
        allergies.BackColor = SystemColors.Window
        allergies.Cursor = Cursors.IBeam
        allergies.Dock = DockStyle.Fill
        allergies.Font = New Font("Microsoft Sans Serif", 9.75F)
        allergies.ForeColor = SystemColors.WindowText
        allergies.Location = New Point(1, 298)
        allergies.Margin = New Padding(1, 0, 0, 0)
        allergies.MaxLength = 0
        allergies.Name = "allergies"
        allergies.RightToLeft = RightToLeft.No
        allergies.ScrollBars = RichTextBoxScrollBars.Vertical
        allergies.Size = New Size(343, 28)
        allergies.TabIndex = 47
        allergies.Text = ""
        ' 
        ' ante5
        ' 
        ante5.BackColor = SystemColors.Window
        ante5.Cursor = Cursors.IBeam
        ante5.Dock = DockStyle.Fill
        ante5.Font = New Font("Microsoft Sans Serif", 9.75F)
        ante5.ForeColor = SystemColors.WindowText
        ante5.Location = New Point(1, 353)
        ante5.Margin = New Padding(1, 0, 0, 0)
        ante5.MaxLength = 0
        ante5.Name = "ante5"
        ante5.RightToLeft = RightToLeft.No
        ante5.ScrollBars = RichTextBoxScrollBars.Vertical
        ante5.Size = New Size(343, 30)
        ante5.TabIndex = 50
        ante5.Text = ""
        ' 
        ' Combo5
        ' 
        Combo5.BackColor = SystemColors.Window
        Combo5.Dock = DockStyle.Fill
        Combo5.DropDownStyle = ComboBoxStyle.DropDownList
        Combo5.ForeColor = SystemColors.WindowText
        Combo5.Items.AddRange(New Object() {"Fin", "Et", "Ou"})
        Combo5.Location = New Point(332, 0)
        Combo5.Margin = New Padding(0)
        Combo5.Name = "Combo5"
        Combo5.RightToLeft = RightToLeft.No
        Combo5.Size = New Size(15, 21)
        Combo5.TabIndex = 254
        ' 
        ' Combo2
        ' 
        Combo2.BackColor = SystemColors.Window
        Combo2.Dock = DockStyle.Fill
        Combo2.DropDownStyle = ComboBoxStyle.DropDownList
        Combo2.ForeColor = SystemColors.WindowText
        Combo2.Location = New Point(57, 0)
        Combo2.Margin = New Padding(0)
        Combo2.Name = "Combo2"
        Combo2.RightToLeft = RightToLeft.No
        Combo2.Size = New Size(18, 21)
        Combo2.TabIndex = 174
        ' 
        ' critere
        ' 
        critere.AcceptsReturn = True
        critere.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        critere.BackColor = SystemColors.Window
        critere.BorderStyle = BorderStyle.FixedSingle
        critere.ForeColor = SystemColors.WindowText
        critere.Location = New Point(0, 0)
        critere.Margin = New Padding(0)
        critere.MaxLength = listViewCacheSize
        critere.Name = "critere"
        critere.RightToLeft = RightToLeft.No
        critere.Size = New Size(20, 20)
        critere.TabIndex = 172
        ' 
        ' Combo1
        ' 
        Combo1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        Combo1.AutoCompleteSource = AutoCompleteSource.ListItems
        Combo1.BackColor = SystemColors.Window
        Combo1.Dock = DockStyle.Top
        Combo1.DropDownStyle = ComboBoxStyle.DropDownList
        Combo1.DropDownWidth = 150
        Combo1.ForeColor = SystemColors.WindowText
        Combo1.Location = New Point(1, 0)
        Combo1.Margin = New Padding(0)
        Combo1.Name = "Combo1"
        Combo1.RightToLeft = RightToLeft.No
        Combo1.Size = New Size(56, 21)
        Combo1.Sorted = True
        Combo1.TabIndex = 171
        ' 
        ' Combo6
        ' 
        Combo6.BackColor = SystemColors.Window
        Combo6.Dock = DockStyle.Fill
        Combo6.DropDownStyle = ComboBoxStyle.DropDownList
        Combo6.ForeColor = SystemColors.WindowText
        ErrorProvider1.SetIconAlignment(Combo6, ErrorIconAlignment.BottomRight)
        Combo6.IntegralHeight = False
        Combo6.Location = New Point(0, 0)
        Combo6.Margin = New Padding(0)
        Combo6.Name = "Combo6"
        Combo6.RightToLeft = RightToLeft.No
        Combo6.Size = New Size(37, 21)
        Combo6.TabIndex = 274
        ' 
        ' Label_vnomini
        ' 
        Label_vnomini.AutoEllipsis = True
        Label_vnomini.AutoSize = True
        Label_vnomini.BackColor = Color.Transparent
        Label_vnomini.Dock = DockStyle.Fill
        Label_vnomini.ForeColor = Color.FromArgb(CByte(128), CByte(128), CByte(128))
        Label_vnomini.Location = New Point(250, 1)
        Label_vnomini.Margin = New Padding(0)
        Label_vnomini.Name = "Label_vnomini"
        Label_vnomini.RightToLeft = RightToLeft.No
        Label_vnomini.Size = New Size(97, 17)
        Label_vnomini.TabIndex = 285
        Label_vnomini.TextAlign = ContentAlignment.TopRight
        ' 
        ' recherche
        ' 
        recherche.AcceptsReturn = True
        InitializeMiseEnPageRecherche()
        InitializeMiseEnPageIdentite()
        InitializeMiseEnPageAssure()
        InitializeMiseEnPageInfos()
        InitializeMiseEnPageMedtraitDMP()
        InitializeMiseEnPageFenetre()
    end sub
End Class
