Partial Class Formparamprop

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    Friend WithEvents pnlBoutons As System.Windows.Forms.Panel
    Friend WithEvents grpEcran As System.Windows.Forms.GroupBox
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
        Me.grpEcran = New System.Windows.Forms.GroupBox()
        Me.pnlBoutons = New System.Windows.Forms.Panel()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.FrameDelai.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SSPanelMax.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        Me._SSTab1_TabPage4.SuspendLayout()
        Me.SSPanel_degrade.SuspendLayout()
        Me.grpEcran.SuspendLayout()
        Me._SSTab1_TabPage5.SuspendLayout()
        Me.pnlBoutons.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Location = New System.Drawing.Point(8, 8)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.Size = New System.Drawing.Size(868, 560)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage5)
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.UseVisualStyleBackColor = True
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(852, 310)
        Me._SSTab1_TabPage0.Text = "Général"
        Me._SSTab1_TabPage0.Controls.Add(Me.FrameDelai)
        Me._SSTab1_TabPage0.Controls.Add(Me.GroupBox1)
        '
        'FrameDelai
        '
        Me.FrameDelai.Location = New System.Drawing.Point(8, 4)
        Me.FrameDelai.Name = "FrameDelai"
        Me.FrameDelai.Size = New System.Drawing.Size(416, 277)
        Me.FrameDelai.Text = "Fenêtres et messages"
        Me.FrameDelai.Controls.Add(Me.G_Check1)
        Me.FrameDelai.Controls.Add(Me.G_Check2)
        Me.FrameDelai.Controls.Add(Me.CheckBox_mess_annuler)
        Me.FrameDelai.Controls.Add(Me.Check_exit)
        Me.FrameDelai.Controls.Add(Me.G_Check3)
        Me.FrameDelai.Controls.Add(Me.G_Check4)
        Me.FrameDelai.Controls.Add(Me.Label7)
        Me.FrameDelai.Controls.Add(Me.Combo16)
        Me.FrameDelai.Controls.Add(Me.Checkdelai)
        Me.FrameDelai.Controls.Add(Me.TextDelai)
        Me.FrameDelai.Controls.Add(Me.UpDownDelai)
        Me.FrameDelai.Controls.Add(Me.Label16)
        Me.FrameDelai.Controls.Add(Me.Label17)
        Me.FrameDelai.Controls.Add(Me._OptionDIP_0)
        Me.FrameDelai.Controls.Add(Me._OptionDIP_1)
        Me.FrameDelai.Controls.Add(Me.Label18)
        Me.FrameDelai.Controls.Add(Me.tbTempoAffichage)
        '
        'G_Check1
        '
        Me.G_Check1.Location = New System.Drawing.Point(8, 20)
        Me.G_Check1.Name = "G_Check1"
        Me.G_Check1.Size = New System.Drawing.Size(390, 20)
        Me.G_Check1.Text = "Mémoriser la taille des fenêtres"
        '
        'G_Check2
        '
        Me.G_Check2.Location = New System.Drawing.Point(8, 45)
        Me.G_Check2.Name = "G_Check2"
        Me.G_Check2.Size = New System.Drawing.Size(390, 20)
        Me.G_Check2.Text = "Demander avant d'enregistrer"
        '
        'CheckBox_mess_annuler
        '
        Me.CheckBox_mess_annuler.Location = New System.Drawing.Point(8, 70)
        Me.CheckBox_mess_annuler.Name = "CheckBox_mess_annuler"
        Me.CheckBox_mess_annuler.Size = New System.Drawing.Size(390, 20)
        Me.CheckBox_mess_annuler.Text = "Demander avant d'annuler"
        '
        'Check_exit
        '
        Me.Check_exit.Location = New System.Drawing.Point(8, 95)
        Me.Check_exit.Name = "Check_exit"
        Me.Check_exit.Size = New System.Drawing.Size(390, 20)
        Me.Check_exit.Text = "Demander avant de quitter"
        '
        'G_Check3
        '
        Me.G_Check3.Location = New System.Drawing.Point(8, 120)
        Me.G_Check3.Name = "G_Check3"
        Me.G_Check3.Size = New System.Drawing.Size(390, 20)
        Me.G_Check3.Text = "Mettre en forme les téléphones"
        '
        'G_Check4
        '
        Me.G_Check4.Location = New System.Drawing.Point(8, 145)
        Me.G_Check4.Name = "G_Check4"
        Me.G_Check4.Size = New System.Drawing.Size(390, 20)
        Me.G_Check4.Text = "Activer la fiche flash"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(190, 17)
        Me.Label7.Text = "Ordonnance non imprimée :"
        '
        'Combo16
        '
        Me.Combo16.Location = New System.Drawing.Point(204, 170)
        Me.Combo16.Name = "Combo16"
        Me.Combo16.Size = New System.Drawing.Size(190, 21)
        '
        'Checkdelai
        '
        Me.Checkdelai.Location = New System.Drawing.Point(8, 196)
        Me.Checkdelai.Name = "Checkdelai"
        Me.Checkdelai.Size = New System.Drawing.Size(190, 20)
        Me.Checkdelai.Text = "Mise en veille après"
        '
        'TextDelai
        '
        Me.TextDelai.Location = New System.Drawing.Point(204, 196)
        Me.TextDelai.Name = "TextDelai"
        Me.TextDelai.Size = New System.Drawing.Size(40, 20)
        '
        'UpDownDelai
        '
        Me.UpDownDelai.Location = New System.Drawing.Point(250, 196)
        Me.UpDownDelai.Name = "UpDownDelai"
        Me.UpDownDelai.Size = New System.Drawing.Size(17, 20)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(273, 199)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 17)
        Me.Label16.Text = "minutes"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 224)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 17)
        Me.Label17.Text = "En veille :"
        '
        '_OptionDIP_0
        '
        Me._OptionDIP_0.Location = New System.Drawing.Point(94, 221)
        Me._OptionDIP_0.Name = "_OptionDIP_0"
        Me._OptionDIP_0.Size = New System.Drawing.Size(140, 20)
        Me._OptionDIP_0.Text = "Demander le code"
        '
        '_OptionDIP_1
        '
        Me._OptionDIP_1.Location = New System.Drawing.Point(240, 221)
        Me._OptionDIP_1.Name = "_OptionDIP_1"
        Me._OptionDIP_1.Size = New System.Drawing.Size(150, 20)
        Me._OptionDIP_1.Text = "Quitter le logiciel"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 249)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(190, 17)
        Me.Label18.Text = "Délai d'affichage (ms) :"
        '
        'tbTempoAffichage
        '
        Me.tbTempoAffichage.Location = New System.Drawing.Point(204, 246)
        Me.tbTempoAffichage.Name = "tbTempoAffichage"
        Me.tbTempoAffichage.Size = New System.Drawing.Size(60, 20)
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(430, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 301)
        Me.GroupBox1.Text = "Démarrage"
        Me.GroupBox1.Controls.Add(Me.Check_present)
        Me.GroupBox1.Controls.Add(Me.Check_OpenStart)
        Me.GroupBox1.Controls.Add(Me.Label_OpenStart)
        Me.GroupBox1.Controls.Add(Me.TextBox_OpenStart)
        Me.GroupBox1.Controls.Add(Me.Checklink)
        Me.GroupBox1.Controls.Add(Me.Check_Ante_BCB)
        Me.GroupBox1.Controls.Add(Me.cbSecuriserBase)
        Me.GroupBox1.Controls.Add(Me.CheckActiverSegur)
        Me.GroupBox1.Controls.Add(Me.Bt_1)
        Me.GroupBox1.Controls.Add(Me.Lbl_1)
        Me.GroupBox1.Controls.Add(Me.Bt_2)
        Me.GroupBox1.Controls.Add(Me.Lbl_2)
        Me.GroupBox1.Controls.Add(Me.Bt_3)
        Me.GroupBox1.Controls.Add(Me.Lbl_3)
        Me.GroupBox1.Controls.Add(Me.Bt_4)
        Me.GroupBox1.Controls.Add(Me.Lbl_4)
        Me.GroupBox1.Controls.Add(Me.Bt_5)
        Me.GroupBox1.Controls.Add(Me.Lbl_5)
        Me.GroupBox1.Controls.Add(Me.Bt_6)
        Me.GroupBox1.Controls.Add(Me.Lbl_6)
        Me.GroupBox1.Controls.Add(Me.Bt_7)
        Me.GroupBox1.Controls.Add(Me.Lbl_7)
        '
        'Check_present
        '
        Me.Check_present.Location = New System.Drawing.Point(8, 20)
        Me.Check_present.Name = "Check_present"
        Me.Check_present.Size = New System.Drawing.Size(390, 20)
        Me.Check_present.Text = "Écran de présentation au démarrage"
        '
        'Check_OpenStart
        '
        Me.Check_OpenStart.Location = New System.Drawing.Point(8, 45)
        Me.Check_OpenStart.Name = "Check_OpenStart"
        Me.Check_OpenStart.Size = New System.Drawing.Size(390, 20)
        Me.Check_OpenStart.Text = "Lancer un programme au démarrage :"
        '
        'Label_OpenStart
        '
        Me.Label_OpenStart.Location = New System.Drawing.Point(8, 73)
        Me.Label_OpenStart.Name = "Label_OpenStart"
        Me.Label_OpenStart.Size = New System.Drawing.Size(80, 17)
        Me.Label_OpenStart.Text = "Programme :"
        '
        'TextBox_OpenStart
        '
        Me.TextBox_OpenStart.Location = New System.Drawing.Point(94, 70)
        Me.TextBox_OpenStart.Name = "TextBox_OpenStart"
        Me.TextBox_OpenStart.Size = New System.Drawing.Size(300, 20)
        '
        'Checklink
        '
        Me.Checklink.Location = New System.Drawing.Point(8, 95)
        Me.Checklink.Name = "Checklink"
        Me.Checklink.Size = New System.Drawing.Size(390, 20)
        Me.Checklink.Text = "Afficher les liens des documents"
        '
        'Check_Ante_BCB
        '
        Me.Check_Ante_BCB.Location = New System.Drawing.Point(8, 120)
        Me.Check_Ante_BCB.Name = "Check_Ante_BCB"
        Me.Check_Ante_BCB.Size = New System.Drawing.Size(390, 20)
        Me.Check_Ante_BCB.Text = "Antécédents structurés"
        '
        'cbSecuriserBase
        '
        Me.cbSecuriserBase.Location = New System.Drawing.Point(8, 145)
        Me.cbSecuriserBase.Name = "cbSecuriserBase"
        Me.cbSecuriserBase.Size = New System.Drawing.Size(390, 20)
        Me.cbSecuriserBase.Text = "Sécuriser la base"
        '
        'CheckActiverSegur
        '
        Me.CheckActiverSegur.Location = New System.Drawing.Point(8, 170)
        Me.CheckActiverSegur.Name = "CheckActiverSegur"
        Me.CheckActiverSegur.Size = New System.Drawing.Size(390, 20)
        Me.CheckActiverSegur.Text = "Activer le mode Ségur :"
        '
        'Bt_1
        '
        Me.Bt_1.Location = New System.Drawing.Point(8, 195)
        Me.Bt_1.Name = "Bt_1"
        Me.Bt_1.Size = New System.Drawing.Size(20, 20)
        '
        'Lbl_1
        '
        Me.Lbl_1.Location = New System.Drawing.Point(34, 198)
        Me.Lbl_1.Name = "Lbl_1"
        Me.Lbl_1.Size = New System.Drawing.Size(160, 17)
        Me.Lbl_1.Text = "DMP"
        '
        'Bt_2
        '
        Me.Bt_2.Location = New System.Drawing.Point(200, 195)
        Me.Bt_2.Name = "Bt_2"
        Me.Bt_2.Size = New System.Drawing.Size(20, 20)
        '
        'Lbl_2
        '
        Me.Lbl_2.Location = New System.Drawing.Point(226, 198)
        Me.Lbl_2.Name = "Lbl_2"
        Me.Lbl_2.Size = New System.Drawing.Size(160, 17)
        Me.Lbl_2.Text = "INSi"
        '
        'Bt_3
        '
        Me.Bt_3.Location = New System.Drawing.Point(8, 220)
        Me.Bt_3.Name = "Bt_3"
        Me.Bt_3.Size = New System.Drawing.Size(20, 20)
        '
        'Lbl_3
        '
        Me.Lbl_3.Location = New System.Drawing.Point(34, 223)
        Me.Lbl_3.Name = "Lbl_3"
        Me.Lbl_3.Size = New System.Drawing.Size(160, 17)
        Me.Lbl_3.Text = "Pro Santé Connect"
        '
        'Bt_4
        '
        Me.Bt_4.Location = New System.Drawing.Point(200, 220)
        Me.Bt_4.Name = "Bt_4"
        Me.Bt_4.Size = New System.Drawing.Size(20, 20)
        '
        'Lbl_4
        '
        Me.Lbl_4.Location = New System.Drawing.Point(226, 223)
        Me.Lbl_4.Name = "Lbl_4"
        Me.Lbl_4.Size = New System.Drawing.Size(160, 17)
        Me.Lbl_4.Text = "MSSanté"
        '
        'Bt_5
        '
        Me.Bt_5.Location = New System.Drawing.Point(8, 245)
        Me.Bt_5.Name = "Bt_5"
        Me.Bt_5.Size = New System.Drawing.Size(20, 20)
        '
        'Lbl_5
        '
        Me.Lbl_5.Location = New System.Drawing.Point(34, 248)
        Me.Lbl_5.Name = "Lbl_5"
        Me.Lbl_5.Size = New System.Drawing.Size(160, 17)
        Me.Lbl_5.Text = "Mode HAS"
        '
        'Bt_6
        '
        Me.Bt_6.Location = New System.Drawing.Point(200, 245)
        Me.Bt_6.Name = "Bt_6"
        Me.Bt_6.Size = New System.Drawing.Size(20, 20)
        '
        'Lbl_6
        '
        Me.Lbl_6.Location = New System.Drawing.Point(226, 248)
        Me.Lbl_6.Name = "Lbl_6"
        Me.Lbl_6.Size = New System.Drawing.Size(160, 17)
        Me.Lbl_6.Text = "E-prescription"
        '
        'Bt_7
        '
        Me.Bt_7.Location = New System.Drawing.Point(8, 270)
        Me.Bt_7.Name = "Bt_7"
        Me.Bt_7.Size = New System.Drawing.Size(20, 20)
        '
        'Lbl_7
        '
        Me.Lbl_7.Location = New System.Drawing.Point(34, 273)
        Me.Lbl_7.Name = "Lbl_7"
        Me.Lbl_7.Size = New System.Drawing.Size(160, 17)
        Me.Lbl_7.Text = "BCB"
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.UseVisualStyleBackColor = True
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(852, 338)
        Me._SSTab1_TabPage1.Text = "Praticien"
        Me._SSTab1_TabPage1.Controls.Add(Me.Panel1)
        Me._SSTab1_TabPage1.Controls.Add(Me.SSPanelMax)
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(8, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(416, 329)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Text_nom)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Text_prenom)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Text_consultant)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Text_ident)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Text_RPPS)
        Me.Panel1.Controls.Add(Me.Label_AM)
        Me.Panel1.Controls.Add(Me.Text_AM)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Text_adresse)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Text_cp)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Text_ville)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Text_titre)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Text_specialite)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Text_telephone)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Text_Categorie)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(0, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 17)
        Me.Label8.Text = "Nom :"
        '
        'Text_nom
        '
        Me.Text_nom.Location = New System.Drawing.Point(156, 4)
        Me.Text_nom.Name = "Text_nom"
        Me.Text_nom.Size = New System.Drawing.Size(250, 20)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(0, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 17)
        Me.Label9.Text = "Prénom :"
        '
        'Text_prenom
        '
        Me.Text_prenom.Location = New System.Drawing.Point(156, 29)
        Me.Text_prenom.Name = "Text_prenom"
        Me.Text_prenom.Size = New System.Drawing.Size(250, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(0, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 17)
        Me.Label10.Text = "Consultant :"
        '
        'Text_consultant
        '
        Me.Text_consultant.Location = New System.Drawing.Point(156, 54)
        Me.Text_consultant.Name = "Text_consultant"
        Me.Text_consultant.Size = New System.Drawing.Size(250, 20)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 17)
        Me.Label11.Text = "N° d'identification :"
        '
        'Text_ident
        '
        Me.Text_ident.Location = New System.Drawing.Point(156, 79)
        Me.Text_ident.Name = "Text_ident"
        Me.Text_ident.Size = New System.Drawing.Size(250, 20)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 17)
        Me.Label1.Text = "N° RPPS :"
        '
        'Text_RPPS
        '
        Me.Text_RPPS.Location = New System.Drawing.Point(156, 104)
        Me.Text_RPPS.Name = "Text_RPPS"
        Me.Text_RPPS.Size = New System.Drawing.Size(250, 20)
        '
        'Label_AM
        '
        Me.Label_AM.Location = New System.Drawing.Point(0, 132)
        Me.Label_AM.Name = "Label_AM"
        Me.Label_AM.Size = New System.Drawing.Size(150, 17)
        Me.Label_AM.Text = "N° AM :"
        '
        'Text_AM
        '
        Me.Text_AM.Location = New System.Drawing.Point(156, 129)
        Me.Text_AM.Name = "Text_AM"
        Me.Text_AM.Size = New System.Drawing.Size(250, 20)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(0, 157)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(150, 17)
        Me.Label26.Text = "Adresse :"
        '
        'Text_adresse
        '
        Me.Text_adresse.Location = New System.Drawing.Point(156, 154)
        Me.Text_adresse.Name = "Text_adresse"
        Me.Text_adresse.Size = New System.Drawing.Size(250, 20)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(0, 182)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(150, 17)
        Me.Label27.Text = "Code postal :"
        '
        'Text_cp
        '
        Me.Text_cp.Location = New System.Drawing.Point(156, 179)
        Me.Text_cp.Name = "Text_cp"
        Me.Text_cp.Size = New System.Drawing.Size(250, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(0, 207)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(150, 17)
        Me.Label14.Text = "Ville :"
        '
        'Text_ville
        '
        Me.Text_ville.Location = New System.Drawing.Point(156, 204)
        Me.Text_ville.Name = "Text_ville"
        Me.Text_ville.Size = New System.Drawing.Size(250, 20)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(0, 232)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(150, 17)
        Me.Label28.Text = "Titre :"
        '
        'Text_titre
        '
        Me.Text_titre.Location = New System.Drawing.Point(156, 229)
        Me.Text_titre.Name = "Text_titre"
        Me.Text_titre.Size = New System.Drawing.Size(250, 20)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(0, 257)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(150, 17)
        Me.Label29.Text = "Spécialité :"
        '
        'Text_specialite
        '
        Me.Text_specialite.Location = New System.Drawing.Point(156, 254)
        Me.Text_specialite.Name = "Text_specialite"
        Me.Text_specialite.Size = New System.Drawing.Size(250, 20)
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(0, 282)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(150, 17)
        Me.Label30.Text = "Téléphone :"
        '
        'Text_telephone
        '
        Me.Text_telephone.Location = New System.Drawing.Point(156, 279)
        Me.Text_telephone.Name = "Text_telephone"
        Me.Text_telephone.Size = New System.Drawing.Size(250, 20)
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(0, 307)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(150, 17)
        Me.Label31.Text = "Catégorie :"
        '
        'Text_Categorie
        '
        Me.Text_Categorie.Location = New System.Drawing.Point(156, 304)
        Me.Text_Categorie.Name = "Text_Categorie"
        Me.Text_Categorie.Size = New System.Drawing.Size(250, 20)
        '
        'SSPanelMax
        '
        Me.SSPanelMax.Location = New System.Drawing.Point(430, 4)
        Me.SSPanelMax.Name = "SSPanelMax"
        Me.SSPanelMax.Size = New System.Drawing.Size(416, 321)
        Me.SSPanelMax.Controls.Add(Me.Label25)
        Me.SSPanelMax.Controls.Add(Me.Text_situation)
        Me.SSPanelMax.Controls.Add(Me.Bt_reinitsituation)
        Me.SSPanelMax.Controls.Add(Me.Label32)
        Me.SSPanelMax.Controls.Add(Me.Text_mssante)
        Me.SSPanelMax.Controls.Add(Me.Label33)
        Me.SSPanelMax.Controls.Add(Me.Text_Profession)
        Me.SSPanelMax.Controls.Add(Me.Label34)
        Me.SSPanelMax.Controls.Add(Me.Text_Savoir_Faire)
        Me.SSPanelMax.Controls.Add(Me.Label35)
        Me.SSPanelMax.Controls.Add(Me.Text_IdentStructure)
        Me.SSPanelMax.Controls.Add(Me.Label36)
        Me.SSPanelMax.Controls.Add(Me.Text_SecteurActivite)
        Me.SSPanelMax.Controls.Add(Me.Label37)
        Me.SSPanelMax.Controls.Add(Me.Text_NomStructure)
        Me.SSPanelMax.Controls.Add(Me.Check_remplacant)
        Me.SSPanelMax.Controls.Add(Me.ComboBox_remplacant)
        Me.SSPanelMax.Controls.Add(Me.Check_centredesante)
        Me.SSPanelMax.Controls.Add(Me.bt_cps)
        Me.SSPanelMax.Controls.Add(Me.btRechercheMed)
        Me.SSPanelMax.Controls.Add(Me.Button_MdP)
        Me.SSPanelMax.Controls.Add(Me.btInfos)
        Me.SSPanelMax.Controls.Add(Me._SSCommand1_4)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(0, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(150, 17)
        Me.Label25.Text = "Situation :"
        '
        'Text_situation
        '
        Me.Text_situation.Location = New System.Drawing.Point(156, 4)
        Me.Text_situation.Name = "Text_situation"
        Me.Text_situation.Size = New System.Drawing.Size(100, 20)
        '
        'Bt_reinitsituation
        '
        Me.Bt_reinitsituation.Location = New System.Drawing.Point(262, 4)
        Me.Bt_reinitsituation.Name = "Bt_reinitsituation"
        Me.Bt_reinitsituation.Size = New System.Drawing.Size(140, 24)
        Me.Bt_reinitsituation.Text = "Réinitialiser"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(0, 36)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(150, 17)
        Me.Label32.Text = "Adresse MSSanté :"
        '
        'Text_mssante
        '
        Me.Text_mssante.Location = New System.Drawing.Point(156, 33)
        Me.Text_mssante.Name = "Text_mssante"
        Me.Text_mssante.Size = New System.Drawing.Size(250, 20)
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(0, 61)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(150, 17)
        Me.Label33.Text = "Profession :"
        '
        'Text_Profession
        '
        Me.Text_Profession.Location = New System.Drawing.Point(156, 58)
        Me.Text_Profession.Name = "Text_Profession"
        Me.Text_Profession.Size = New System.Drawing.Size(250, 20)
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(0, 86)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(150, 17)
        Me.Label34.Text = "Savoir-faire :"
        '
        'Text_Savoir_Faire
        '
        Me.Text_Savoir_Faire.Location = New System.Drawing.Point(156, 83)
        Me.Text_Savoir_Faire.Name = "Text_Savoir_Faire"
        Me.Text_Savoir_Faire.Size = New System.Drawing.Size(250, 20)
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(0, 111)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(150, 17)
        Me.Label35.Text = "Identifiant structure :"
        '
        'Text_IdentStructure
        '
        Me.Text_IdentStructure.Location = New System.Drawing.Point(156, 108)
        Me.Text_IdentStructure.Name = "Text_IdentStructure"
        Me.Text_IdentStructure.Size = New System.Drawing.Size(250, 20)
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(0, 136)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(150, 17)
        Me.Label36.Text = "Secteur d'activité :"
        '
        'Text_SecteurActivite
        '
        Me.Text_SecteurActivite.Location = New System.Drawing.Point(156, 133)
        Me.Text_SecteurActivite.Name = "Text_SecteurActivite"
        Me.Text_SecteurActivite.Size = New System.Drawing.Size(250, 20)
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(0, 161)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(150, 17)
        Me.Label37.Text = "Nom de la structure :"
        '
        'Text_NomStructure
        '
        Me.Text_NomStructure.Location = New System.Drawing.Point(156, 158)
        Me.Text_NomStructure.Name = "Text_NomStructure"
        Me.Text_NomStructure.Size = New System.Drawing.Size(250, 20)
        '
        'Check_remplacant
        '
        Me.Check_remplacant.Location = New System.Drawing.Point(0, 183)
        Me.Check_remplacant.Name = "Check_remplacant"
        Me.Check_remplacant.Size = New System.Drawing.Size(150, 20)
        Me.Check_remplacant.Text = "Remplaçant de :"
        '
        'ComboBox_remplacant
        '
        Me.ComboBox_remplacant.Location = New System.Drawing.Point(156, 183)
        Me.ComboBox_remplacant.Name = "ComboBox_remplacant"
        Me.ComboBox_remplacant.Size = New System.Drawing.Size(250, 21)
        '
        'Check_centredesante
        '
        Me.Check_centredesante.Location = New System.Drawing.Point(0, 209)
        Me.Check_centredesante.Name = "Check_centredesante"
        Me.Check_centredesante.Size = New System.Drawing.Size(400, 20)
        Me.Check_centredesante.Text = "Centre de santé"
        '
        'bt_cps
        '
        Me.bt_cps.Location = New System.Drawing.Point(0, 234)
        Me.bt_cps.Name = "bt_cps"
        Me.bt_cps.Size = New System.Drawing.Size(195, 24)
        Me.bt_cps.Text = "Lire la carte CPS"
        '
        'btRechercheMed
        '
        Me.btRechercheMed.Location = New System.Drawing.Point(201, 234)
        Me.btRechercheMed.Name = "btRechercheMed"
        Me.btRechercheMed.Size = New System.Drawing.Size(195, 24)
        Me.btRechercheMed.Text = "Annuaire..."
        '
        'Button_MdP
        '
        Me.Button_MdP.Location = New System.Drawing.Point(0, 263)
        Me.Button_MdP.Name = "Button_MdP"
        Me.Button_MdP.Size = New System.Drawing.Size(195, 24)
        Me.Button_MdP.Text = "Mot de passe..."
        '
        'btInfos
        '
        Me.btInfos.Location = New System.Drawing.Point(201, 263)
        Me.btInfos.Name = "btInfos"
        Me.btInfos.Size = New System.Drawing.Size(195, 24)
        Me.btInfos.Text = "Pro Santé Connect..."
        '
        '_SSCommand1_4
        '
        Me._SSCommand1_4.Location = New System.Drawing.Point(0, 292)
        Me._SSCommand1_4.Name = "_SSCommand1_4"
        Me._SSCommand1_4.Size = New System.Drawing.Size(195, 24)
        Me._SSCommand1_4.Text = "Code d'accès..."
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.UseVisualStyleBackColor = True
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(852, 390)
        Me._SSTab1_TabPage2.Text = "Barres"
        Me._SSTab1_TabPage2.Controls.Add(Me.E_Check1)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_tbsmall)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_tbtext)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_tbwrap)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_tbborder)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_Perso_Barre)
        Me._SSTab1_TabPage2.Controls.Add(Me.ChoixCouleurBarre)
        Me._SSTab1_TabPage2.Controls.Add(Me.Button_Color_Barre)
        Me._SSTab1_TabPage2.Controls.Add(Me.ChoixImageBarre)
        Me._SSTab1_TabPage2.Controls.Add(Me.Button_Image_Barre)
        Me._SSTab1_TabPage2.Controls.Add(Me.Text_Image_Barre)
        Me._SSTab1_TabPage2.Controls.Add(Me.ChoixCouleurBarreEActif)
        Me._SSTab1_TabPage2.Controls.Add(Me.E_Check2)
        Me._SSTab1_TabPage2.Controls.Add(Me.E_Check3)
        Me._SSTab1_TabPage2.Controls.Add(Me.Text1)
        Me._SSTab1_TabPage2.Controls.Add(Me.SSCheck_ico)
        Me._SSTab1_TabPage2.Controls.Add(Me.VScrollBar1)
        Me._SSTab1_TabPage2.Controls.Add(Me.Image2)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label5)
        Me._SSTab1_TabPage2.Controls.Add(Me.Combo8)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label6)
        Me._SSTab1_TabPage2.Controls.Add(Me.Combosize)
        Me._SSTab1_TabPage2.Controls.Add(Me.Check_combo_nbrdrop)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label22)
        Me._SSTab1_TabPage2.Controls.Add(Me.Combo6)
        '
        'E_Check1
        '
        Me.E_Check1.Location = New System.Drawing.Point(8, 4)
        Me.E_Check1.Name = "E_Check1"
        Me.E_Check1.Size = New System.Drawing.Size(400, 20)
        Me.E_Check1.Text = "Afficher la barre d'outils"
        '
        'Check_tbsmall
        '
        Me.Check_tbsmall.Location = New System.Drawing.Point(8, 29)
        Me.Check_tbsmall.Name = "Check_tbsmall"
        Me.Check_tbsmall.Size = New System.Drawing.Size(400, 20)
        Me.Check_tbsmall.Text = "Petites icônes"
        '
        'Check_tbtext
        '
        Me.Check_tbtext.Location = New System.Drawing.Point(8, 54)
        Me.Check_tbtext.Name = "Check_tbtext"
        Me.Check_tbtext.Size = New System.Drawing.Size(400, 20)
        Me.Check_tbtext.Text = "Afficher le texte des boutons"
        '
        'Check_tbwrap
        '
        Me.Check_tbwrap.Location = New System.Drawing.Point(8, 79)
        Me.Check_tbwrap.Name = "Check_tbwrap"
        Me.Check_tbwrap.Size = New System.Drawing.Size(400, 20)
        Me.Check_tbwrap.Text = "Boutons sur plusieurs lignes"
        '
        'Check_tbborder
        '
        Me.Check_tbborder.Location = New System.Drawing.Point(8, 104)
        Me.Check_tbborder.Name = "Check_tbborder"
        Me.Check_tbborder.Size = New System.Drawing.Size(400, 20)
        Me.Check_tbborder.Text = "Bordure des boutons"
        '
        'Check_Perso_Barre
        '
        Me.Check_Perso_Barre.Location = New System.Drawing.Point(8, 129)
        Me.Check_Perso_Barre.Name = "Check_Perso_Barre"
        Me.Check_Perso_Barre.Size = New System.Drawing.Size(400, 20)
        Me.Check_Perso_Barre.Text = "Personnaliser le fond de la barre :"
        '
        'ChoixCouleurBarre
        '
        Me.ChoixCouleurBarre.Location = New System.Drawing.Point(8, 154)
        Me.ChoixCouleurBarre.Name = "ChoixCouleurBarre"
        Me.ChoixCouleurBarre.Size = New System.Drawing.Size(130, 20)
        Me.ChoixCouleurBarre.Text = "Couleur"
        '
        'Button_Color_Barre
        '
        Me.Button_Color_Barre.Location = New System.Drawing.Point(144, 154)
        Me.Button_Color_Barre.Name = "Button_Color_Barre"
        Me.Button_Color_Barre.Size = New System.Drawing.Size(100, 24)
        Me.Button_Color_Barre.Text = "Couleur..."
        '
        'ChoixImageBarre
        '
        Me.ChoixImageBarre.Location = New System.Drawing.Point(250, 154)
        Me.ChoixImageBarre.Name = "ChoixImageBarre"
        Me.ChoixImageBarre.Size = New System.Drawing.Size(100, 20)
        Me.ChoixImageBarre.Text = "Image"
        '
        'Button_Image_Barre
        '
        Me.Button_Image_Barre.Location = New System.Drawing.Point(356, 154)
        Me.Button_Image_Barre.Name = "Button_Image_Barre"
        Me.Button_Image_Barre.Size = New System.Drawing.Size(100, 24)
        Me.Button_Image_Barre.Text = "Image..."
        '
        'Text_Image_Barre
        '
        Me.Text_Image_Barre.Location = New System.Drawing.Point(462, 154)
        Me.Text_Image_Barre.Name = "Text_Image_Barre"
        Me.Text_Image_Barre.Size = New System.Drawing.Size(200, 20)
        '
        'ChoixCouleurBarreEActif
        '
        Me.ChoixCouleurBarreEActif.Location = New System.Drawing.Point(8, 183)
        Me.ChoixCouleurBarreEActif.Name = "ChoixCouleurBarreEActif"
        Me.ChoixCouleurBarreEActif.Size = New System.Drawing.Size(400, 20)
        Me.ChoixCouleurBarreEActif.Text = "Couleur de l'écran actif"
        '
        'E_Check2
        '
        Me.E_Check2.Location = New System.Drawing.Point(8, 208)
        Me.E_Check2.Name = "E_Check2"
        Me.E_Check2.Size = New System.Drawing.Size(400, 20)
        Me.E_Check2.Text = "Afficher la barre d'état"
        '
        'E_Check3
        '
        Me.E_Check3.Location = New System.Drawing.Point(8, 233)
        Me.E_Check3.Name = "E_Check3"
        Me.E_Check3.Size = New System.Drawing.Size(250, 20)
        Me.E_Check3.Text = "Zone de texte dans la barre d'état :"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(264, 233)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(200, 20)
        '
        'SSCheck_ico
        '
        Me.SSCheck_ico.Location = New System.Drawing.Point(8, 258)
        Me.SSCheck_ico.Name = "SSCheck_ico"
        Me.SSCheck_ico.Size = New System.Drawing.Size(250, 20)
        Me.SSCheck_ico.Text = "Icône de la barre d'état :"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(264, 258)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 24)
        '
        'Image2
        '
        Me.Image2.Location = New System.Drawing.Point(287, 258)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(24, 24)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 290)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 17)
        Me.Label5.Text = "Style du texte :"
        '
        'Combo8
        '
        Me.Combo8.Location = New System.Drawing.Point(214, 287)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(120, 21)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 316)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 17)
        Me.Label6.Text = "Lignes des listes déroulantes :"
        '
        'Combosize
        '
        Me.Combosize.Location = New System.Drawing.Point(214, 313)
        Me.Combosize.Name = "Combosize"
        Me.Combosize.Size = New System.Drawing.Size(80, 21)
        '
        'Check_combo_nbrdrop
        '
        Me.Check_combo_nbrdrop.Location = New System.Drawing.Point(8, 339)
        Me.Check_combo_nbrdrop.Name = "Check_combo_nbrdrop"
        Me.Check_combo_nbrdrop.Size = New System.Drawing.Size(400, 20)
        Me.Check_combo_nbrdrop.Text = "Nombre de lignes des listes personnalisé"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 367)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(200, 17)
        Me.Label22.Text = "Lignes des codes postaux :"
        '
        'Combo6
        '
        Me.Combo6.Location = New System.Drawing.Point(214, 364)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(80, 21)
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.UseVisualStyleBackColor = True
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(852, 130)
        Me._SSTab1_TabPage3.Text = "Police"
        Me._SSTab1_TabPage3.Controls.Add(Me.Option1)
        Me._SSTab1_TabPage3.Controls.Add(Me.Option2)
        Me._SSTab1_TabPage3.Controls.Add(Me.SSCheck8)
        Me._SSTab1_TabPage3.Controls.Add(Me.Label15)
        Me._SSTab1_TabPage3.Controls.Add(Me.ComboTaille)
        Me._SSTab1_TabPage3.Controls.Add(Me.Label2)
        Me._SSTab1_TabPage3.Controls.Add(Me.ComboBold)
        Me._SSTab1_TabPage3.Controls.Add(Me.CheckBox_SousEcran)
        Me._SSTab1_TabPage3.Controls.Add(Me.SSCheck7)
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(8, 4)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(200, 20)
        Me.Option1.Text = "Fenêtres agrandies"
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(214, 4)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(200, 20)
        Me.Option2.Text = "Fenêtres normales"
        '
        'SSCheck8
        '
        Me.SSCheck8.Location = New System.Drawing.Point(8, 29)
        Me.SSCheck8.Name = "SSCheck8"
        Me.SSCheck8.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck8.Text = "Police personnalisée :"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 17)
        Me.Label15.Text = "Taille :"
        '
        'ComboTaille
        '
        Me.ComboTaille.Location = New System.Drawing.Point(134, 54)
        Me.ComboTaille.Name = "ComboTaille"
        Me.ComboTaille.Size = New System.Drawing.Size(80, 21)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(220, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 17)
        Me.Label2.Text = "Style :"
        '
        'ComboBold
        '
        Me.ComboBold.Location = New System.Drawing.Point(286, 54)
        Me.ComboBold.Name = "ComboBold"
        Me.ComboBold.Size = New System.Drawing.Size(100, 21)
        '
        'CheckBox_SousEcran
        '
        Me.CheckBox_SousEcran.Location = New System.Drawing.Point(8, 80)
        Me.CheckBox_SousEcran.Name = "CheckBox_SousEcran"
        Me.CheckBox_SousEcran.Size = New System.Drawing.Size(400, 20)
        Me.CheckBox_SousEcran.Text = "Réinitialiser la disposition des sous-écrans"
        '
        'SSCheck7
        '
        Me.SSCheck7.Location = New System.Drawing.Point(8, 105)
        Me.SSCheck7.Name = "SSCheck7"
        Me.SSCheck7.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck7.Text = "Affichage basse résolution"
        '
        '_SSTab1_TabPage4
        '
        Me._SSTab1_TabPage4.UseVisualStyleBackColor = True
        Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
        Me._SSTab1_TabPage4.Size = New System.Drawing.Size(852, 340)
        Me._SSTab1_TabPage4.Text = "Thème"
        Me._SSTab1_TabPage4.Controls.Add(Me.Label21)
        Me._SSTab1_TabPage4.Controls.Add(Me.ComboTheme)
        Me._SSTab1_TabPage4.Controls.Add(Me._bttheme_0)
        Me._SSTab1_TabPage4.Controls.Add(Me._bttheme_3)
        Me._SSTab1_TabPage4.Controls.Add(Me._bttheme_1)
        Me._SSTab1_TabPage4.Controls.Add(Me._bttheme_2)
        Me._SSTab1_TabPage4.Controls.Add(Me.SSPanel1)
        Me._SSTab1_TabPage4.Controls.Add(Me.SSPanel_degrade)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 17)
        Me.Label21.Text = "Thème :"
        '
        'ComboTheme
        '
        Me.ComboTheme.Location = New System.Drawing.Point(114, 4)
        Me.ComboTheme.Name = "ComboTheme"
        Me.ComboTheme.Size = New System.Drawing.Size(220, 21)
        '
        '_bttheme_0
        '
        Me._bttheme_0.Location = New System.Drawing.Point(340, 4)
        Me._bttheme_0.Name = "_bttheme_0"
        Me._bttheme_0.Size = New System.Drawing.Size(100, 24)
        Me._bttheme_0.Text = "Enregistrer"
        '
        '_bttheme_3
        '
        Me._bttheme_3.Location = New System.Drawing.Point(446, 4)
        Me._bttheme_3.Name = "_bttheme_3"
        Me._bttheme_3.Size = New System.Drawing.Size(100, 24)
        Me._bttheme_3.Text = "Nouveau..."
        '
        '_bttheme_1
        '
        Me._bttheme_1.Location = New System.Drawing.Point(552, 4)
        Me._bttheme_1.Name = "_bttheme_1"
        Me._bttheme_1.Size = New System.Drawing.Size(100, 24)
        Me._bttheme_1.Text = "Renommer..."
        '
        '_bttheme_2
        '
        Me._bttheme_2.Location = New System.Drawing.Point(658, 4)
        Me._bttheme_2.Name = "_bttheme_2"
        Me._bttheme_2.Size = New System.Drawing.Size(100, 24)
        Me._bttheme_2.Text = "Supprimer"
        '
        'SSPanel1
        '
        Me.SSPanel1.Location = New System.Drawing.Point(8, 36)
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Size = New System.Drawing.Size(800, 17)
        Me.SSPanel1.Text = "Le thème standard ne peut pas être modifié : créez un nouveau thème pour garder cette apparence."
        '
        'SSPanel_degrade
        '
        Me.SSPanel_degrade.Location = New System.Drawing.Point(8, 58)
        Me.SSPanel_degrade.Name = "SSPanel_degrade"
        Me.SSPanel_degrade.Size = New System.Drawing.Size(836, 277)
        Me.SSPanel_degrade.Controls.Add(Me.List3)
        Me.SSPanel_degrade.Controls.Add(Me.grpEcran)
        '
        'List3
        '
        Me.List3.Location = New System.Drawing.Point(0, 4)
        Me.List3.Name = "List3"
        Me.List3.Size = New System.Drawing.Size(200, 180)
        '
        'grpEcran
        '
        Me.grpEcran.Location = New System.Drawing.Point(206, 4)
        Me.grpEcran.Name = "grpEcran"
        Me.grpEcran.Size = New System.Drawing.Size(620, 268)
        Me.grpEcran.Text = "Écran choisi"
        Me.grpEcran.Controls.Add(Me.Label3)
        Me.grpEcran.Controls.Add(Me.Combo1)
        Me.grpEcran.Controls.Add(Me.Label4)
        Me.grpEcran.Controls.Add(Me.Combo2)
        Me.grpEcran.Controls.Add(Me.Label19)
        Me.grpEcran.Controls.Add(Me.Combo3)
        Me.grpEcran.Controls.Add(Me.Label20)
        Me.grpEcran.Controls.Add(Me.Combo4)
        Me.grpEcran.Controls.Add(Me.Label_l1)
        Me.grpEcran.Controls.Add(Me.Combo_l1)
        Me.grpEcran.Controls.Add(Me.Label_l2)
        Me.grpEcran.Controls.Add(Me.Combo_l2)
        Me.grpEcran.Controls.Add(Me.Check_degrade)
        Me.grpEcran.Controls.Add(Me.Combo_sens)
        Me.grpEcran.Controls.Add(Me.Check2)
        Me.grpEcran.Controls.Add(Me.Label_depart)
        Me.grpEcran.Controls.Add(Me.panel_depart)
        Me.grpEcran.Controls.Add(Me.Label_arrivee)
        Me.grpEcran.Controls.Add(Me.panel_arrivee)
        Me.grpEcran.Controls.Add(Me.Check1)
        Me.grpEcran.Controls.Add(Me.Text_Picture_degrade)
        Me.grpEcran.Controls.Add(Me.btparcourir)
        Me.grpEcran.Controls.Add(Me.Label23)
        Me.grpEcran.Controls.Add(Me.Combo_type_image)
        Me.grpEcran.Controls.Add(Me.Label_Picture_degrade)
        Me.grpEcran.Controls.Add(Me.Picture_degrade)
        Me.grpEcran.Controls.Add(Me.SSPanel_objet)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 17)
        Me.Label3.Text = "Couleur du fond :"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(174, 20)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(90, 24)
        Me.Combo1.Text = "Couleur..."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(270, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 17)
        Me.Label4.Text = "Couleur du texte :"
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(436, 20)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(90, 24)
        Me.Combo2.Text = "Couleur..."
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 52)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 17)
        Me.Label19.Text = "Fond des zones :"
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(174, 49)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(90, 24)
        Me.Combo3.Text = "Couleur..."
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(270, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(160, 17)
        Me.Label20.Text = "Texte des zones :"
        '
        'Combo4
        '
        Me.Combo4.Location = New System.Drawing.Point(436, 49)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(90, 24)
        Me.Combo4.Text = "Couleur..."
        '
        'Label_l1
        '
        Me.Label_l1.Location = New System.Drawing.Point(8, 81)
        Me.Label_l1.Name = "Label_l1"
        Me.Label_l1.Size = New System.Drawing.Size(160, 17)
        Me.Label_l1.Text = "Ligne 1 des listes :"
        '
        'Combo_l1
        '
        Me.Combo_l1.Location = New System.Drawing.Point(174, 78)
        Me.Combo_l1.Name = "Combo_l1"
        Me.Combo_l1.Size = New System.Drawing.Size(90, 24)
        Me.Combo_l1.Text = "Couleur..."
        '
        'Label_l2
        '
        Me.Label_l2.Location = New System.Drawing.Point(270, 81)
        Me.Label_l2.Name = "Label_l2"
        Me.Label_l2.Size = New System.Drawing.Size(160, 17)
        Me.Label_l2.Text = "Ligne 2 des listes :"
        '
        'Combo_l2
        '
        Me.Combo_l2.Location = New System.Drawing.Point(436, 78)
        Me.Combo_l2.Name = "Combo_l2"
        Me.Combo_l2.Size = New System.Drawing.Size(90, 24)
        Me.Combo_l2.Text = "Couleur..."
        '
        'Check_degrade
        '
        Me.Check_degrade.Location = New System.Drawing.Point(8, 107)
        Me.Check_degrade.Name = "Check_degrade"
        Me.Check_degrade.Size = New System.Drawing.Size(160, 20)
        Me.Check_degrade.Text = "Dégradé"
        '
        'Combo_sens
        '
        Me.Combo_sens.Location = New System.Drawing.Point(174, 107)
        Me.Combo_sens.Name = "Combo_sens"
        Me.Combo_sens.Size = New System.Drawing.Size(120, 21)
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(300, 107)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(200, 20)
        Me.Check2.Text = "Texte en gras"
        '
        'Label_depart
        '
        Me.Label_depart.Location = New System.Drawing.Point(8, 136)
        Me.Label_depart.Name = "Label_depart"
        Me.Label_depart.Size = New System.Drawing.Size(160, 17)
        Me.Label_depart.Text = "Couleur de départ :"
        '
        'panel_depart
        '
        Me.panel_depart.Location = New System.Drawing.Point(174, 133)
        Me.panel_depart.Name = "panel_depart"
        Me.panel_depart.Size = New System.Drawing.Size(90, 24)
        Me.panel_depart.Text = "Couleur..."
        '
        'Label_arrivee
        '
        Me.Label_arrivee.Location = New System.Drawing.Point(270, 136)
        Me.Label_arrivee.Name = "Label_arrivee"
        Me.Label_arrivee.Size = New System.Drawing.Size(160, 17)
        Me.Label_arrivee.Text = "Couleur d'arrivée :"
        '
        'panel_arrivee
        '
        Me.panel_arrivee.Location = New System.Drawing.Point(436, 133)
        Me.panel_arrivee.Name = "panel_arrivee"
        Me.panel_arrivee.Size = New System.Drawing.Size(90, 24)
        Me.panel_arrivee.Text = "Couleur..."
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(8, 162)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(160, 20)
        Me.Check1.Text = "Image de fond :"
        '
        'Text_Picture_degrade
        '
        Me.Text_Picture_degrade.Location = New System.Drawing.Point(174, 162)
        Me.Text_Picture_degrade.Name = "Text_Picture_degrade"
        Me.Text_Picture_degrade.Size = New System.Drawing.Size(250, 20)
        '
        'btparcourir
        '
        Me.btparcourir.Location = New System.Drawing.Point(430, 162)
        Me.btparcourir.Name = "btparcourir"
        Me.btparcourir.Size = New System.Drawing.Size(90, 24)
        Me.btparcourir.Text = "Parcourir..."
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 194)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(160, 17)
        Me.Label23.Text = "Affichage de l'image :"
        '
        'Combo_type_image
        '
        Me.Combo_type_image.Location = New System.Drawing.Point(174, 191)
        Me.Combo_type_image.Name = "Combo_type_image"
        Me.Combo_type_image.Size = New System.Drawing.Size(150, 21)
        '
        'Label_Picture_degrade
        '
        Me.Label_Picture_degrade.Location = New System.Drawing.Point(8, 217)
        Me.Label_Picture_degrade.Name = "Label_Picture_degrade"
        Me.Label_Picture_degrade.Size = New System.Drawing.Size(300, 20)
        '
        'Picture_degrade
        '
        Me.Picture_degrade.Location = New System.Drawing.Point(314, 217)
        Me.Picture_degrade.Name = "Picture_degrade"
        Me.Picture_degrade.Size = New System.Drawing.Size(60, 40)
        '
        'SSPanel_objet
        '
        Me.SSPanel_objet.Location = New System.Drawing.Point(380, 220)
        Me.SSPanel_objet.Name = "SSPanel_objet"
        Me.SSPanel_objet.Size = New System.Drawing.Size(200, 17)
        Me.SSPanel_objet.Text = "Aperçu"
        '
        '_SSTab1_TabPage5
        '
        Me._SSTab1_TabPage5.UseVisualStyleBackColor = True
        Me._SSTab1_TabPage5.Name = "_SSTab1_TabPage5"
        Me._SSTab1_TabPage5.Size = New System.Drawing.Size(852, 364)
        Me._SSTab1_TabPage5.Text = "Bouton Suite"
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_0)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_1)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_2)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_3)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_4)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label13_5)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_0)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave0)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose0)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu0)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect0)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext0)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_1)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave1)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose1)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu1)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect1)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext1)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_2)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave2)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose2)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu2)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect2)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext2)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_3)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave3)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose3)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu3)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect3)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext3)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_4)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave4)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose4)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu4)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect4)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext4)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_5)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave5)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose5)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu5)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect5)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext5)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_6)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave6)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose6)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu6)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect6)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext6)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_7)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave7)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose7)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu7)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect7)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext7)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_8)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave8)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose8)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu8)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect8)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext8)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label12_9)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tsave9)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tclose9)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tvisu9)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tdirect9)
        Me._SSTab1_TabPage5.Controls.Add(Me.Tnext9)
        Me._SSTab1_TabPage5.Controls.Add(Me.List1)
        '
        '_Label13_0
        '
        Me._Label13_0.Location = New System.Drawing.Point(8, 7)
        Me._Label13_0.Name = "_Label13_0"
        Me._Label13_0.Size = New System.Drawing.Size(120, 17)
        Me._Label13_0.Text = "Écran"
        '
        '_Label13_1
        '
        Me._Label13_1.Location = New System.Drawing.Point(134, 7)
        Me._Label13_1.Name = "_Label13_1"
        Me._Label13_1.Size = New System.Drawing.Size(90, 17)
        Me._Label13_1.Text = "Enregistrer"
        '
        '_Label13_2
        '
        Me._Label13_2.Location = New System.Drawing.Point(230, 7)
        Me._Label13_2.Name = "_Label13_2"
        Me._Label13_2.Size = New System.Drawing.Size(90, 17)
        Me._Label13_2.Text = "Fermer"
        '
        '_Label13_3
        '
        Me._Label13_3.Location = New System.Drawing.Point(326, 7)
        Me._Label13_3.Name = "_Label13_3"
        Me._Label13_3.Size = New System.Drawing.Size(90, 17)
        Me._Label13_3.Text = "Aperçu"
        '
        '_Label13_4
        '
        Me._Label13_4.Location = New System.Drawing.Point(422, 7)
        Me._Label13_4.Name = "_Label13_4"
        Me._Label13_4.Size = New System.Drawing.Size(90, 17)
        Me._Label13_4.Text = "Impression"
        '
        '_Label13_5
        '
        Me._Label13_5.Location = New System.Drawing.Point(518, 7)
        Me._Label13_5.Name = "_Label13_5"
        Me._Label13_5.Size = New System.Drawing.Size(160, 17)
        Me._Label13_5.Text = "Écran suivant"
        '
        '_Label12_0
        '
        Me._Label12_0.Location = New System.Drawing.Point(8, 32)
        Me._Label12_0.Name = "_Label12_0"
        Me._Label12_0.Size = New System.Drawing.Size(120, 17)
        Me._Label12_0.Text = ""
        '
        'Tsave0
        '
        Me.Tsave0.Location = New System.Drawing.Point(134, 29)
        Me.Tsave0.Name = "Tsave0"
        Me.Tsave0.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose0
        '
        Me.Tclose0.Location = New System.Drawing.Point(230, 29)
        Me.Tclose0.Name = "Tclose0"
        Me.Tclose0.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu0
        '
        Me.Tvisu0.Location = New System.Drawing.Point(326, 29)
        Me.Tvisu0.Name = "Tvisu0"
        Me.Tvisu0.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect0
        '
        Me.Tdirect0.Location = New System.Drawing.Point(422, 29)
        Me.Tdirect0.Name = "Tdirect0"
        Me.Tdirect0.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext0
        '
        Me.Tnext0.Location = New System.Drawing.Point(518, 29)
        Me.Tnext0.Name = "Tnext0"
        Me.Tnext0.Size = New System.Drawing.Size(160, 20)
        '
        '_Label12_1
        '
        Me._Label12_1.Location = New System.Drawing.Point(8, 57)
        Me._Label12_1.Name = "_Label12_1"
        Me._Label12_1.Size = New System.Drawing.Size(120, 17)
        Me._Label12_1.Text = ""
        '
        'Tsave1
        '
        Me.Tsave1.Location = New System.Drawing.Point(134, 54)
        Me.Tsave1.Name = "Tsave1"
        Me.Tsave1.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose1
        '
        Me.Tclose1.Location = New System.Drawing.Point(230, 54)
        Me.Tclose1.Name = "Tclose1"
        Me.Tclose1.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu1
        '
        Me.Tvisu1.Location = New System.Drawing.Point(326, 54)
        Me.Tvisu1.Name = "Tvisu1"
        Me.Tvisu1.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect1
        '
        Me.Tdirect1.Location = New System.Drawing.Point(422, 54)
        Me.Tdirect1.Name = "Tdirect1"
        Me.Tdirect1.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext1
        '
        Me.Tnext1.Location = New System.Drawing.Point(518, 54)
        Me.Tnext1.Name = "Tnext1"
        Me.Tnext1.Size = New System.Drawing.Size(160, 20)
        '
        '_Label12_2
        '
        Me._Label12_2.Location = New System.Drawing.Point(8, 82)
        Me._Label12_2.Name = "_Label12_2"
        Me._Label12_2.Size = New System.Drawing.Size(120, 17)
        Me._Label12_2.Text = ""
        '
        'Tsave2
        '
        Me.Tsave2.Location = New System.Drawing.Point(134, 79)
        Me.Tsave2.Name = "Tsave2"
        Me.Tsave2.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose2
        '
        Me.Tclose2.Location = New System.Drawing.Point(230, 79)
        Me.Tclose2.Name = "Tclose2"
        Me.Tclose2.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu2
        '
        Me.Tvisu2.Location = New System.Drawing.Point(326, 79)
        Me.Tvisu2.Name = "Tvisu2"
        Me.Tvisu2.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect2
        '
        Me.Tdirect2.Location = New System.Drawing.Point(422, 79)
        Me.Tdirect2.Name = "Tdirect2"
        Me.Tdirect2.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext2
        '
        Me.Tnext2.Location = New System.Drawing.Point(518, 79)
        Me.Tnext2.Name = "Tnext2"
        Me.Tnext2.Size = New System.Drawing.Size(160, 20)
        '
        '_Label12_3
        '
        Me._Label12_3.Location = New System.Drawing.Point(8, 107)
        Me._Label12_3.Name = "_Label12_3"
        Me._Label12_3.Size = New System.Drawing.Size(120, 17)
        Me._Label12_3.Text = ""
        '
        'Tsave3
        '
        Me.Tsave3.Location = New System.Drawing.Point(134, 104)
        Me.Tsave3.Name = "Tsave3"
        Me.Tsave3.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose3
        '
        Me.Tclose3.Location = New System.Drawing.Point(230, 104)
        Me.Tclose3.Name = "Tclose3"
        Me.Tclose3.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu3
        '
        Me.Tvisu3.Location = New System.Drawing.Point(326, 104)
        Me.Tvisu3.Name = "Tvisu3"
        Me.Tvisu3.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect3
        '
        Me.Tdirect3.Location = New System.Drawing.Point(422, 104)
        Me.Tdirect3.Name = "Tdirect3"
        Me.Tdirect3.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext3
        '
        Me.Tnext3.Location = New System.Drawing.Point(518, 104)
        Me.Tnext3.Name = "Tnext3"
        Me.Tnext3.Size = New System.Drawing.Size(160, 20)
        '
        '_Label12_4
        '
        Me._Label12_4.Location = New System.Drawing.Point(8, 132)
        Me._Label12_4.Name = "_Label12_4"
        Me._Label12_4.Size = New System.Drawing.Size(120, 17)
        Me._Label12_4.Text = ""
        '
        'Tsave4
        '
        Me.Tsave4.Location = New System.Drawing.Point(134, 129)
        Me.Tsave4.Name = "Tsave4"
        Me.Tsave4.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose4
        '
        Me.Tclose4.Location = New System.Drawing.Point(230, 129)
        Me.Tclose4.Name = "Tclose4"
        Me.Tclose4.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu4
        '
        Me.Tvisu4.Location = New System.Drawing.Point(326, 129)
        Me.Tvisu4.Name = "Tvisu4"
        Me.Tvisu4.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect4
        '
        Me.Tdirect4.Location = New System.Drawing.Point(422, 129)
        Me.Tdirect4.Name = "Tdirect4"
        Me.Tdirect4.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext4
        '
        Me.Tnext4.Location = New System.Drawing.Point(518, 129)
        Me.Tnext4.Name = "Tnext4"
        Me.Tnext4.Size = New System.Drawing.Size(160, 20)
        '
        '_Label12_5
        '
        Me._Label12_5.Location = New System.Drawing.Point(8, 157)
        Me._Label12_5.Name = "_Label12_5"
        Me._Label12_5.Size = New System.Drawing.Size(120, 17)
        Me._Label12_5.Text = ""
        '
        'Tsave5
        '
        Me.Tsave5.Location = New System.Drawing.Point(134, 154)
        Me.Tsave5.Name = "Tsave5"
        Me.Tsave5.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose5
        '
        Me.Tclose5.Location = New System.Drawing.Point(230, 154)
        Me.Tclose5.Name = "Tclose5"
        Me.Tclose5.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu5
        '
        Me.Tvisu5.Location = New System.Drawing.Point(326, 154)
        Me.Tvisu5.Name = "Tvisu5"
        Me.Tvisu5.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect5
        '
        Me.Tdirect5.Location = New System.Drawing.Point(422, 154)
        Me.Tdirect5.Name = "Tdirect5"
        Me.Tdirect5.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext5
        '
        Me.Tnext5.Location = New System.Drawing.Point(518, 154)
        Me.Tnext5.Name = "Tnext5"
        Me.Tnext5.Size = New System.Drawing.Size(160, 20)
        '
        '_Label12_6
        '
        Me._Label12_6.Location = New System.Drawing.Point(8, 182)
        Me._Label12_6.Name = "_Label12_6"
        Me._Label12_6.Size = New System.Drawing.Size(120, 17)
        Me._Label12_6.Text = ""
        '
        'Tsave6
        '
        Me.Tsave6.Location = New System.Drawing.Point(134, 179)
        Me.Tsave6.Name = "Tsave6"
        Me.Tsave6.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose6
        '
        Me.Tclose6.Location = New System.Drawing.Point(230, 179)
        Me.Tclose6.Name = "Tclose6"
        Me.Tclose6.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu6
        '
        Me.Tvisu6.Location = New System.Drawing.Point(326, 179)
        Me.Tvisu6.Name = "Tvisu6"
        Me.Tvisu6.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect6
        '
        Me.Tdirect6.Location = New System.Drawing.Point(422, 179)
        Me.Tdirect6.Name = "Tdirect6"
        Me.Tdirect6.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext6
        '
        Me.Tnext6.Location = New System.Drawing.Point(518, 179)
        Me.Tnext6.Name = "Tnext6"
        Me.Tnext6.Size = New System.Drawing.Size(160, 20)
        '
        '_Label12_7
        '
        Me._Label12_7.Location = New System.Drawing.Point(8, 207)
        Me._Label12_7.Name = "_Label12_7"
        Me._Label12_7.Size = New System.Drawing.Size(120, 17)
        Me._Label12_7.Text = ""
        '
        'Tsave7
        '
        Me.Tsave7.Location = New System.Drawing.Point(134, 204)
        Me.Tsave7.Name = "Tsave7"
        Me.Tsave7.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose7
        '
        Me.Tclose7.Location = New System.Drawing.Point(230, 204)
        Me.Tclose7.Name = "Tclose7"
        Me.Tclose7.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu7
        '
        Me.Tvisu7.Location = New System.Drawing.Point(326, 204)
        Me.Tvisu7.Name = "Tvisu7"
        Me.Tvisu7.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect7
        '
        Me.Tdirect7.Location = New System.Drawing.Point(422, 204)
        Me.Tdirect7.Name = "Tdirect7"
        Me.Tdirect7.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext7
        '
        Me.Tnext7.Location = New System.Drawing.Point(518, 204)
        Me.Tnext7.Name = "Tnext7"
        Me.Tnext7.Size = New System.Drawing.Size(160, 20)
        '
        '_Label12_8
        '
        Me._Label12_8.Location = New System.Drawing.Point(8, 232)
        Me._Label12_8.Name = "_Label12_8"
        Me._Label12_8.Size = New System.Drawing.Size(120, 17)
        Me._Label12_8.Text = ""
        '
        'Tsave8
        '
        Me.Tsave8.Location = New System.Drawing.Point(134, 229)
        Me.Tsave8.Name = "Tsave8"
        Me.Tsave8.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose8
        '
        Me.Tclose8.Location = New System.Drawing.Point(230, 229)
        Me.Tclose8.Name = "Tclose8"
        Me.Tclose8.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu8
        '
        Me.Tvisu8.Location = New System.Drawing.Point(326, 229)
        Me.Tvisu8.Name = "Tvisu8"
        Me.Tvisu8.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect8
        '
        Me.Tdirect8.Location = New System.Drawing.Point(422, 229)
        Me.Tdirect8.Name = "Tdirect8"
        Me.Tdirect8.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext8
        '
        Me.Tnext8.Location = New System.Drawing.Point(518, 229)
        Me.Tnext8.Name = "Tnext8"
        Me.Tnext8.Size = New System.Drawing.Size(160, 20)
        '
        '_Label12_9
        '
        Me._Label12_9.Location = New System.Drawing.Point(8, 257)
        Me._Label12_9.Name = "_Label12_9"
        Me._Label12_9.Size = New System.Drawing.Size(120, 17)
        Me._Label12_9.Text = ""
        '
        'Tsave9
        '
        Me.Tsave9.Location = New System.Drawing.Point(134, 254)
        Me.Tsave9.Name = "Tsave9"
        Me.Tsave9.Size = New System.Drawing.Size(90, 20)
        '
        'Tclose9
        '
        Me.Tclose9.Location = New System.Drawing.Point(230, 254)
        Me.Tclose9.Name = "Tclose9"
        Me.Tclose9.Size = New System.Drawing.Size(90, 20)
        '
        'Tvisu9
        '
        Me.Tvisu9.Location = New System.Drawing.Point(326, 254)
        Me.Tvisu9.Name = "Tvisu9"
        Me.Tvisu9.Size = New System.Drawing.Size(90, 20)
        '
        'Tdirect9
        '
        Me.Tdirect9.Location = New System.Drawing.Point(422, 254)
        Me.Tdirect9.Name = "Tdirect9"
        Me.Tdirect9.Size = New System.Drawing.Size(90, 20)
        '
        'Tnext9
        '
        Me.Tnext9.Location = New System.Drawing.Point(518, 254)
        Me.Tnext9.Name = "Tnext9"
        Me.Tnext9.Size = New System.Drawing.Size(160, 20)
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(8, 279)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(200, 80)
        '
        'pnlBoutons
        '
        Me.pnlBoutons.Location = New System.Drawing.Point(8, 572)
        Me.pnlBoutons.Name = "pnlBoutons"
        Me.pnlBoutons.Size = New System.Drawing.Size(868, 35)
        Me.pnlBoutons.Controls.Add(Me.btOK)
        Me.pnlBoutons.Controls.Add(Me.SSCommand2)
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(600, 6)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(125, 24)
        Me.btOK.Text = "OK"
        '
        'SSCommand2
        '
        Me.SSCommand2.Location = New System.Drawing.Point(731, 6)
        Me.SSCommand2.Name = "SSCommand2"
        Me.SSCommand2.Size = New System.Drawing.Size(125, 24)
        Me.SSCommand2.Text = "Annuler"
        Me._SSTab1_TabPage6.Name = "_SSTab1_TabPage6"
        Me._SSTab1_TabPage6.Visible = False
        Me.File1.Name = "File1"
        Me.File1.Visible = False
        Me.Button1.Name = "Button1"
        Me.Button1.Visible = False
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Visible = False
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Visible = False
        Me.Label38.Name = "Label38"
        Me.Label38.Visible = False
        Me.Label24.Name = "Label24"
        Me.Label24.Visible = False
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
        'form
        '
        Me.ClientSize = New System.Drawing.Size(884, 612)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Formparamprop"
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.pnlBoutons)
        Me.pnlBoutons.ResumeLayout(False)
        Me._SSTab1_TabPage5.ResumeLayout(False)
        Me.grpEcran.ResumeLayout(False)
        Me.SSPanel_degrade.ResumeLayout(False)
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.SSPanelMax.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.FrameDelai.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
