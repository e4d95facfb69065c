Partial Class Formparamprop

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.G_Check3 = New System.Windows.Forms.CheckBox()
        Me.G_Check4 = New System.Windows.Forms.CheckBox()
        Me.Combo16 = New System.Windows.Forms.ComboBox()
        Me.G_Check2 = New System.Windows.Forms.CheckBox()
        Me.G_Check1 = New System.Windows.Forms.CheckBox()
        Me.Check_exit = New System.Windows.Forms.CheckBox()
        Me._OptionDIP_1 = New System.Windows.Forms.RadioButton()
        Me._OptionDIP_0 = New System.Windows.Forms.RadioButton()
        Me.TextDelai = New System.Windows.Forms.TextBox()
        Me.Checkdelai = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FrameDelai = New System.Windows.Forms.GroupBox()
        Me.Checklink = New System.Windows.Forms.CheckBox()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text_ident = New System.Windows.Forms.TextBox()
        Me.Text_ville = New System.Windows.Forms.TextBox()
        Me.Text_consultant = New System.Windows.Forms.TextBox()
        Me.Text_nom = New System.Windows.Forms.TextBox()
        Me.Text_prenom = New System.Windows.Forms.TextBox()
        Me.bt_cps = New System.Windows.Forms.Button()
        Me.Text_RPPS = New System.Windows.Forms.TextBox()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.SSCheck_ico = New System.Windows.Forms.CheckBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.E_Check3 = New System.Windows.Forms.CheckBox()
        Me.Combo8 = New System.Windows.Forms.ComboBox()
        Me.Combosize = New System.Windows.Forms.ComboBox()
        Me.E_Check1 = New System.Windows.Forms.CheckBox()
        Me.E_Check2 = New System.Windows.Forms.CheckBox()
        Me.Check_tbsmall = New System.Windows.Forms.CheckBox()
        Me.Check_tbtext = New System.Windows.Forms.CheckBox()
        Me.Check_tbwrap = New System.Windows.Forms.CheckBox()
        Me.Check_present = New System.Windows.Forms.CheckBox()
        Me.Check_combo_nbrdrop = New System.Windows.Forms.CheckBox()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.Check_Perso_Barre = New System.Windows.Forms.CheckBox()
        Me.Check_tbborder = New System.Windows.Forms.CheckBox()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.ComboTaille = New System.Windows.Forms.ComboBox()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.SSPanelMax = New System.Windows.Forms.Panel()
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label_l2 = New System.Windows.Forms.Label()
        Me.Label_l1 = New System.Windows.Forms.Label()
        Me._bttheme_3 = New System.Windows.Forms.Button()
        Me._bttheme_2 = New System.Windows.Forms.Button()
        Me._bttheme_0 = New System.Windows.Forms.Button()
        Me._bttheme_1 = New System.Windows.Forms.Button()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.btparcourir = New System.Windows.Forms.Button()
        Me.List3 = New System.Windows.Forms.ListBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Combo_sens = New System.Windows.Forms.ComboBox()
        Me.Check_degrade = New System.Windows.Forms.CheckBox()
        Me.Label_arrivee = New System.Windows.Forms.Label()
        Me.Label_depart = New System.Windows.Forms.Label()
        Me.SSPanel_degrade = New System.Windows.Forms.Panel()
        Me.Text_Picture_degrade = New System.Windows.Forms.TextBox()
        Me.Label_Picture_degrade = New System.Windows.Forms.TextBox()
        Me.Picture_degrade = New System.Windows.Forms.PictureBox()
        Me.ComboTheme = New System.Windows.Forms.ComboBox()
        Me.Combo_type_image = New System.Windows.Forms.ComboBox()
        Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me._Label12_9 = New System.Windows.Forms.Label()
        Me._Label13_5 = New System.Windows.Forms.Label()
        Me._Label12_8 = New System.Windows.Forms.Label()
        Me._Label13_4 = New System.Windows.Forms.Label()
        Me._Label13_3 = New System.Windows.Forms.Label()
        Me._Label13_2 = New System.Windows.Forms.Label()
        Me._Label13_1 = New System.Windows.Forms.Label()
        Me._Label13_0 = New System.Windows.Forms.Label()
        Me._Label12_7 = New System.Windows.Forms.Label()
        Me._Label12_6 = New System.Windows.Forms.Label()
        Me._Label12_5 = New System.Windows.Forms.Label()
        Me._Label12_4 = New System.Windows.Forms.Label()
        Me._Label12_3 = New System.Windows.Forms.Label()
        Me._Label12_2 = New System.Windows.Forms.Label()
        Me._Label12_1 = New System.Windows.Forms.Label()
        Me._Label12_0 = New System.Windows.Forms.Label()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me._SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me.SSCommand2 = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.Tclose3 = New System.Windows.Forms.TextBox()
        Me.Tvisu3 = New System.Windows.Forms.TextBox()
        Me.Tvisu4 = New System.Windows.Forms.TextBox()
        Me.Tvisu5 = New System.Windows.Forms.TextBox()
        Me.Tvisu6 = New System.Windows.Forms.TextBox()
        Me.Tvisu7 = New System.Windows.Forms.TextBox()
        Me.Tvisu8 = New System.Windows.Forms.TextBox()
        Me.Tvisu9 = New System.Windows.Forms.TextBox()
        Me.Tdirect3 = New System.Windows.Forms.TextBox()
        Me.Tdirect4 = New System.Windows.Forms.TextBox()
        Me.Tdirect5 = New System.Windows.Forms.TextBox()
        Me.Tdirect6 = New System.Windows.Forms.TextBox()
        Me.Tdirect7 = New System.Windows.Forms.TextBox()
        Me.Tdirect8 = New System.Windows.Forms.TextBox()
        Me.Tdirect9 = New System.Windows.Forms.TextBox()
        Me.Tnext2 = New System.Windows.Forms.TextBox()
        Me.Tnext3 = New System.Windows.Forms.TextBox()
        Me.Tnext4 = New System.Windows.Forms.TextBox()
        Me.Tnext5 = New System.Windows.Forms.TextBox()
        Me.Tnext6 = New System.Windows.Forms.TextBox()
        Me.Tnext7 = New System.Windows.Forms.TextBox()
        Me.Tnext8 = New System.Windows.Forms.TextBox()
        Me.Tnext9 = New System.Windows.Forms.TextBox()
        Me.SSPanel_objet = New System.Windows.Forms.Label()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.SSPanel1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button_Color_Barre = New System.Windows.Forms.Button()
        Me.Button_Image_Barre = New System.Windows.Forms.Button()
        Me.ChoixImageBarre = New System.Windows.Forms.RadioButton()
        Me.ChoixCouleurBarre = New System.Windows.Forms.RadioButton()
        Me.Check_Ante_BCB = New System.Windows.Forms.CheckBox()
        Me.Text_Image_Barre = New System.Windows.Forms.TextBox()
        Me._SSCommand1_4 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBold = New System.Windows.Forms.ComboBox()
        Me.CheckBox_SousEcran = New System.Windows.Forms.CheckBox()
        Me.SSCheck8 = New System.Windows.Forms.CheckBox()
        Me.SSCheck7 = New System.Windows.Forms.CheckBox()
        Me.Combo1 = New System.Windows.Forms.Button()
        Me.Combo_l1 = New System.Windows.Forms.Button()
        Me.Combo4 = New System.Windows.Forms.Button()
        Me.Combo3 = New System.Windows.Forms.Button()
        Me.Combo2 = New System.Windows.Forms.Button()
        Me.Combo_l2 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.panel_arrivee = New System.Windows.Forms.Button()
        Me.panel_depart = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.UpDownDelai = New System.Windows.Forms.VScrollBar()
        Me.Tsave0 = New System.Windows.Forms.TextBox()
        Me.Tdirect2 = New System.Windows.Forms.TextBox()
        Me.Tvisu2 = New System.Windows.Forms.TextBox()
        Me.Tclose2 = New System.Windows.Forms.TextBox()
        Me.Tsave2 = New System.Windows.Forms.TextBox()
        Me.Tnext1 = New System.Windows.Forms.TextBox()
        Me.Tdirect1 = New System.Windows.Forms.TextBox()
        Me.Tvisu1 = New System.Windows.Forms.TextBox()
        Me.Tclose1 = New System.Windows.Forms.TextBox()
        Me.Tsave1 = New System.Windows.Forms.TextBox()
        Me.Tnext0 = New System.Windows.Forms.TextBox()
        Me.Tdirect0 = New System.Windows.Forms.TextBox()
        Me.Tvisu0 = New System.Windows.Forms.TextBox()
        Me.Tclose0 = New System.Windows.Forms.TextBox()
        Me.Tsave9 = New System.Windows.Forms.TextBox()
        Me.Tsave8 = New System.Windows.Forms.TextBox()
        Me.Tsave7 = New System.Windows.Forms.TextBox()
        Me.Tsave6 = New System.Windows.Forms.TextBox()
        Me.Tsave5 = New System.Windows.Forms.TextBox()
        Me.Tsave4 = New System.Windows.Forms.TextBox()
        Me.Tsave3 = New System.Windows.Forms.TextBox()
        Me.Tclose9 = New System.Windows.Forms.TextBox()
        Me.Tclose8 = New System.Windows.Forms.TextBox()
        Me.Tclose7 = New System.Windows.Forms.TextBox()
        Me.Tclose6 = New System.Windows.Forms.TextBox()
        Me.Tclose5 = New System.Windows.Forms.TextBox()
        Me.Tclose4 = New System.Windows.Forms.TextBox()
        Me.Check_OpenStart = New System.Windows.Forms.CheckBox()
        Me.TextBox_OpenStart = New System.Windows.Forms.TextBox()
        Me.Label_OpenStart = New System.Windows.Forms.Label()
        Me.ChoixCouleurBarreEActif = New System.Windows.Forms.RadioButton()
        Me.Button_MdP = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Bt_reinitsituation = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Text_situation = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Text_telephone = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Text_specialite = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Text_titre = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Text_cp = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Text_adresse = New System.Windows.Forms.TextBox()
        Me.Check_remplacant = New System.Windows.Forms.CheckBox()
        Me.ComboBox_remplacant = New System.Windows.Forms.ComboBox()
        Me.Label_AM = New System.Windows.Forms.Label()
        Me.Text_AM = New System.Windows.Forms.TextBox()
        Me.CheckBox_mess_annuler = New System.Windows.Forms.CheckBox()
        Me.btInfos = New System.Windows.Forms.Button()
        Me.Check_centredesante = New System.Windows.Forms.CheckBox()
        Me.btRechercheMed = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Text_Categorie = New System.Windows.Forms.TextBox()
        Me._SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
        Me.CheckActiverSegur = New System.Windows.Forms.CheckBox()
        Me.Lbl_6 = New System.Windows.Forms.Label()
        Me.Bt_6 = New System.Windows.Forms.Button()
        Me.Lbl_5 = New System.Windows.Forms.Label()
        Me.Bt_5 = New System.Windows.Forms.Button()
        Me.Lbl_4 = New System.Windows.Forms.Label()
        Me.Bt_4 = New System.Windows.Forms.Button()
        Me.Lbl_3 = New System.Windows.Forms.Label()
        Me.Bt_3 = New System.Windows.Forms.Button()
        Me.Lbl_2 = New System.Windows.Forms.Label()
        Me.Bt_2 = New System.Windows.Forms.Button()
        Me.Lbl_1 = New System.Windows.Forms.Label()
        Me.Bt_1 = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Lbl_7 = New System.Windows.Forms.Label()
        Me.Bt_7 = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Text_mssante = New System.Windows.Forms.TextBox()
        Me.cbSecuriserBase = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Text_IdentStructure = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Text_Savoir_Faire = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Text_Profession = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Text_SecteurActivite = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Text_NomStructure = New System.Windows.Forms.TextBox()
        Me.tbTempoAffichage = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label12 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label13 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.OptionDIP = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.FrameDelai.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.SSPanelMax.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        Me.SSPanel_degrade.SuspendLayout()
        Me._SSTab1_TabPage4.SuspendLayout()
        Me._SSTab1_TabPage5.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me._SSTab1_TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'File1
        '
        Me.File1.Location = New System.Drawing.Point(6, 20)
        Me.File1.Name = "File1"
        Me.File1.Size = New System.Drawing.Size(200, 95)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 17)
        Me.Label7.Text = "Label7"
        '
        'G_Check3
        '
        Me.G_Check3.Location = New System.Drawing.Point(6, 140)
        Me.G_Check3.Name = "G_Check3"
        Me.G_Check3.Size = New System.Drawing.Size(230, 20)
        Me.G_Check3.Text = "G_Check3"
        '
        'G_Check4
        '
        Me.G_Check4.Location = New System.Drawing.Point(6, 164)
        Me.G_Check4.Name = "G_Check4"
        Me.G_Check4.Size = New System.Drawing.Size(230, 20)
        Me.G_Check4.Text = "G_Check4"
        '
        'Combo16
        '
        Me.Combo16.Location = New System.Drawing.Point(6, 188)
        Me.Combo16.Name = "Combo16"
        Me.Combo16.Size = New System.Drawing.Size(170, 21)
        '
        'G_Check2
        '
        Me.G_Check2.Location = New System.Drawing.Point(6, 213)
        Me.G_Check2.Name = "G_Check2"
        Me.G_Check2.Size = New System.Drawing.Size(230, 20)
        Me.G_Check2.Text = "G_Check2"
        '
        'G_Check1
        '
        Me.G_Check1.Location = New System.Drawing.Point(6, 237)
        Me.G_Check1.Name = "G_Check1"
        Me.G_Check1.Size = New System.Drawing.Size(230, 20)
        Me.G_Check1.Text = "G_Check1"
        '
        'Check_exit
        '
        Me.Check_exit.Location = New System.Drawing.Point(6, 261)
        Me.Check_exit.Name = "Check_exit"
        Me.Check_exit.Size = New System.Drawing.Size(230, 20)
        Me.Check_exit.Text = "Check_exit"
        '
        '_OptionDIP_1
        '
        Me._OptionDIP_1.Location = New System.Drawing.Point(6, 285)
        Me._OptionDIP_1.Name = "_OptionDIP_1"
        Me._OptionDIP_1.Size = New System.Drawing.Size(210, 20)
        Me._OptionDIP_1.Text = "OptionDIP_1"
        '
        '_OptionDIP_0
        '
        Me._OptionDIP_0.Location = New System.Drawing.Point(6, 309)
        Me._OptionDIP_0.Name = "_OptionDIP_0"
        Me._OptionDIP_0.Size = New System.Drawing.Size(210, 20)
        Me._OptionDIP_0.Text = "OptionDIP_0"
        '
        'TextDelai
        '
        Me.TextDelai.Location = New System.Drawing.Point(6, 333)
        Me.TextDelai.Name = "TextDelai"
        Me.TextDelai.Size = New System.Drawing.Size(170, 20)
        '
        'Checkdelai
        '
        Me.Checkdelai.Location = New System.Drawing.Point(6, 357)
        Me.Checkdelai.Name = "Checkdelai"
        Me.Checkdelai.Size = New System.Drawing.Size(230, 20)
        Me.Checkdelai.Text = "Checkdelai"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 381)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(170, 17)
        Me.Label18.Text = "Label18"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 402)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 17)
        Me.Label17.Text = "Label17"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(244, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(170, 17)
        Me.Label16.Text = "Label16"
        '
        'FrameDelai
        '
        Me.FrameDelai.Controls.Add(Me.File1)
        Me.FrameDelai.Controls.Add(Me.Label7)
        Me.FrameDelai.Controls.Add(Me.G_Check3)
        Me.FrameDelai.Controls.Add(Me.G_Check4)
        Me.FrameDelai.Controls.Add(Me.Combo16)
        Me.FrameDelai.Controls.Add(Me.G_Check2)
        Me.FrameDelai.Controls.Add(Me.G_Check1)
        Me.FrameDelai.Controls.Add(Me.Check_exit)
        Me.FrameDelai.Controls.Add(Me._OptionDIP_1)
        Me.FrameDelai.Controls.Add(Me._OptionDIP_0)
        Me.FrameDelai.Controls.Add(Me.TextDelai)
        Me.FrameDelai.Controls.Add(Me.Checkdelai)
        Me.FrameDelai.Controls.Add(Me.Label18)
        Me.FrameDelai.Controls.Add(Me.Label17)
        Me.FrameDelai.Controls.Add(Me.Label16)
        Me.FrameDelai.Location = New System.Drawing.Point(8, 8)
        Me.FrameDelai.Name = "FrameDelai"
        Me.FrameDelai.Size = New System.Drawing.Size(422, 429)
        Me.FrameDelai.Text = "FrameDelai"
        '
        'Checklink
        '
        Me.Checklink.Location = New System.Drawing.Point(8, 441)
        Me.Checklink.Name = "Checklink"
        Me.Checklink.Size = New System.Drawing.Size(230, 20)
        Me.Checklink.Text = "Checklink"
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.FrameDelai)
        Me._SSTab1_TabPage0.Controls.Add(Me.Checklink)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(438, 473)
        Me._SSTab1_TabPage0.Text = "SSTab1_TabPage0"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 17)
        Me.Label14.Text = "Label14"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 17)
        Me.Label11.Text = "Label11"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 17)
        Me.Label10.Text = "Label10"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 17)
        Me.Label9.Text = "Label9"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 17)
        Me.Label8.Text = "Label8"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 17)
        Me.Label1.Text = "Label1"
        '
        'Text_ident
        '
        Me.Text_ident.Location = New System.Drawing.Point(8, 134)
        Me.Text_ident.Name = "Text_ident"
        Me.Text_ident.Size = New System.Drawing.Size(170, 20)
        '
        'Text_ville
        '
        Me.Text_ville.Location = New System.Drawing.Point(8, 158)
        Me.Text_ville.Name = "Text_ville"
        Me.Text_ville.Size = New System.Drawing.Size(170, 20)
        '
        'Text_consultant
        '
        Me.Text_consultant.Location = New System.Drawing.Point(8, 182)
        Me.Text_consultant.Name = "Text_consultant"
        Me.Text_consultant.Size = New System.Drawing.Size(170, 20)
        '
        'Text_nom
        '
        Me.Text_nom.Location = New System.Drawing.Point(8, 206)
        Me.Text_nom.Name = "Text_nom"
        Me.Text_nom.Size = New System.Drawing.Size(170, 20)
        '
        'Text_prenom
        '
        Me.Text_prenom.Location = New System.Drawing.Point(8, 230)
        Me.Text_prenom.Name = "Text_prenom"
        Me.Text_prenom.Size = New System.Drawing.Size(170, 20)
        '
        'bt_cps
        '
        Me.bt_cps.Location = New System.Drawing.Point(8, 254)
        Me.bt_cps.Name = "bt_cps"
        Me.bt_cps.Size = New System.Drawing.Size(110, 25)
        Me.bt_cps.Text = "bt_cps"
        '
        'Text_RPPS
        '
        Me.Text_RPPS.Location = New System.Drawing.Point(8, 283)
        Me.Text_RPPS.Name = "Text_RPPS"
        Me.Text_RPPS.Size = New System.Drawing.Size(170, 20)
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.Label14)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label11)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label10)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label9)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label8)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me._SSTab1_TabPage1.Controls.Add(Me.Text_ident)
        Me._SSTab1_TabPage1.Controls.Add(Me.Text_ville)
        Me._SSTab1_TabPage1.Controls.Add(Me.Text_consultant)
        Me._SSTab1_TabPage1.Controls.Add(Me.Text_nom)
        Me._SSTab1_TabPage1.Controls.Add(Me.Text_prenom)
        Me._SSTab1_TabPage1.Controls.Add(Me.bt_cps)
        Me._SSTab1_TabPage1.Controls.Add(Me.Text_RPPS)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(186, 315)
        Me._SSTab1_TabPage1.Text = "SSTab1_TabPage1"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 17)
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 17)
        Me.Label5.Text = "Label5"
        '
        'Image2
        '
        Me.Image2.Location = New System.Drawing.Point(8, 50)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(64, 48)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 102)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(170, 17)
        Me.Label22.Text = "Label22"
        '
        'SSCheck_ico
        '
        Me.SSCheck_ico.Location = New System.Drawing.Point(8, 123)
        Me.SSCheck_ico.Name = "SSCheck_ico"
        Me.SSCheck_ico.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck_ico.Text = "SSCheck_ico"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(8, 147)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(170, 20)
        '
        'E_Check3
        '
        Me.E_Check3.Location = New System.Drawing.Point(8, 171)
        Me.E_Check3.Name = "E_Check3"
        Me.E_Check3.Size = New System.Drawing.Size(230, 20)
        Me.E_Check3.Text = "E_Check3"
        '
        'Combo8
        '
        Me.Combo8.Location = New System.Drawing.Point(8, 195)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(170, 21)
        '
        'Combosize
        '
        Me.Combosize.Location = New System.Drawing.Point(8, 220)
        Me.Combosize.Name = "Combosize"
        Me.Combosize.Size = New System.Drawing.Size(170, 21)
        '
        'E_Check1
        '
        Me.E_Check1.Location = New System.Drawing.Point(8, 245)
        Me.E_Check1.Name = "E_Check1"
        Me.E_Check1.Size = New System.Drawing.Size(230, 20)
        Me.E_Check1.Text = "E_Check1"
        '
        'E_Check2
        '
        Me.E_Check2.Location = New System.Drawing.Point(8, 269)
        Me.E_Check2.Name = "E_Check2"
        Me.E_Check2.Size = New System.Drawing.Size(230, 20)
        Me.E_Check2.Text = "E_Check2"
        '
        'Check_tbsmall
        '
        Me.Check_tbsmall.Location = New System.Drawing.Point(8, 293)
        Me.Check_tbsmall.Name = "Check_tbsmall"
        Me.Check_tbsmall.Size = New System.Drawing.Size(230, 20)
        Me.Check_tbsmall.Text = "Check_tbsmall"
        '
        'Check_tbtext
        '
        Me.Check_tbtext.Location = New System.Drawing.Point(8, 317)
        Me.Check_tbtext.Name = "Check_tbtext"
        Me.Check_tbtext.Size = New System.Drawing.Size(230, 20)
        Me.Check_tbtext.Text = "Check_tbtext"
        '
        'Check_tbwrap
        '
        Me.Check_tbwrap.Location = New System.Drawing.Point(8, 341)
        Me.Check_tbwrap.Name = "Check_tbwrap"
        Me.Check_tbwrap.Size = New System.Drawing.Size(230, 20)
        Me.Check_tbwrap.Text = "Check_tbwrap"
        '
        'Check_present
        '
        Me.Check_present.Location = New System.Drawing.Point(8, 365)
        Me.Check_present.Name = "Check_present"
        Me.Check_present.Size = New System.Drawing.Size(230, 20)
        Me.Check_present.Text = "Check_present"
        '
        'Check_combo_nbrdrop
        '
        Me.Check_combo_nbrdrop.Location = New System.Drawing.Point(8, 389)
        Me.Check_combo_nbrdrop.Name = "Check_combo_nbrdrop"
        Me.Check_combo_nbrdrop.Size = New System.Drawing.Size(230, 20)
        Me.Check_combo_nbrdrop.Text = "Check_combo_nbrdrop"
        '
        'Combo6
        '
        Me.Combo6.Location = New System.Drawing.Point(8, 413)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(170, 21)
        '
        'Check_Perso_Barre
        '
        Me.Check_Perso_Barre.Location = New System.Drawing.Point(8, 438)
        Me.Check_Perso_Barre.Name = "Check_Perso_Barre"
        Me.Check_Perso_Barre.Size = New System.Drawing.Size(230, 20)
        Me.Check_Perso_Barre.Text = "Check_Perso_Barre"
        '
        'Check_tbborder
        '
        Me.Check_tbborder.Location = New System.Drawing.Point(246, 8)
        Me.Check_tbborder.Name = "Check_tbborder"
        Me.Check_tbborder.Size = New System.Drawing.Size(230, 20)
        Me.Check_tbborder.Text = "Check_tbborder"
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.Label6)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label5)
        Me._SSTab1_TabPage2.Controls.Add(Me.Image2)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label22)
        Me._SSTab1_TabPage2.Controls.Add(Me.SSCheck_ico)
        Me._SSTab1_TabPage2.Controls.Add(Me.Text1)
        Me._SSTab1_TabPage2.Controls.Add(Me.E_Check3)
        Me._SSTab1_TabPage2.Controls.Add(Me.Combo8)
        Me._SSTab1_TabPage2.Controls.Add(Me.Combosize)
        Me._SSTab1_TabPage2.Controls.Add(Me.E_Check1)
        Me._SSTab1_TabPage2.Controls.Add(Me.E_Check2)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_tbsmall)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_tbtext)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_tbwrap)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_present)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_combo_nbrdrop)
        Me._SSTab1_TabPage2.Controls.Add(Me.Combo6)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_Perso_Barre)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_tbborder)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(484, 470)
        Me._SSTab1_TabPage2.Text = "SSTab1_TabPage2"
        '
        'ComboTaille
        '
        Me.ComboTaille.Location = New System.Drawing.Point(6, 4)
        Me.ComboTaille.Name = "ComboTaille"
        Me.ComboTaille.Size = New System.Drawing.Size(170, 21)
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(6, 29)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(210, 20)
        Me.Option2.Text = "Option2"
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(6, 53)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(210, 20)
        Me.Option1.Text = "Option1"
        '
        'SSPanelMax
        '
        Me.SSPanelMax.Controls.Add(Me.ComboTaille)
        Me.SSPanelMax.Controls.Add(Me.Option2)
        Me.SSPanelMax.Controls.Add(Me.Option1)
        Me.SSPanelMax.Location = New System.Drawing.Point(8, 8)
        Me.SSPanelMax.Name = "SSPanelMax"
        Me.SSPanelMax.Size = New System.Drawing.Size(224, 83)
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.Controls.Add(Me.SSPanelMax)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(240, 103)
        Me._SSTab1_TabPage3.Text = "SSTab1_TabPage3"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 17)
        Me.Label4.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 17)
        Me.Label3.Text = "Label3"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 46)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(170, 17)
        Me.Label19.Text = "Label19"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 67)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(170, 17)
        Me.Label20.Text = "Label20"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 88)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(170, 17)
        Me.Label21.Text = "Label21"
        '
        'Label_l2
        '
        Me.Label_l2.Location = New System.Drawing.Point(6, 109)
        Me.Label_l2.Name = "Label_l2"
        Me.Label_l2.Size = New System.Drawing.Size(170, 17)
        Me.Label_l2.Text = "Label_l2"
        '
        'Label_l1
        '
        Me.Label_l1.Location = New System.Drawing.Point(6, 130)
        Me.Label_l1.Name = "Label_l1"
        Me.Label_l1.Size = New System.Drawing.Size(170, 17)
        Me.Label_l1.Text = "Label_l1"
        '
        '_bttheme_3
        '
        Me._bttheme_3.Location = New System.Drawing.Point(260, 221)
        Me._bttheme_3.Name = "_bttheme_3"
        Me._bttheme_3.Size = New System.Drawing.Size(110, 25)
        Me._bttheme_3.Text = "bttheme_3"
        '
        '_bttheme_2
        '
        Me._bttheme_2.Location = New System.Drawing.Point(260, 192)
        Me._bttheme_2.Name = "_bttheme_2"
        Me._bttheme_2.Size = New System.Drawing.Size(110, 25)
        Me._bttheme_2.Text = "bttheme_2"
        '
        '_bttheme_0
        '
        Me._bttheme_0.Location = New System.Drawing.Point(260, 134)
        Me._bttheme_0.Name = "_bttheme_0"
        Me._bttheme_0.Size = New System.Drawing.Size(110, 25)
        Me._bttheme_0.Text = "bttheme_0"
        '
        '_bttheme_1
        '
        Me._bttheme_1.Location = New System.Drawing.Point(260, 163)
        Me._bttheme_1.Name = "_bttheme_1"
        Me._bttheme_1.Size = New System.Drawing.Size(110, 25)
        Me._bttheme_1.Text = "bttheme_1"
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(6, 151)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(230, 20)
        Me.Check1.Text = "Check1"
        '
        'btparcourir
        '
        Me.btparcourir.Location = New System.Drawing.Point(6, 175)
        Me.btparcourir.Name = "btparcourir"
        Me.btparcourir.Size = New System.Drawing.Size(110, 25)
        Me.btparcourir.Text = "btparcourir"
        '
        'List3
        '
        Me.List3.Location = New System.Drawing.Point(6, 204)
        Me.List3.Name = "List3"
        Me.List3.Size = New System.Drawing.Size(200, 95)
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(6, 303)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(230, 20)
        Me.Check2.Text = "Check2"
        '
        'Combo_sens
        '
        Me.Combo_sens.Location = New System.Drawing.Point(6, 327)
        Me.Combo_sens.Name = "Combo_sens"
        Me.Combo_sens.Size = New System.Drawing.Size(170, 21)
        '
        'Check_degrade
        '
        Me.Check_degrade.Location = New System.Drawing.Point(6, 352)
        Me.Check_degrade.Name = "Check_degrade"
        Me.Check_degrade.Size = New System.Drawing.Size(230, 20)
        Me.Check_degrade.Text = "Check_degrade"
        '
        'Label_arrivee
        '
        Me.Label_arrivee.Location = New System.Drawing.Point(6, 376)
        Me.Label_arrivee.Name = "Label_arrivee"
        Me.Label_arrivee.Size = New System.Drawing.Size(170, 17)
        Me.Label_arrivee.Text = "Label_arrivee"
        '
        'Label_depart
        '
        Me.Label_depart.Location = New System.Drawing.Point(6, 397)
        Me.Label_depart.Name = "Label_depart"
        Me.Label_depart.Size = New System.Drawing.Size(170, 17)
        Me.Label_depart.Text = "Label_depart"
        '
        'SSPanel_degrade
        '
        Me.SSPanel_degrade.Controls.Add(Me.Label4)
        Me.SSPanel_degrade.Controls.Add(Me.Label3)
        Me.SSPanel_degrade.Controls.Add(Me.Label19)
        Me.SSPanel_degrade.Controls.Add(Me.Label20)
        Me.SSPanel_degrade.Controls.Add(Me.Label21)
        Me.SSPanel_degrade.Controls.Add(Me.Label_l2)
        Me.SSPanel_degrade.Controls.Add(Me.Label_l1)
        Me.SSPanel_degrade.Controls.Add(Me.Check1)
        Me.SSPanel_degrade.Controls.Add(Me.btparcourir)
        Me.SSPanel_degrade.Controls.Add(Me.List3)
        Me.SSPanel_degrade.Controls.Add(Me.Check2)
        Me.SSPanel_degrade.Controls.Add(Me.Combo_sens)
        Me.SSPanel_degrade.Controls.Add(Me.Check_degrade)
        Me.SSPanel_degrade.Controls.Add(Me.Label_arrivee)
        Me.SSPanel_degrade.Controls.Add(Me.Label_depart)
        Me.SSPanel_degrade.Location = New System.Drawing.Point(8, 8)
        Me.SSPanel_degrade.Name = "SSPanel_degrade"
        Me.SSPanel_degrade.Size = New System.Drawing.Size(244, 424)
        '
        'Text_Picture_degrade
        '
        Me.Text_Picture_degrade.Location = New System.Drawing.Point(8, 436)
        Me.Text_Picture_degrade.Name = "Text_Picture_degrade"
        Me.Text_Picture_degrade.Size = New System.Drawing.Size(170, 20)
        '
        'Label_Picture_degrade
        '
        Me.Label_Picture_degrade.Location = New System.Drawing.Point(260, 8)
        Me.Label_Picture_degrade.Name = "Label_Picture_degrade"
        Me.Label_Picture_degrade.Size = New System.Drawing.Size(170, 20)
        '
        'Picture_degrade
        '
        Me.Picture_degrade.Location = New System.Drawing.Point(260, 32)
        Me.Picture_degrade.Name = "Picture_degrade"
        Me.Picture_degrade.Size = New System.Drawing.Size(64, 48)
        '
        'ComboTheme
        '
        Me.ComboTheme.Location = New System.Drawing.Point(260, 84)
        Me.ComboTheme.Name = "ComboTheme"
        Me.ComboTheme.Size = New System.Drawing.Size(170, 21)
        '
        'Combo_type_image
        '
        Me.Combo_type_image.Location = New System.Drawing.Point(260, 109)
        Me.Combo_type_image.Name = "Combo_type_image"
        Me.Combo_type_image.Size = New System.Drawing.Size(170, 21)
        '
        '_SSTab1_TabPage4
        '
        Me._SSTab1_TabPage4.Controls.Add(Me.SSPanel_degrade)
        Me._SSTab1_TabPage4.Controls.Add(Me.Text_Picture_degrade)
        Me._SSTab1_TabPage4.Controls.Add(Me.Label_Picture_degrade)
        Me._SSTab1_TabPage4.Controls.Add(Me.Picture_degrade)
        Me._SSTab1_TabPage4.Controls.Add(Me.ComboTheme)
        Me._SSTab1_TabPage4.Controls.Add(Me.Combo_type_image)
        Me._SSTab1_TabPage4.Controls.Add(Me._bttheme_0)
        Me._SSTab1_TabPage4.Controls.Add(Me._bttheme_1)
        Me._SSTab1_TabPage4.Controls.Add(Me._bttheme_2)
        Me._SSTab1_TabPage4.Controls.Add(Me._bttheme_3)
        Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
        Me._SSTab1_TabPage4.Size = New System.Drawing.Size(438, 468)
        Me._SSTab1_TabPage4.Text = "SSTab1_TabPage4"
        '
        '_Label12_9
        '
        Me._Label12_9.Location = New System.Drawing.Point(8, 8)
        Me._Label12_9.Name = "_Label12_9"
        Me._Label12_9.Size = New System.Drawing.Size(170, 17)
        Me._Label12_9.Text = "Label12_9"
        '
        '_Label13_5
        '
        Me._Label13_5.Location = New System.Drawing.Point(8, 29)
        Me._Label13_5.Name = "_Label13_5"
        Me._Label13_5.Size = New System.Drawing.Size(170, 17)
        Me._Label13_5.Text = "Label13_5"
        '
        '_Label12_8
        '
        Me._Label12_8.Location = New System.Drawing.Point(8, 50)
        Me._Label12_8.Name = "_Label12_8"
        Me._Label12_8.Size = New System.Drawing.Size(170, 17)
        Me._Label12_8.Text = "Label12_8"
        '
        '_Label13_4
        '
        Me._Label13_4.Location = New System.Drawing.Point(8, 71)
        Me._Label13_4.Name = "_Label13_4"
        Me._Label13_4.Size = New System.Drawing.Size(170, 17)
        Me._Label13_4.Text = "Label13_4"
        '
        '_Label13_3
        '
        Me._Label13_3.Location = New System.Drawing.Point(8, 92)
        Me._Label13_3.Name = "_Label13_3"
        Me._Label13_3.Size = New System.Drawing.Size(170, 17)
        Me._Label13_3.Text = "Label13_3"
        '
        '_Label13_2
        '
        Me._Label13_2.Location = New System.Drawing.Point(8, 113)
        Me._Label13_2.Name = "_Label13_2"
        Me._Label13_2.Size = New System.Drawing.Size(170, 17)
        Me._Label13_2.Text = "Label13_2"
        '
        '_Label13_1
        '
        Me._Label13_1.Location = New System.Drawing.Point(8, 134)
        Me._Label13_1.Name = "_Label13_1"
        Me._Label13_1.Size = New System.Drawing.Size(170, 17)
        Me._Label13_1.Text = "Label13_1"
        '
        '_Label13_0
        '
        Me._Label13_0.Location = New System.Drawing.Point(8, 155)
        Me._Label13_0.Name = "_Label13_0"
        Me._Label13_0.Size = New System.Drawing.Size(170, 17)
        Me._Label13_0.Text = "Label13_0"
        '
        '_Label12_7
        '
        Me._Label12_7.Location = New System.Drawing.Point(8, 176)
        Me._Label12_7.Name = "_Label12_7"
        Me._Label12_7.Size = New System.Drawing.Size(170, 17)
        Me._Label12_7.Text = "Label12_7"
        '
        '_Label12_6
        '
        Me._Label12_6.Location = New System.Drawing.Point(8, 197)
        Me._Label12_6.Name = "_Label12_6"
        Me._Label12_6.Size = New System.Drawing.Size(170, 17)
        Me._Label12_6.Text = "Label12_6"
        '
        '_Label12_5
        '
        Me._Label12_5.Location = New System.Drawing.Point(8, 218)
        Me._Label12_5.Name = "_Label12_5"
        Me._Label12_5.Size = New System.Drawing.Size(170, 17)
        Me._Label12_5.Text = "Label12_5"
        '
        '_Label12_4
        '
        Me._Label12_4.Location = New System.Drawing.Point(8, 239)
        Me._Label12_4.Name = "_Label12_4"
        Me._Label12_4.Size = New System.Drawing.Size(170, 17)
        Me._Label12_4.Text = "Label12_4"
        '
        '_Label12_3
        '
        Me._Label12_3.Location = New System.Drawing.Point(8, 260)
        Me._Label12_3.Name = "_Label12_3"
        Me._Label12_3.Size = New System.Drawing.Size(170, 17)
        Me._Label12_3.Text = "Label12_3"
        '
        '_Label12_2
        '
        Me._Label12_2.Location = New System.Drawing.Point(8, 281)
        Me._Label12_2.Name = "_Label12_2"
        Me._Label12_2.Size = New System.Drawing.Size(170, 17)
        Me._Label12_2.Text = "Label12_2"
        '
        '_Label12_1
        '
        Me._Label12_1.Location = New System.Drawing.Point(8, 302)
        Me._Label12_1.Name = "_Label12_1"
        Me._Label12_1.Size = New System.Drawing.Size(170, 17)
        Me._Label12_1.Text = "Label12_1"
        '
        '_Label12_0
        '
        Me._Label12_0.Location = New System.Drawing.Point(8, 323)
        Me._Label12_0.Name = "_Label12_0"
        Me._Label12_0.Size = New System.Drawing.Size(170, 17)
        Me._Label12_0.Text = "Label12_0"
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(8, 344)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(200, 95)
        '
        '_SSTab1_TabPage5
        '
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_9)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_5)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_8)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_4)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_3)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_2)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_1)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_0)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_7)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_6)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_5)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_4)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_3)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_2)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_1)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_0)
        Me._SSTab1_TabPage5.Controls.Add(Me.List1)
        Me._SSTab1_TabPage5.Name = "_SSTab1_TabPage5"
        Me._SSTab1_TabPage5.Size = New System.Drawing.Size(216, 451)
        Me._SSTab1_TabPage5.Text = "SSTab1_TabPage5"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage6)
        Me.SSTab1.Location = New System.Drawing.Point(8, 8)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.Size = New System.Drawing.Size(492, 508)
        '
        'SSCommand2
        '
        Me.SSCommand2.Location = New System.Drawing.Point(6, 20)
        Me.SSCommand2.Name = "SSCommand2"
        Me.SSCommand2.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand2.Text = "SSCommand2"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(6, 49)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(110, 25)
        Me.btOK.Text = "btOK"
        '
        'Tclose3
        '
        Me.Tclose3.Location = New System.Drawing.Point(6, 78)
        Me.Tclose3.Name = "Tclose3"
        Me.Tclose3.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu3
        '
        Me.Tvisu3.Location = New System.Drawing.Point(6, 102)
        Me.Tvisu3.Name = "Tvisu3"
        Me.Tvisu3.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu4
        '
        Me.Tvisu4.Location = New System.Drawing.Point(6, 126)
        Me.Tvisu4.Name = "Tvisu4"
        Me.Tvisu4.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu5
        '
        Me.Tvisu5.Location = New System.Drawing.Point(6, 150)
        Me.Tvisu5.Name = "Tvisu5"
        Me.Tvisu5.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu6
        '
        Me.Tvisu6.Location = New System.Drawing.Point(6, 174)
        Me.Tvisu6.Name = "Tvisu6"
        Me.Tvisu6.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu7
        '
        Me.Tvisu7.Location = New System.Drawing.Point(6, 198)
        Me.Tvisu7.Name = "Tvisu7"
        Me.Tvisu7.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu8
        '
        Me.Tvisu8.Location = New System.Drawing.Point(6, 222)
        Me.Tvisu8.Name = "Tvisu8"
        Me.Tvisu8.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu9
        '
        Me.Tvisu9.Location = New System.Drawing.Point(6, 246)
        Me.Tvisu9.Name = "Tvisu9"
        Me.Tvisu9.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect3
        '
        Me.Tdirect3.Location = New System.Drawing.Point(6, 270)
        Me.Tdirect3.Name = "Tdirect3"
        Me.Tdirect3.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect4
        '
        Me.Tdirect4.Location = New System.Drawing.Point(6, 294)
        Me.Tdirect4.Name = "Tdirect4"
        Me.Tdirect4.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect5
        '
        Me.Tdirect5.Location = New System.Drawing.Point(6, 318)
        Me.Tdirect5.Name = "Tdirect5"
        Me.Tdirect5.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect6
        '
        Me.Tdirect6.Location = New System.Drawing.Point(6, 342)
        Me.Tdirect6.Name = "Tdirect6"
        Me.Tdirect6.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect7
        '
        Me.Tdirect7.Location = New System.Drawing.Point(6, 366)
        Me.Tdirect7.Name = "Tdirect7"
        Me.Tdirect7.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect8
        '
        Me.Tdirect8.Location = New System.Drawing.Point(6, 390)
        Me.Tdirect8.Name = "Tdirect8"
        Me.Tdirect8.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect9
        '
        Me.Tdirect9.Location = New System.Drawing.Point(184, 20)
        Me.Tdirect9.Name = "Tdirect9"
        Me.Tdirect9.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext2
        '
        Me.Tnext2.Location = New System.Drawing.Point(184, 44)
        Me.Tnext2.Name = "Tnext2"
        Me.Tnext2.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext3
        '
        Me.Tnext3.Location = New System.Drawing.Point(184, 68)
        Me.Tnext3.Name = "Tnext3"
        Me.Tnext3.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext4
        '
        Me.Tnext4.Location = New System.Drawing.Point(184, 92)
        Me.Tnext4.Name = "Tnext4"
        Me.Tnext4.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext5
        '
        Me.Tnext5.Location = New System.Drawing.Point(184, 116)
        Me.Tnext5.Name = "Tnext5"
        Me.Tnext5.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext6
        '
        Me.Tnext6.Location = New System.Drawing.Point(184, 140)
        Me.Tnext6.Name = "Tnext6"
        Me.Tnext6.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext7
        '
        Me.Tnext7.Location = New System.Drawing.Point(184, 164)
        Me.Tnext7.Name = "Tnext7"
        Me.Tnext7.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext8
        '
        Me.Tnext8.Location = New System.Drawing.Point(184, 188)
        Me.Tnext8.Name = "Tnext8"
        Me.Tnext8.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext9
        '
        Me.Tnext9.Location = New System.Drawing.Point(184, 212)
        Me.Tnext9.Name = "Tnext9"
        Me.Tnext9.Size = New System.Drawing.Size(170, 20)
        '
        'SSPanel_objet
        '
        Me.SSPanel_objet.Location = New System.Drawing.Point(184, 236)
        Me.SSPanel_objet.Name = "SSPanel_objet"
        Me.SSPanel_objet.Size = New System.Drawing.Size(170, 17)
        Me.SSPanel_objet.Text = "SSPanel_objet"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(184, 257)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 80)
        '
        'SSPanel1
        '
        Me.SSPanel1.Location = New System.Drawing.Point(184, 341)
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Size = New System.Drawing.Size(170, 17)
        Me.SSPanel1.Text = "Le thème standard ne peut pas être modifié : créez un nouveau thème pour garder cette apparence."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(184, 362)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 17)
        Me.Label2.Text = "Label2"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(184, 383)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 25)
        Me.Button1.Text = "Button1"
        '
        'Button_Color_Barre
        '
        Me.Button_Color_Barre.Location = New System.Drawing.Point(362, 20)
        Me.Button_Color_Barre.Name = "Button_Color_Barre"
        Me.Button_Color_Barre.Size = New System.Drawing.Size(110, 25)
        Me.Button_Color_Barre.Text = "Button_Color_Barre"
        '
        'Button_Image_Barre
        '
        Me.Button_Image_Barre.Location = New System.Drawing.Point(362, 49)
        Me.Button_Image_Barre.Name = "Button_Image_Barre"
        Me.Button_Image_Barre.Size = New System.Drawing.Size(110, 25)
        Me.Button_Image_Barre.Text = "Button_Image_Barre"
        '
        'ChoixImageBarre
        '
        Me.ChoixImageBarre.Location = New System.Drawing.Point(362, 78)
        Me.ChoixImageBarre.Name = "ChoixImageBarre"
        Me.ChoixImageBarre.Size = New System.Drawing.Size(210, 20)
        Me.ChoixImageBarre.Text = "ChoixImageBarre"
        '
        'ChoixCouleurBarre
        '
        Me.ChoixCouleurBarre.Location = New System.Drawing.Point(362, 102)
        Me.ChoixCouleurBarre.Name = "ChoixCouleurBarre"
        Me.ChoixCouleurBarre.Size = New System.Drawing.Size(210, 20)
        Me.ChoixCouleurBarre.Text = "ChoixCouleurBarre"
        '
        'Check_Ante_BCB
        '
        Me.Check_Ante_BCB.Location = New System.Drawing.Point(362, 126)
        Me.Check_Ante_BCB.Name = "Check_Ante_BCB"
        Me.Check_Ante_BCB.Size = New System.Drawing.Size(230, 20)
        Me.Check_Ante_BCB.Text = "Check_Ante_BCB"
        '
        'Text_Image_Barre
        '
        Me.Text_Image_Barre.Location = New System.Drawing.Point(362, 150)
        Me.Text_Image_Barre.Name = "Text_Image_Barre"
        Me.Text_Image_Barre.Size = New System.Drawing.Size(170, 20)
        '
        '_SSCommand1_4
        '
        Me._SSCommand1_4.Location = New System.Drawing.Point(362, 174)
        Me._SSCommand1_4.Name = "_SSCommand1_4"
        Me._SSCommand1_4.Size = New System.Drawing.Size(110, 25)
        Me._SSCommand1_4.Text = "SSCommand1_4"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SSCommand2)
        Me.GroupBox1.Controls.Add(Me.btOK)
        Me.GroupBox1.Controls.Add(Me.Tclose3)
        Me.GroupBox1.Controls.Add(Me.Tvisu3)
        Me.GroupBox1.Controls.Add(Me.Tvisu4)
        Me.GroupBox1.Controls.Add(Me.Tvisu5)
        Me.GroupBox1.Controls.Add(Me.Tvisu6)
        Me.GroupBox1.Controls.Add(Me.Tvisu7)
        Me.GroupBox1.Controls.Add(Me.Tvisu8)
        Me.GroupBox1.Controls.Add(Me.Tvisu9)
        Me.GroupBox1.Controls.Add(Me.Tdirect3)
        Me.GroupBox1.Controls.Add(Me.Tdirect4)
        Me.GroupBox1.Controls.Add(Me.Tdirect5)
        Me.GroupBox1.Controls.Add(Me.Tdirect6)
        Me.GroupBox1.Controls.Add(Me.Tdirect7)
        Me.GroupBox1.Controls.Add(Me.Tdirect8)
        Me.GroupBox1.Controls.Add(Me.Tdirect9)
        Me.GroupBox1.Controls.Add(Me.Tnext2)
        Me.GroupBox1.Controls.Add(Me.Tnext3)
        Me.GroupBox1.Controls.Add(Me.Tnext4)
        Me.GroupBox1.Controls.Add(Me.Tnext5)
        Me.GroupBox1.Controls.Add(Me.Tnext6)
        Me.GroupBox1.Controls.Add(Me.Tnext7)
        Me.GroupBox1.Controls.Add(Me.Tnext8)
        Me.GroupBox1.Controls.Add(Me.Tnext9)
        Me.GroupBox1.Controls.Add(Me.SSPanel_objet)
        Me.GroupBox1.Controls.Add(Me.VScrollBar1)
        Me.GroupBox1.Controls.Add(Me.SSPanel1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button_Color_Barre)
        Me.GroupBox1.Controls.Add(Me.Button_Image_Barre)
        Me.GroupBox1.Controls.Add(Me.ChoixImageBarre)
        Me.GroupBox1.Controls.Add(Me.ChoixCouleurBarre)
        Me.GroupBox1.Controls.Add(Me.Check_Ante_BCB)
        Me.GroupBox1.Controls.Add(Me.Text_Image_Barre)
        Me.GroupBox1.Controls.Add(Me._SSCommand1_4)
        Me.GroupBox1.Location = New System.Drawing.Point(508, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 420)
        Me.GroupBox1.Text = "GroupBox1"
        '
        'ComboBold
        '
        Me.ComboBold.Location = New System.Drawing.Point(6, 4)
        Me.ComboBold.Name = "ComboBold"
        Me.ComboBold.Size = New System.Drawing.Size(170, 21)
        '
        'CheckBox_SousEcran
        '
        Me.CheckBox_SousEcran.Location = New System.Drawing.Point(6, 29)
        Me.CheckBox_SousEcran.Name = "CheckBox_SousEcran"
        Me.CheckBox_SousEcran.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox_SousEcran.Text = "CheckBox_SousEcran"
        '
        'SSCheck8
        '
        Me.SSCheck8.Location = New System.Drawing.Point(6, 53)
        Me.SSCheck8.Name = "SSCheck8"
        Me.SSCheck8.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck8.Text = "SSCheck8"
        '
        'SSCheck7
        '
        Me.SSCheck7.Location = New System.Drawing.Point(6, 77)
        Me.SSCheck7.Name = "SSCheck7"
        Me.SSCheck7.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck7.Text = "SSCheck7"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(6, 101)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(110, 25)
        Me.Combo1.Text = "Combo1"
        '
        'Combo_l1
        '
        Me.Combo_l1.Location = New System.Drawing.Point(6, 130)
        Me.Combo_l1.Name = "Combo_l1"
        Me.Combo_l1.Size = New System.Drawing.Size(110, 25)
        Me.Combo_l1.Text = "Combo_l1"
        '
        'Combo4
        '
        Me.Combo4.Location = New System.Drawing.Point(6, 159)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(110, 25)
        Me.Combo4.Text = "Combo4"
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(6, 188)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(110, 25)
        Me.Combo3.Text = "Combo3"
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(6, 217)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(110, 25)
        Me.Combo2.Text = "Combo2"
        '
        'Combo_l2
        '
        Me.Combo_l2.Location = New System.Drawing.Point(6, 246)
        Me.Combo_l2.Name = "Combo_l2"
        Me.Combo_l2.Size = New System.Drawing.Size(110, 25)
        Me.Combo_l2.Text = "Combo_l2"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 275)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(170, 17)
        Me.Label15.Text = "Label15"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComboBold)
        Me.Panel1.Controls.Add(Me.CheckBox_SousEcran)
        Me.Panel1.Controls.Add(Me.SSCheck8)
        Me.Panel1.Controls.Add(Me.SSCheck7)
        Me.Panel1.Controls.Add(Me.Combo1)
        Me.Panel1.Controls.Add(Me.Combo_l1)
        Me.Panel1.Controls.Add(Me.Combo4)
        Me.Panel1.Controls.Add(Me.Combo3)
        Me.Panel1.Controls.Add(Me.Combo2)
        Me.Panel1.Controls.Add(Me.Combo_l2)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Location = New System.Drawing.Point(1116, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(244, 302)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(6, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(170, 17)
        Me.Label23.Text = "Label23"
        '
        'panel_arrivee
        '
        Me.panel_arrivee.Location = New System.Drawing.Point(6, 25)
        Me.panel_arrivee.Name = "panel_arrivee"
        Me.panel_arrivee.Size = New System.Drawing.Size(110, 25)
        Me.panel_arrivee.Text = "panel_arrivee"
        '
        'panel_depart
        '
        Me.panel_depart.Location = New System.Drawing.Point(6, 54)
        Me.panel_depart.Name = "panel_depart"
        Me.panel_depart.Size = New System.Drawing.Size(110, 25)
        Me.panel_depart.Text = "panel_depart"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.Label23)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_arrivee)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_depart)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1116, 314)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(184, 89)
        '
        'UpDownDelai
        '
        Me.UpDownDelai.Location = New System.Drawing.Point(1116, 407)
        Me.UpDownDelai.Name = "UpDownDelai"
        Me.UpDownDelai.Size = New System.Drawing.Size(17, 80)
        '
        'Tsave0
        '
        Me.Tsave0.Location = New System.Drawing.Point(1116, 491)
        Me.Tsave0.Name = "Tsave0"
        Me.Tsave0.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect2
        '
        Me.Tdirect2.Location = New System.Drawing.Point(1368, 8)
        Me.Tdirect2.Name = "Tdirect2"
        Me.Tdirect2.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu2
        '
        Me.Tvisu2.Location = New System.Drawing.Point(1368, 32)
        Me.Tvisu2.Name = "Tvisu2"
        Me.Tvisu2.Size = New System.Drawing.Size(170, 20)
        '
        'Tclose2
        '
        Me.Tclose2.Location = New System.Drawing.Point(1368, 56)
        Me.Tclose2.Name = "Tclose2"
        Me.Tclose2.Size = New System.Drawing.Size(170, 20)
        '
        'Tsave2
        '
        Me.Tsave2.Location = New System.Drawing.Point(1368, 80)
        Me.Tsave2.Name = "Tsave2"
        Me.Tsave2.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext1
        '
        Me.Tnext1.Location = New System.Drawing.Point(1368, 104)
        Me.Tnext1.Name = "Tnext1"
        Me.Tnext1.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect1
        '
        Me.Tdirect1.Location = New System.Drawing.Point(1368, 128)
        Me.Tdirect1.Name = "Tdirect1"
        Me.Tdirect1.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu1
        '
        Me.Tvisu1.Location = New System.Drawing.Point(1368, 152)
        Me.Tvisu1.Name = "Tvisu1"
        Me.Tvisu1.Size = New System.Drawing.Size(170, 20)
        '
        'Tclose1
        '
        Me.Tclose1.Location = New System.Drawing.Point(1368, 176)
        Me.Tclose1.Name = "Tclose1"
        Me.Tclose1.Size = New System.Drawing.Size(170, 20)
        '
        'Tsave1
        '
        Me.Tsave1.Location = New System.Drawing.Point(1368, 200)
        Me.Tsave1.Name = "Tsave1"
        Me.Tsave1.Size = New System.Drawing.Size(170, 20)
        '
        'Tnext0
        '
        Me.Tnext0.Location = New System.Drawing.Point(1368, 224)
        Me.Tnext0.Name = "Tnext0"
        Me.Tnext0.Size = New System.Drawing.Size(170, 20)
        '
        'Tdirect0
        '
        Me.Tdirect0.Location = New System.Drawing.Point(1368, 248)
        Me.Tdirect0.Name = "Tdirect0"
        Me.Tdirect0.Size = New System.Drawing.Size(170, 20)
        '
        'Tvisu0
        '
        Me.Tvisu0.Location = New System.Drawing.Point(1368, 272)
        Me.Tvisu0.Name = "Tvisu0"
        Me.Tvisu0.Size = New System.Drawing.Size(170, 20)
        '
        'Tclose0
        '
        Me.Tclose0.Location = New System.Drawing.Point(1368, 296)
        Me.Tclose0.Name = "Tclose0"
        Me.Tclose0.Size = New System.Drawing.Size(170, 20)
        '
        'Tsave9
        '
        Me.Tsave9.Location = New System.Drawing.Point(1368, 320)
        Me.Tsave9.Name = "Tsave9"
        Me.Tsave9.Size = New System.Drawing.Size(170, 20)
        '
        'Tsave8
        '
        Me.Tsave8.Location = New System.Drawing.Point(1368, 344)
        Me.Tsave8.Name = "Tsave8"
        Me.Tsave8.Size = New System.Drawing.Size(170, 20)
        '
        'Tsave7
        '
        Me.Tsave7.Location = New System.Drawing.Point(1368, 368)
        Me.Tsave7.Name = "Tsave7"
        Me.Tsave7.Size = New System.Drawing.Size(170, 20)
        '
        'Tsave6
        '
        Me.Tsave6.Location = New System.Drawing.Point(1368, 392)
        Me.Tsave6.Name = "Tsave6"
        Me.Tsave6.Size = New System.Drawing.Size(170, 20)
        '
        'Tsave5
        '
        Me.Tsave5.Location = New System.Drawing.Point(1368, 416)
        Me.Tsave5.Name = "Tsave5"
        Me.Tsave5.Size = New System.Drawing.Size(170, 20)
        '
        'Tsave4
        '
        Me.Tsave4.Location = New System.Drawing.Point(1368, 440)
        Me.Tsave4.Name = "Tsave4"
        Me.Tsave4.Size = New System.Drawing.Size(170, 20)
        '
        'Tsave3
        '
        Me.Tsave3.Location = New System.Drawing.Point(1368, 464)
        Me.Tsave3.Name = "Tsave3"
        Me.Tsave3.Size = New System.Drawing.Size(170, 20)
        '
        'Tclose9
        '
        Me.Tclose9.Location = New System.Drawing.Point(1368, 488)
        Me.Tclose9.Name = "Tclose9"
        Me.Tclose9.Size = New System.Drawing.Size(170, 20)
        '
        'Tclose8
        '
        Me.Tclose8.Location = New System.Drawing.Point(1546, 8)
        Me.Tclose8.Name = "Tclose8"
        Me.Tclose8.Size = New System.Drawing.Size(170, 20)
        '
        'Tclose7
        '
        Me.Tclose7.Location = New System.Drawing.Point(1546, 32)
        Me.Tclose7.Name = "Tclose7"
        Me.Tclose7.Size = New System.Drawing.Size(170, 20)
        '
        'Tclose6
        '
        Me.Tclose6.Location = New System.Drawing.Point(1546, 56)
        Me.Tclose6.Name = "Tclose6"
        Me.Tclose6.Size = New System.Drawing.Size(170, 20)
        '
        'Tclose5
        '
        Me.Tclose5.Location = New System.Drawing.Point(1546, 80)
        Me.Tclose5.Name = "Tclose5"
        Me.Tclose5.Size = New System.Drawing.Size(170, 20)
        '
        'Tclose4
        '
        Me.Tclose4.Location = New System.Drawing.Point(1546, 104)
        Me.Tclose4.Name = "Tclose4"
        Me.Tclose4.Size = New System.Drawing.Size(170, 20)
        '
        'Check_OpenStart
        '
        Me.Check_OpenStart.Location = New System.Drawing.Point(8, 8)
        Me.Check_OpenStart.Name = "Check_OpenStart"
        Me.Check_OpenStart.Size = New System.Drawing.Size(230, 20)
        Me.Check_OpenStart.Text = "Check_OpenStart"
        '
        'TextBox_OpenStart
        '
        Me.TextBox_OpenStart.Location = New System.Drawing.Point(8, 32)
        Me.TextBox_OpenStart.Name = "TextBox_OpenStart"
        Me.TextBox_OpenStart.Size = New System.Drawing.Size(170, 20)
        '
        'Label_OpenStart
        '
        Me.Label_OpenStart.Location = New System.Drawing.Point(8, 56)
        Me.Label_OpenStart.Name = "Label_OpenStart"
        Me.Label_OpenStart.Size = New System.Drawing.Size(170, 17)
        Me.Label_OpenStart.Text = "Label_OpenStart"
        '
        'ChoixCouleurBarreEActif
        '
        Me.ChoixCouleurBarreEActif.Location = New System.Drawing.Point(8, 77)
        Me.ChoixCouleurBarreEActif.Name = "ChoixCouleurBarreEActif"
        Me.ChoixCouleurBarreEActif.Size = New System.Drawing.Size(210, 20)
        Me.ChoixCouleurBarreEActif.Text = "ChoixCouleurBarreEActif"
        '
        'Button_MdP
        '
        Me.Button_MdP.Location = New System.Drawing.Point(8, 101)
        Me.Button_MdP.Name = "Button_MdP"
        Me.Button_MdP.Size = New System.Drawing.Size(110, 25)
        Me.Button_MdP.Text = "Button_MdP"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 130)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(170, 17)
        Me.Label24.Text = "Label24"
        '
        'Bt_reinitsituation
        '
        Me.Bt_reinitsituation.Location = New System.Drawing.Point(8, 151)
        Me.Bt_reinitsituation.Name = "Bt_reinitsituation"
        Me.Bt_reinitsituation.Size = New System.Drawing.Size(110, 25)
        Me.Bt_reinitsituation.Text = "Bt_reinitsituation"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 180)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(170, 17)
        Me.Label25.Text = "Label25"
        '
        'Text_situation
        '
        Me.Text_situation.Location = New System.Drawing.Point(8, 201)
        Me.Text_situation.Name = "Text_situation"
        Me.Text_situation.Size = New System.Drawing.Size(170, 20)
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 225)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(170, 17)
        Me.Label30.Text = "Label30"
        '
        'Text_telephone
        '
        Me.Text_telephone.Location = New System.Drawing.Point(8, 246)
        Me.Text_telephone.Name = "Text_telephone"
        Me.Text_telephone.Size = New System.Drawing.Size(170, 20)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 270)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(170, 17)
        Me.Label29.Text = "Label29"
        '
        'Text_specialite
        '
        Me.Text_specialite.Location = New System.Drawing.Point(8, 291)
        Me.Text_specialite.Name = "Text_specialite"
        Me.Text_specialite.Size = New System.Drawing.Size(170, 20)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 315)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(170, 17)
        Me.Label28.Text = "Label28"
        '
        'Text_titre
        '
        Me.Text_titre.Location = New System.Drawing.Point(8, 336)
        Me.Text_titre.Name = "Text_titre"
        Me.Text_titre.Size = New System.Drawing.Size(170, 20)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 360)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(170, 17)
        Me.Label27.Text = "Label27"
        '
        'Text_cp
        '
        Me.Text_cp.Location = New System.Drawing.Point(8, 381)
        Me.Text_cp.Name = "Text_cp"
        Me.Text_cp.Size = New System.Drawing.Size(170, 20)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 405)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(170, 17)
        Me.Label26.Text = "Label26"
        '
        'Text_adresse
        '
        Me.Text_adresse.Location = New System.Drawing.Point(8, 426)
        Me.Text_adresse.Name = "Text_adresse"
        Me.Text_adresse.Size = New System.Drawing.Size(170, 20)
        '
        'Check_remplacant
        '
        Me.Check_remplacant.Location = New System.Drawing.Point(8, 450)
        Me.Check_remplacant.Name = "Check_remplacant"
        Me.Check_remplacant.Size = New System.Drawing.Size(230, 20)
        Me.Check_remplacant.Text = "Check_remplacant"
        '
        'ComboBox_remplacant
        '
        Me.ComboBox_remplacant.Location = New System.Drawing.Point(246, 8)
        Me.ComboBox_remplacant.Name = "ComboBox_remplacant"
        Me.ComboBox_remplacant.Size = New System.Drawing.Size(170, 21)
        '
        'Label_AM
        '
        Me.Label_AM.Location = New System.Drawing.Point(246, 33)
        Me.Label_AM.Name = "Label_AM"
        Me.Label_AM.Size = New System.Drawing.Size(170, 17)
        Me.Label_AM.Text = "Label_AM"
        '
        'Text_AM
        '
        Me.Text_AM.Location = New System.Drawing.Point(246, 54)
        Me.Text_AM.Name = "Text_AM"
        Me.Text_AM.Size = New System.Drawing.Size(170, 20)
        '
        'CheckBox_mess_annuler
        '
        Me.CheckBox_mess_annuler.Location = New System.Drawing.Point(246, 78)
        Me.CheckBox_mess_annuler.Name = "CheckBox_mess_annuler"
        Me.CheckBox_mess_annuler.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox_mess_annuler.Text = "CheckBox_mess_annuler"
        '
        'btInfos
        '
        Me.btInfos.Location = New System.Drawing.Point(246, 102)
        Me.btInfos.Name = "btInfos"
        Me.btInfos.Size = New System.Drawing.Size(110, 25)
        Me.btInfos.Text = "btInfos"
        '
        'Check_centredesante
        '
        Me.Check_centredesante.Location = New System.Drawing.Point(246, 131)
        Me.Check_centredesante.Name = "Check_centredesante"
        Me.Check_centredesante.Size = New System.Drawing.Size(230, 20)
        Me.Check_centredesante.Text = "Check_centredesante"
        '
        'btRechercheMed
        '
        Me.btRechercheMed.Location = New System.Drawing.Point(246, 155)
        Me.btRechercheMed.Name = "btRechercheMed"
        Me.btRechercheMed.Size = New System.Drawing.Size(110, 25)
        Me.btRechercheMed.Text = "btRechercheMed"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(246, 184)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(170, 17)
        Me.Label31.Text = "Label31"
        '
        'Text_Categorie
        '
        Me.Text_Categorie.Location = New System.Drawing.Point(246, 205)
        Me.Text_Categorie.Name = "Text_Categorie"
        Me.Text_Categorie.Size = New System.Drawing.Size(170, 20)
        '
        '_SSTab1_TabPage6
        '
        Me._SSTab1_TabPage6.Controls.Add(Me.Check_OpenStart)
        Me._SSTab1_TabPage6.Controls.Add(Me.TextBox_OpenStart)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label_OpenStart)
        Me._SSTab1_TabPage6.Controls.Add(Me.ChoixCouleurBarreEActif)
        Me._SSTab1_TabPage6.Controls.Add(Me.Button_MdP)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label24)
        Me._SSTab1_TabPage6.Controls.Add(Me.Bt_reinitsituation)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label25)
        Me._SSTab1_TabPage6.Controls.Add(Me.Text_situation)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label30)
        Me._SSTab1_TabPage6.Controls.Add(Me.Text_telephone)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label29)
        Me._SSTab1_TabPage6.Controls.Add(Me.Text_specialite)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label28)
        Me._SSTab1_TabPage6.Controls.Add(Me.Text_titre)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label27)
        Me._SSTab1_TabPage6.Controls.Add(Me.Text_cp)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label26)
        Me._SSTab1_TabPage6.Controls.Add(Me.Text_adresse)
        Me._SSTab1_TabPage6.Controls.Add(Me.Check_remplacant)
        Me._SSTab1_TabPage6.Controls.Add(Me.ComboBox_remplacant)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label_AM)
        Me._SSTab1_TabPage6.Controls.Add(Me.Text_AM)
        Me._SSTab1_TabPage6.Controls.Add(Me.CheckBox_mess_annuler)
        Me._SSTab1_TabPage6.Controls.Add(Me.btInfos)
        Me._SSTab1_TabPage6.Controls.Add(Me.Check_centredesante)
        Me._SSTab1_TabPage6.Controls.Add(Me.btRechercheMed)
        Me._SSTab1_TabPage6.Controls.Add(Me.Label31)
        Me._SSTab1_TabPage6.Controls.Add(Me.Text_Categorie)
        Me._SSTab1_TabPage6.Name = "_SSTab1_TabPage6"
        Me._SSTab1_TabPage6.Size = New System.Drawing.Size(484, 482)
        Me._SSTab1_TabPage6.Text = "SSTab1_TabPage6"
        '
        'CheckActiverSegur
        '
        Me.CheckActiverSegur.Location = New System.Drawing.Point(1546, 128)
        Me.CheckActiverSegur.Name = "CheckActiverSegur"
        Me.CheckActiverSegur.Size = New System.Drawing.Size(230, 20)
        Me.CheckActiverSegur.Text = "CheckActiverSegur"
        '
        'Lbl_6
        '
        Me.Lbl_6.Location = New System.Drawing.Point(1546, 152)
        Me.Lbl_6.Name = "Lbl_6"
        Me.Lbl_6.Size = New System.Drawing.Size(170, 17)
        Me.Lbl_6.Text = "Lbl_6"
        '
        'Bt_6
        '
        Me.Bt_6.Location = New System.Drawing.Point(1546, 173)
        Me.Bt_6.Name = "Bt_6"
        Me.Bt_6.Size = New System.Drawing.Size(110, 25)
        Me.Bt_6.Text = "Bt_6"
        '
        'Lbl_5
        '
        Me.Lbl_5.Location = New System.Drawing.Point(1546, 202)
        Me.Lbl_5.Name = "Lbl_5"
        Me.Lbl_5.Size = New System.Drawing.Size(170, 17)
        Me.Lbl_5.Text = "Lbl_5"
        '
        'Bt_5
        '
        Me.Bt_5.Location = New System.Drawing.Point(1546, 223)
        Me.Bt_5.Name = "Bt_5"
        Me.Bt_5.Size = New System.Drawing.Size(110, 25)
        Me.Bt_5.Text = "Bt_5"
        '
        'Lbl_4
        '
        Me.Lbl_4.Location = New System.Drawing.Point(1546, 252)
        Me.Lbl_4.Name = "Lbl_4"
        Me.Lbl_4.Size = New System.Drawing.Size(170, 17)
        Me.Lbl_4.Text = "Lbl_4"
        '
        'Bt_4
        '
        Me.Bt_4.Location = New System.Drawing.Point(1546, 273)
        Me.Bt_4.Name = "Bt_4"
        Me.Bt_4.Size = New System.Drawing.Size(110, 25)
        Me.Bt_4.Text = "Bt_4"
        '
        'Lbl_3
        '
        Me.Lbl_3.Location = New System.Drawing.Point(1546, 302)
        Me.Lbl_3.Name = "Lbl_3"
        Me.Lbl_3.Size = New System.Drawing.Size(170, 17)
        Me.Lbl_3.Text = "Lbl_3"
        '
        'Bt_3
        '
        Me.Bt_3.Location = New System.Drawing.Point(1546, 323)
        Me.Bt_3.Name = "Bt_3"
        Me.Bt_3.Size = New System.Drawing.Size(110, 25)
        Me.Bt_3.Text = "Bt_3"
        '
        'Lbl_2
        '
        Me.Lbl_2.Location = New System.Drawing.Point(1546, 352)
        Me.Lbl_2.Name = "Lbl_2"
        Me.Lbl_2.Size = New System.Drawing.Size(170, 17)
        Me.Lbl_2.Text = "Lbl_2"
        '
        'Bt_2
        '
        Me.Bt_2.Location = New System.Drawing.Point(1546, 373)
        Me.Bt_2.Name = "Bt_2"
        Me.Bt_2.Size = New System.Drawing.Size(110, 25)
        Me.Bt_2.Text = "Bt_2"
        '
        'Lbl_1
        '
        Me.Lbl_1.Location = New System.Drawing.Point(1546, 402)
        Me.Lbl_1.Name = "Lbl_1"
        Me.Lbl_1.Size = New System.Drawing.Size(170, 17)
        Me.Lbl_1.Text = "Lbl_1"
        '
        'Bt_1
        '
        Me.Bt_1.Location = New System.Drawing.Point(1546, 423)
        Me.Bt_1.Name = "Bt_1"
        Me.Bt_1.Size = New System.Drawing.Size(110, 25)
        Me.Bt_1.Text = "Bt_1"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(1546, 452)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(64, 48)
        '
        'Lbl_7
        '
        Me.Lbl_7.Location = New System.Drawing.Point(1546, 504)
        Me.Lbl_7.Name = "Lbl_7"
        Me.Lbl_7.Size = New System.Drawing.Size(170, 17)
        Me.Lbl_7.Text = "Lbl_7"
        '
        'Bt_7
        '
        Me.Bt_7.Location = New System.Drawing.Point(1784, 8)
        Me.Bt_7.Name = "Bt_7"
        Me.Bt_7.Size = New System.Drawing.Size(110, 25)
        Me.Bt_7.Text = "Bt_7"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(1784, 37)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(170, 17)
        Me.Label32.Text = "Label32"
        '
        'Text_mssante
        '
        Me.Text_mssante.Location = New System.Drawing.Point(1784, 58)
        Me.Text_mssante.Name = "Text_mssante"
        Me.Text_mssante.Size = New System.Drawing.Size(170, 20)
        '
        'cbSecuriserBase
        '
        Me.cbSecuriserBase.Location = New System.Drawing.Point(1784, 82)
        Me.cbSecuriserBase.Name = "cbSecuriserBase"
        Me.cbSecuriserBase.Size = New System.Drawing.Size(230, 20)
        Me.cbSecuriserBase.Text = "cbSecuriserBase"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(1784, 106)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(170, 17)
        Me.Label35.Text = "Label35"
        '
        'Text_IdentStructure
        '
        Me.Text_IdentStructure.Location = New System.Drawing.Point(1784, 127)
        Me.Text_IdentStructure.Name = "Text_IdentStructure"
        Me.Text_IdentStructure.Size = New System.Drawing.Size(170, 20)
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(1784, 151)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(170, 17)
        Me.Label34.Text = "Label34"
        '
        'Text_Savoir_Faire
        '
        Me.Text_Savoir_Faire.Location = New System.Drawing.Point(1784, 172)
        Me.Text_Savoir_Faire.Name = "Text_Savoir_Faire"
        Me.Text_Savoir_Faire.Size = New System.Drawing.Size(170, 20)
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(1784, 196)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(170, 17)
        Me.Label33.Text = "Label33"
        '
        'Text_Profession
        '
        Me.Text_Profession.Location = New System.Drawing.Point(1784, 217)
        Me.Text_Profession.Name = "Text_Profession"
        Me.Text_Profession.Size = New System.Drawing.Size(170, 20)
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(1784, 241)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(170, 17)
        Me.Label36.Text = "Label36"
        '
        'Text_SecteurActivite
        '
        Me.Text_SecteurActivite.Location = New System.Drawing.Point(1784, 262)
        Me.Text_SecteurActivite.Name = "Text_SecteurActivite"
        Me.Text_SecteurActivite.Size = New System.Drawing.Size(170, 20)
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(1784, 286)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(170, 17)
        Me.Label37.Text = "Label37"
        '
        'Text_NomStructure
        '
        Me.Text_NomStructure.Location = New System.Drawing.Point(1784, 307)
        Me.Text_NomStructure.Name = "Text_NomStructure"
        Me.Text_NomStructure.Size = New System.Drawing.Size(170, 20)
        '
        'tbTempoAffichage
        '
        Me.tbTempoAffichage.Location = New System.Drawing.Point(1784, 331)
        Me.tbTempoAffichage.Name = "tbTempoAffichage"
        Me.tbTempoAffichage.Size = New System.Drawing.Size(170, 20)
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(1784, 355)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(170, 17)
        Me.Label38.Text = "Label38"
        Me.Label12.SetIndex(Me._Label12_0, CType(0, Short))
        Me.Label12.SetIndex(Me._Label12_1, CType(1, Short))
        Me.Label12.SetIndex(Me._Label12_2, CType(2, Short))
        Me.Label12.SetIndex(Me._Label12_3, CType(3, Short))
        Me.Label12.SetIndex(Me._Label12_4, CType(4, Short))
        Me.Label12.SetIndex(Me._Label12_5, CType(5, Short))
        Me.Label12.SetIndex(Me._Label12_6, CType(6, Short))
        Me.Label12.SetIndex(Me._Label12_7, CType(7, Short))
        Me.Label12.SetIndex(Me._Label12_8, CType(8, Short))
        Me.Label12.SetIndex(Me._Label12_9, CType(9, Short))
        Me.Label13.SetIndex(Me._Label13_0, CType(0, Short))
        Me.Label13.SetIndex(Me._Label13_1, CType(1, Short))
        Me.Label13.SetIndex(Me._Label13_2, CType(2, Short))
        Me.Label13.SetIndex(Me._Label13_3, CType(3, Short))
        Me.Label13.SetIndex(Me._Label13_4, CType(4, Short))
        Me.Label13.SetIndex(Me._Label13_5, CType(5, Short))
        Me.OptionDIP.SetIndex(Me._OptionDIP_0, CType(0, Short))
        Me.OptionDIP.SetIndex(Me._OptionDIP_1, CType(1, Short))
        Me.List3.Items.AddRange(New Object() {"Fenêtre principale", "Dossier patient", "Consultation", "Biologie", "Ordonnance", "Certificat", "Courrier", "C.R.O", "Correspondance", "Comptabilisation", "Fiche flash"})
        Me.List1.Items.AddRange(New Object() {"(aucun)", "Agenda", "Consultation", "Biologie", "Ordonnance", "Certificat", "Courrier", "C.R.O", "Correspondance", "Comptabilisation", "Fiche flash"})
        Me.List1.Visible = False
        Me.ComboBold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBold.Items.AddRange(New Object() {"Normal", "Gras"})
        Me.ComboTaille.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTaille.Items.AddRange(New Object() {"-1", "0", "1", "2", "3", "4", "5", "6"})
        Me.Combo_sens.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sens.Items.AddRange(New Object() {"Vertical", "Horizontal", "Diagonale 1", "Diagonale 2"})
        Me.Combo_type_image.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_type_image.Items.AddRange(New Object() {"Normale", "Étirée", "Mosaïque", "Centrée", "Zoom"})
        Me.Combo_type_image.Enabled = False
        Me.Combo16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo16.Items.AddRange(New Object() {"Rien", "Avertir", "Rappel imprimer"})
        Me.Combo8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo8.Items.AddRange(New Object() {"Normal", "Gras"})
        Me.Combosize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combosize.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.ComboTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UpDownDelai.Minimum = 1
        Me.UpDownDelai.Maximum = 120
        Me.UpDownDelai.LargeChange = 1
        '
        'Formparamprop
        '
        ' Wider than a screen: the window keeps a screen's width and scrolls to the rest.
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1260, 533)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.UpDownDelai)
        Me.Controls.Add(Me.Tsave0)
        Me.Controls.Add(Me.Tdirect2)
        Me.Controls.Add(Me.Tvisu2)
        Me.Controls.Add(Me.Tclose2)
        Me.Controls.Add(Me.Tsave2)
        Me.Controls.Add(Me.Tnext1)
        Me.Controls.Add(Me.Tdirect1)
        Me.Controls.Add(Me.Tvisu1)
        Me.Controls.Add(Me.Tclose1)
        Me.Controls.Add(Me.Tsave1)
        Me.Controls.Add(Me.Tnext0)
        Me.Controls.Add(Me.Tdirect0)
        Me.Controls.Add(Me.Tvisu0)
        Me.Controls.Add(Me.Tclose0)
        Me.Controls.Add(Me.Tsave9)
        Me.Controls.Add(Me.Tsave8)
        Me.Controls.Add(Me.Tsave7)
        Me.Controls.Add(Me.Tsave6)
        Me.Controls.Add(Me.Tsave5)
        Me.Controls.Add(Me.Tsave4)
        Me.Controls.Add(Me.Tsave3)
        Me.Controls.Add(Me.Tclose9)
        Me.Controls.Add(Me.Tclose8)
        Me.Controls.Add(Me.Tclose7)
        Me.Controls.Add(Me.Tclose6)
        Me.Controls.Add(Me.Tclose5)
        Me.Controls.Add(Me.Tclose4)
        Me.Controls.Add(Me.CheckActiverSegur)
        Me.Controls.Add(Me.Lbl_6)
        Me.Controls.Add(Me.Bt_6)
        Me.Controls.Add(Me.Lbl_5)
        Me.Controls.Add(Me.Bt_5)
        Me.Controls.Add(Me.Lbl_4)
        Me.Controls.Add(Me.Bt_4)
        Me.Controls.Add(Me.Lbl_3)
        Me.Controls.Add(Me.Bt_3)
        Me.Controls.Add(Me.Lbl_2)
        Me.Controls.Add(Me.Bt_2)
        Me.Controls.Add(Me.Lbl_1)
        Me.Controls.Add(Me.Bt_1)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Lbl_7)
        Me.Controls.Add(Me.Bt_7)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Text_mssante)
        Me.Controls.Add(Me.cbSecuriserBase)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Text_IdentStructure)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Text_Savoir_Faire)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Text_Profession)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Text_SecteurActivite)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Text_NomStructure)
        Me.Controls.Add(Me.tbTempoAffichage)
        Me.Controls.Add(Me.Label38)
        Me.Name = "Formparamprop"
        Me._SSTab1_TabPage6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage5.ResumeLayout(False)
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me.SSPanel_degrade.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me.SSPanelMax.ResumeLayout(False)
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.FrameDelai.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
