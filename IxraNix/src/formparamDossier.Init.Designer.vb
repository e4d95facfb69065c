Partial Class formparamDossier

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.fraSample4 = New System.Windows.Forms.GroupBox()
        Me._picOptions_3 = New System.Windows.Forms.Panel()
        Me.fraSample3 = New System.Windows.Forms.GroupBox()
        Me._picOptions_2 = New System.Windows.Forms.Panel()
        Me.fraSample2 = New System.Windows.Forms.GroupBox()
        Me._picOptions_1 = New System.Windows.Forms.Panel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me._Label2_11 = New System.Windows.Forms.Label()
        Me._Label2_18 = New System.Windows.Forms.Label()
        Me._Label2_19 = New System.Windows.Forms.Label()
        Me._Label2_23 = New System.Windows.Forms.Label()
        Me._Labelder_0 = New System.Windows.Forms.Label()
        Me._Labelder_1 = New System.Windows.Forms.Label()
        Me.SSCheckAcc = New System.Windows.Forms.CheckBox()
        Me.SSCheck_cpville = New System.Windows.Forms.CheckBox()
        Me.SSCheck8 = New System.Windows.Forms.CheckBox()
        Me.SSCheckder = New System.Windows.Forms.CheckBox()
        Me.SSCheck9 = New System.Windows.Forms.CheckBox()
        Me.SSPaneldeces = New System.Windows.Forms.Button()
        Me.SSCheck1 = New System.Windows.Forms.CheckBox()
        Me.SSCheck14 = New System.Windows.Forms.CheckBox()
        Me.SSCheck13 = New System.Windows.Forms.CheckBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Text13 = New System.Windows.Forms.TextBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Comboder = New System.Windows.Forms.ComboBox()
        Me._SSTab3_TabPage0 = New System.Windows.Forms.TabPage()
        Me._Text_tel_7 = New System.Windows.Forms.TextBox()
        Me._Tooltip_tel_7 = New System.Windows.Forms.TextBox()
        Me._Text_tel_6 = New System.Windows.Forms.TextBox()
        Me._Tooltip_tel_6 = New System.Windows.Forms.TextBox()
        Me._Text_tel_5 = New System.Windows.Forms.TextBox()
        Me._Tooltip_tel_5 = New System.Windows.Forms.TextBox()
        Me._Text_tel_4 = New System.Windows.Forms.TextBox()
        Me._Tooltip_tel_4 = New System.Windows.Forms.TextBox()
        Me._Tooltip_tel_3 = New System.Windows.Forms.TextBox()
        Me._Tooltip_tel_2 = New System.Windows.Forms.TextBox()
        Me._Tooltip_tel_1 = New System.Windows.Forms.TextBox()
        Me._Tooltip_tel_0 = New System.Windows.Forms.TextBox()
        Me._Text_tel_3 = New System.Windows.Forms.TextBox()
        Me._Text_tel_2 = New System.Windows.Forms.TextBox()
        Me._Text_tel_1 = New System.Windows.Forms.TextBox()
        Me._Text_tel_0 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._Label2_17 = New System.Windows.Forms.Label()
        Me._Label2_16 = New System.Windows.Forms.Label()
        Me._Label2_13 = New System.Windows.Forms.Label()
        Me._Label2_12 = New System.Windows.Forms.Label()
        Me._Label2_10 = New System.Windows.Forms.Label()
        Me._Label2_6 = New System.Windows.Forms.Label()
        Me._Label2_9 = New System.Windows.Forms.Label()
        Me._Label2_8 = New System.Windows.Forms.Label()
        Me._Label2_7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._Label2_5 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.SSPanel4 = New System.Windows.Forms.Button()
        Me.SSCheck7 = New System.Windows.Forms.CheckBox()
        Me.SSCheck3 = New System.Windows.Forms.CheckBox()
        Me.SSCheck10 = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me._Text_free_3 = New System.Windows.Forms.TextBox()
        Me._Text_free_2 = New System.Windows.Forms.TextBox()
        Me._Text_free_1 = New System.Windows.Forms.TextBox()
        Me._Text_free_0 = New System.Windows.Forms.TextBox()
        Me._CheckFree_0 = New System.Windows.Forms.CheckBox()
        Me._CheckFree_1 = New System.Windows.Forms.CheckBox()
        Me._CheckFree_2 = New System.Windows.Forms.CheckBox()
        Me._CheckFree_3 = New System.Windows.Forms.CheckBox()
        Me._Label2_21 = New System.Windows.Forms.Label()
        Me._Label2_22 = New System.Windows.Forms.Label()
        Me.FrameFree = New System.Windows.Forms.GroupBox()
        Me._SSTab3_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SSPanel6 = New System.Windows.Forms.Panel()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me._Command1_1 = New System.Windows.Forms.Button()
        Me.Command6 = New System.Windows.Forms.Button()
        Me._Option3_1 = New System.Windows.Forms.RadioButton()
        Me._Option3_0 = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._Frame5_0 = New System.Windows.Forms.GroupBox()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Bt_FileExport = New System.Windows.Forms.Button()
        Me.text_export = New System.Windows.Forms.TextBox()
        Me._Command1_0 = New System.Windows.Forms.Button()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._Label2_15 = New System.Windows.Forms.Label()
        Me._Label2_20 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SSFrame1 = New System.Windows.Forms.GroupBox()
        Me.SSCheckSuivi = New System.Windows.Forms.CheckBox()
        Me.SSCheckAltColorList = New System.Windows.Forms.CheckBox()
        Me.SSCheckColorItem = New System.Windows.Forms.CheckBox()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me._Label2_1 = New System.Windows.Forms.Label()
        Me._SSTab3_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label_Rnom = New System.Windows.Forms.Label()
        Me._Label2_2 = New System.Windows.Forms.Label()
        Me._Label2_3 = New System.Windows.Forms.Label()
        Me._Label2_4 = New System.Windows.Forms.Label()
        Me.Label_slider = New System.Windows.Forms.Label()
        Me.SSCheck_slider = New System.Windows.Forms.CheckBox()
        Me.SSCheck_NP = New System.Windows.Forms.CheckBox()
        Me.SSCheck6 = New System.Windows.Forms.CheckBox()
        Me.SSCheck_Rnomassu = New System.Windows.Forms.CheckBox()
        Me.SSCheck_Rnomjf = New System.Windows.Forms.CheckBox()
        Me.Text15 = New System.Windows.Forms.TextBox()
        Me.Combo18 = New System.Windows.Forms.ComboBox()
        Me.Text28 = New System.Windows.Forms.TextBox()
        Me._SSTab3_TabPage3 = New System.Windows.Forms.TabPage()
        Me._Label2_14 = New System.Windows.Forms.Label()
        Me.Combo_onglet = New System.Windows.Forms.ComboBox()
        Me.Checkrester = New System.Windows.Forms.CheckBox()
        Me._Text12_0 = New System.Windows.Forms.TextBox()
        Me._Text12_1 = New System.Windows.Forms.TextBox()
        Me._Text12_2 = New System.Windows.Forms.TextBox()
        Me._Text12_3 = New System.Windows.Forms.TextBox()
        Me._Text12_4 = New System.Windows.Forms.TextBox()
        Me._Text12_6 = New System.Windows.Forms.TextBox()
        Me._Text12_5 = New System.Windows.Forms.TextBox()
        Me.CheckAantefocus = New System.Windows.Forms.CheckBox()
        Me._SSCheck2_6 = New System.Windows.Forms.CheckBox()
        Me._SSCheck2_5 = New System.Windows.Forms.CheckBox()
        Me._SSCheck2_4 = New System.Windows.Forms.CheckBox()
        Me._SSCheck2_3 = New System.Windows.Forms.CheckBox()
        Me._SSCheck2_2 = New System.Windows.Forms.CheckBox()
        Me._SSCheck2_1 = New System.Windows.Forms.CheckBox()
        Me._SSCheck2_0 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._SSTab3_TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SSCheck5 = New System.Windows.Forms.CheckBox()
        Me.SSCheck4 = New System.Windows.Forms.CheckBox()
        Me.Text35 = New System.Windows.Forms.TextBox()
        Me.Text34 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me._SSTab3_TabPage5 = New System.Windows.Forms.TabPage()
        Me.SSTab3 = New System.Windows.Forms.TabControl()
        Me.SSPanelcolorlist_2 = New Button()
        Me.SSPanelcolorlist_1 = New Button()
        Me.Label12 = New Label()
        Me.Combo9 = New ComboBox()
        Me.SSCheck_Accent = New CheckBox()
        Me.Label14 = New Label()
        Me.ComboTitre = New ComboBox()
        Me.Label15 = New Label()
        Me.Label16 = New Label()
        Me.Label17 = New Label()
        Me.Option0 = New RadioButton()
        Me.CheckAge = New CheckBox()
        Me.btsupprimer = New Button()
        Me.TabPage1 = New TabPage()
        Me.cbAffMajAutoVSM = New ComboBox()
        Me.lblAffMajAutoVSM = New Label()
        Me.cbPatientsVSM = New ComboBox()
        Me.lblPatientsVSM = New Label()
        Me.lblFreqVSM = New Label()
        Me.cbFreqVSM = New ComboBox()
        Me.SSCheck_actualiser = New CheckBox()
        Me.Label18 = New Label()
        Me.btAfficheListe = New Button()
        Me.btPathologies = New Button()
        Me.Liste = New TreeView()
        Me.cbProtocole = New CheckBox()
        Me.Label19 = New Label()
        Me.CB_formaTEL = New CheckBox()
        Me.Option3I = New RadioButton()
        Me.CheckLieuNaissMaj = New CheckBox()
        Me.CheckLieuNaissNew = New CheckBox()
        Me.ImageList1 = New ImageList(Me.components)
        Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Frame5 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Labelder = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Option3 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.SSCheck2 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.SSPanelcolorlist = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.Text12 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text_free = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text_tel = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Tooltip_tel = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.SSTab3.SuspendLayout()
        Me._SSTab3_TabPage0.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.fraSample2.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me._SSTab3_TabPage1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.fraSample3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.FrameFree.SuspendLayout()
        Me._SSTab3_TabPage2.SuspendLayout()
        Me.fraSample4.SuspendLayout()
        Me.SSFrame1.SuspendLayout()
        Me._Frame5_0.SuspendLayout()
        Me.SSPanel6.SuspendLayout()
        Me._SSTab3_TabPage3.SuspendLayout()
        Me._SSTab3_TabPage4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me._SSTab3_TabPage5.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab3
        '
        Me.SSTab3.Location = New System.Drawing.Point(8, 8)
        Me.SSTab3.Name = "SSTab3"
        Me.SSTab3.Size = New System.Drawing.Size(868, 560)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage0)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage1)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage2)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage3)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage4)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage5)
        Me.SSTab3.Controls.Add(Me.TabPage1)
        '
        '_SSTab3_TabPage0
        '
        Me._SSTab3_TabPage0.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage0.Name = "_SSTab3_TabPage0"
        Me._SSTab3_TabPage0.Size = New System.Drawing.Size(852, 366)
        Me._SSTab3_TabPage0.Text = "Dossier"
        Me._SSTab3_TabPage0.Controls.Add(Me.Frame3)
        Me._SSTab3_TabPage0.Controls.Add(Me.fraSample2)
        '
        'Frame3
        '
        Me.Frame3.Location = New System.Drawing.Point(8, 4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(420, 357)
        Me.Frame3.Text = "Dossier patient"
        Me.Frame3.Controls.Add(Me.SSCheck9)
        Me.Frame3.Controls.Add(Me.SSCheck1)
        Me.Frame3.Controls.Add(Me.SSCheck14)
        Me.Frame3.Controls.Add(Me.SSCheck8)
        Me.Frame3.Controls.Add(Me.SSCheck_cpville)
        Me.Frame3.Controls.Add(Me.SSCheck13)
        Me.Frame3.Controls.Add(Me._Label2_11)
        Me.Frame3.Controls.Add(Me.Combo2)
        Me.Frame3.Controls.Add(Me._Label2_18)
        Me.Frame3.Controls.Add(Me.Text13)
        Me.Frame3.Controls.Add(Me._Label2_19)
        Me.Frame3.Controls.Add(Me.Text5)
        Me.Frame3.Controls.Add(Me._Labelder_0)
        Me.Frame3.Controls.Add(Me.Comboder)
        Me.Frame3.Controls.Add(Me._Labelder_1)
        Me.Frame3.Controls.Add(Me.SSCheckder)
        Me.Frame3.Controls.Add(Me.SSCheckAcc)
        Me.Frame3.Controls.Add(Me._Label2_23)
        Me.Frame3.Controls.Add(Me.SSPaneldeces)
        '
        'SSCheck9
        '
        Me.SSCheck9.Location = New System.Drawing.Point(8, 20)
        Me.SSCheck9.Name = "SSCheck9"
        Me.SSCheck9.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck9.Text = "Signaler un doublon (nom et prénom)"
        '
        'SSCheck1
        '
        Me.SSCheck1.Location = New System.Drawing.Point(8, 45)
        Me.SSCheck1.Name = "SSCheck1"
        Me.SSCheck1.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck1.Text = "Doublon : comparer aussi la date de naissance"
        '
        'SSCheck14
        '
        Me.SSCheck14.Location = New System.Drawing.Point(8, 70)
        Me.SSCheck14.Name = "SSCheck14"
        Me.SSCheck14.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck14.Text = "Date de naissance : saisie avec +"
        '
        'SSCheck8
        '
        Me.SSCheck8.Location = New System.Drawing.Point(8, 95)
        Me.SSCheck8.Name = "SSCheck8"
        Me.SSCheck8.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck8.Text = "Bouton Suite dans le dossier"
        '
        'SSCheck_cpville
        '
        Me.SSCheck_cpville.Location = New System.Drawing.Point(8, 120)
        Me.SSCheck_cpville.Name = "SSCheck_cpville"
        Me.SSCheck_cpville.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck_cpville.Text = "Contrôler le code postal et la ville"
        '
        'SSCheck13
        '
        Me.SSCheck13.Location = New System.Drawing.Point(8, 145)
        Me.SSCheck13.Name = "SSCheck13"
        Me.SSCheck13.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck13.Text = "Archiver avant de supprimer"
        '
        '_Label2_11
        '
        Me._Label2_11.Location = New System.Drawing.Point(8, 173)
        Me._Label2_11.Name = "_Label2_11"
        Me._Label2_11.Size = New System.Drawing.Size(180, 17)
        Me._Label2_11.Text = "Numéro de dossier :"
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(194, 170)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(80, 21)
        '
        '_Label2_18
        '
        Me._Label2_18.Location = New System.Drawing.Point(8, 199)
        Me._Label2_18.Name = "_Label2_18"
        Me._Label2_18.Size = New System.Drawing.Size(180, 17)
        Me._Label2_18.Text = "Option du dossier :"
        '
        'Text13
        '
        Me.Text13.Location = New System.Drawing.Point(194, 196)
        Me.Text13.Name = "Text13"
        Me.Text13.Size = New System.Drawing.Size(200, 20)
        '
        '_Label2_19
        '
        Me._Label2_19.Location = New System.Drawing.Point(8, 224)
        Me._Label2_19.Name = "_Label2_19"
        Me._Label2_19.Size = New System.Drawing.Size(180, 17)
        Me._Label2_19.Text = "Titre de la liste des soins :"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(194, 221)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(200, 20)
        '
        '_Labelder_0
        '
        Me._Labelder_0.Location = New System.Drawing.Point(8, 249)
        Me._Labelder_0.Name = "_Labelder_0"
        Me._Labelder_0.Size = New System.Drawing.Size(180, 17)
        Me._Labelder_0.Text = "Derniers dossiers :"
        '
        'Comboder
        '
        Me.Comboder.Location = New System.Drawing.Point(194, 246)
        Me.Comboder.Name = "Comboder"
        Me.Comboder.Size = New System.Drawing.Size(60, 21)
        '
        '_Labelder_1
        '
        Me._Labelder_1.Location = New System.Drawing.Point(260, 249)
        Me._Labelder_1.Name = "_Labelder_1"
        Me._Labelder_1.Size = New System.Drawing.Size(120, 17)
        Me._Labelder_1.Text = "dossiers"
        '
        'SSCheckder
        '
        Me.SSCheckder.Location = New System.Drawing.Point(8, 272)
        Me.SSCheckder.Name = "SSCheckder"
        Me.SSCheckder.Size = New System.Drawing.Size(400, 20)
        Me.SSCheckder.Text = "Derniers dossiers : ceux enregistrés"
        '
        'SSCheckAcc
        '
        Me.SSCheckAcc.Location = New System.Drawing.Point(8, 297)
        Me.SSCheckAcc.Name = "SSCheckAcc"
        Me.SSCheckAcc.Size = New System.Drawing.Size(400, 20)
        Me.SSCheckAcc.Text = "Derniers dossiers : ceux ouverts"
        '
        '_Label2_23
        '
        Me._Label2_23.Location = New System.Drawing.Point(8, 325)
        Me._Label2_23.Name = "_Label2_23"
        Me._Label2_23.Size = New System.Drawing.Size(180, 17)
        Me._Label2_23.Text = "Couleur des décédés :"
        '
        'SSPaneldeces
        '
        Me.SSPaneldeces.Location = New System.Drawing.Point(194, 322)
        Me.SSPaneldeces.Name = "SSPaneldeces"
        Me.SSPaneldeces.Size = New System.Drawing.Size(90, 24)
        Me.SSPaneldeces.Text = "Couleur..."
        '
        'fraSample2
        '
        Me.fraSample2.Location = New System.Drawing.Point(434, 4)
        Me.fraSample2.Name = "fraSample2"
        Me.fraSample2.Size = New System.Drawing.Size(420, 261)
        Me.fraSample2.Text = "Nouveau dossier"
        Me.fraSample2.Controls.Add(Me.Label14)
        Me.fraSample2.Controls.Add(Me._picOptions_1)
        Me.fraSample2.Controls.Add(Me.Label15)
        Me.fraSample2.Controls.Add(Me.ComboTitre)
        Me.fraSample2.Controls.Add(Me.CheckLieuNaissNew)
        Me.fraSample2.Controls.Add(Me.CheckLieuNaissMaj)
        Me.fraSample2.Controls.Add(Me.SSCheck_actualiser)
        Me.fraSample2.Controls.Add(Me.CheckAge)
        Me.fraSample2.Controls.Add(Me.CB_formaTEL)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(180, 17)
        Me.Label14.Text = "Sexe par défaut :"
        '
        '_picOptions_1
        '
        Me._picOptions_1.Location = New System.Drawing.Point(8, 45)
        Me._picOptions_1.Name = "_picOptions_1"
        Me._picOptions_1.Size = New System.Drawing.Size(400, 54)
        Me._picOptions_1.Controls.Add(Me.Option1)
        Me._picOptions_1.Controls.Add(Me.Option2)
        Me._picOptions_1.Controls.Add(Me.Option0)
        Me._picOptions_1.Controls.Add(Me.Option3I)
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(0, 4)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(190, 20)
        Me.Option1.Text = "Masculin"
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(196, 4)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(190, 20)
        Me.Option2.Text = "Féminin"
        '
        'Option0
        '
        Me.Option0.Location = New System.Drawing.Point(0, 29)
        Me.Option0.Name = "Option0"
        Me.Option0.Size = New System.Drawing.Size(190, 20)
        Me.Option0.Text = "Non précisé"
        '
        'Option3I
        '
        Me.Option3I.Location = New System.Drawing.Point(196, 29)
        Me.Option3I.Name = "Option3I"
        Me.Option3I.Size = New System.Drawing.Size(190, 20)
        Me.Option3I.Text = "Indéterminé"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 107)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(180, 17)
        Me.Label15.Text = "Titre par défaut :"
        '
        'ComboTitre
        '
        Me.ComboTitre.Location = New System.Drawing.Point(194, 104)
        Me.ComboTitre.Name = "ComboTitre"
        Me.ComboTitre.Size = New System.Drawing.Size(150, 21)
        '
        'CheckLieuNaissNew
        '
        Me.CheckLieuNaissNew.Location = New System.Drawing.Point(8, 130)
        Me.CheckLieuNaissNew.Name = "CheckLieuNaissNew"
        Me.CheckLieuNaissNew.Size = New System.Drawing.Size(400, 20)
        Me.CheckLieuNaissNew.Text = "Lieu de naissance demandé à la création"
        '
        'CheckLieuNaissMaj
        '
        Me.CheckLieuNaissMaj.Location = New System.Drawing.Point(8, 155)
        Me.CheckLieuNaissMaj.Name = "CheckLieuNaissMaj"
        Me.CheckLieuNaissMaj.Size = New System.Drawing.Size(400, 20)
        Me.CheckLieuNaissMaj.Text = "Lieu de naissance demandé à la modification"
        '
        'SSCheck_actualiser
        '
        Me.SSCheck_actualiser.Location = New System.Drawing.Point(8, 180)
        Me.SSCheck_actualiser.Name = "SSCheck_actualiser"
        Me.SSCheck_actualiser.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck_actualiser.Text = "Actualiser les données physiologiques"
        '
        'CheckAge
        '
        Me.CheckAge.Location = New System.Drawing.Point(8, 205)
        Me.CheckAge.Name = "CheckAge"
        Me.CheckAge.Size = New System.Drawing.Size(400, 20)
        Me.CheckAge.Text = "Afficher l'âge du patient"
        '
        'CB_formaTEL
        '
        Me.CB_formaTEL.Location = New System.Drawing.Point(8, 230)
        Me.CB_formaTEL.Name = "CB_formaTEL"
        Me.CB_formaTEL.Size = New System.Drawing.Size(400, 20)
        Me.CB_formaTEL.Text = "Mettre en forme les numéros de téléphone"
        '
        '_SSTab3_TabPage1
        '
        Me._SSTab3_TabPage1.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage1.Name = "_SSTab3_TabPage1"
        Me._SSTab3_TabPage1.Size = New System.Drawing.Size(852, 306)
        Me._SSTab3_TabPage1.Text = "Téléphones et zones"
        Me._SSTab3_TabPage1.Controls.Add(Me.Frame4)
        Me._SSTab3_TabPage1.Controls.Add(Me.fraSample3)
        '
        'Frame4
        '
        Me.Frame4.Location = New System.Drawing.Point(8, 4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(420, 251)
        Me.Frame4.Text = "Téléphones supplémentaires"
        Me.Frame4.Controls.Add(Me.Label5)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.Controls.Add(Me._Label2_5)
        Me.Frame4.Controls.Add(Me._Text_tel_0)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_0)
        Me.Frame4.Controls.Add(Me._Label2_6)
        Me.Frame4.Controls.Add(Me._Text_tel_1)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_1)
        Me.Frame4.Controls.Add(Me._Label2_7)
        Me.Frame4.Controls.Add(Me._Text_tel_2)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_2)
        Me.Frame4.Controls.Add(Me._Label2_8)
        Me.Frame4.Controls.Add(Me._Text_tel_3)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_3)
        Me.Frame4.Controls.Add(Me._Label2_9)
        Me.Frame4.Controls.Add(Me._Text_tel_4)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_4)
        Me.Frame4.Controls.Add(Me._Label2_10)
        Me.Frame4.Controls.Add(Me._Text_tel_5)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_5)
        Me.Frame4.Controls.Add(Me._Label2_12)
        Me.Frame4.Controls.Add(Me._Text_tel_6)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_6)
        Me.Frame4.Controls.Add(Me._Label2_13)
        Me.Frame4.Controls.Add(Me._Text_tel_7)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_7)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 17)
        Me.Label5.Text = "Libellé"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(164, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(230, 17)
        Me.Label6.Text = "Info-bulle"
        '
        '_Label2_5
        '
        Me._Label2_5.Location = New System.Drawing.Point(8, 48)
        Me._Label2_5.Name = "_Label2_5"
        Me._Label2_5.Size = New System.Drawing.Size(50, 17)
        Me._Label2_5.Text = "Tél. 1 :"
        '
        '_Text_tel_0
        '
        Me._Text_tel_0.Location = New System.Drawing.Point(64, 45)
        Me._Text_tel_0.Name = "_Text_tel_0"
        Me._Text_tel_0.Size = New System.Drawing.Size(150, 20)
        '
        '_Tooltip_tel_0
        '
        Me._Tooltip_tel_0.Location = New System.Drawing.Point(220, 45)
        Me._Tooltip_tel_0.Name = "_Tooltip_tel_0"
        Me._Tooltip_tel_0.Size = New System.Drawing.Size(200, 20)
        '
        '_Label2_6
        '
        Me._Label2_6.Location = New System.Drawing.Point(8, 73)
        Me._Label2_6.Name = "_Label2_6"
        Me._Label2_6.Size = New System.Drawing.Size(50, 17)
        Me._Label2_6.Text = "Tél. 2 :"
        '
        '_Text_tel_1
        '
        Me._Text_tel_1.Location = New System.Drawing.Point(64, 70)
        Me._Text_tel_1.Name = "_Text_tel_1"
        Me._Text_tel_1.Size = New System.Drawing.Size(150, 20)
        '
        '_Tooltip_tel_1
        '
        Me._Tooltip_tel_1.Location = New System.Drawing.Point(220, 70)
        Me._Tooltip_tel_1.Name = "_Tooltip_tel_1"
        Me._Tooltip_tel_1.Size = New System.Drawing.Size(200, 20)
        '
        '_Label2_7
        '
        Me._Label2_7.Location = New System.Drawing.Point(8, 98)
        Me._Label2_7.Name = "_Label2_7"
        Me._Label2_7.Size = New System.Drawing.Size(50, 17)
        Me._Label2_7.Text = "Tél. 3 :"
        '
        '_Text_tel_2
        '
        Me._Text_tel_2.Location = New System.Drawing.Point(64, 95)
        Me._Text_tel_2.Name = "_Text_tel_2"
        Me._Text_tel_2.Size = New System.Drawing.Size(150, 20)
        '
        '_Tooltip_tel_2
        '
        Me._Tooltip_tel_2.Location = New System.Drawing.Point(220, 95)
        Me._Tooltip_tel_2.Name = "_Tooltip_tel_2"
        Me._Tooltip_tel_2.Size = New System.Drawing.Size(200, 20)
        '
        '_Label2_8
        '
        Me._Label2_8.Location = New System.Drawing.Point(8, 123)
        Me._Label2_8.Name = "_Label2_8"
        Me._Label2_8.Size = New System.Drawing.Size(50, 17)
        Me._Label2_8.Text = "Tél. 4 :"
        '
        '_Text_tel_3
        '
        Me._Text_tel_3.Location = New System.Drawing.Point(64, 120)
        Me._Text_tel_3.Name = "_Text_tel_3"
        Me._Text_tel_3.Size = New System.Drawing.Size(150, 20)
        '
        '_Tooltip_tel_3
        '
        Me._Tooltip_tel_3.Location = New System.Drawing.Point(220, 120)
        Me._Tooltip_tel_3.Name = "_Tooltip_tel_3"
        Me._Tooltip_tel_3.Size = New System.Drawing.Size(200, 20)
        '
        '_Label2_9
        '
        Me._Label2_9.Location = New System.Drawing.Point(8, 148)
        Me._Label2_9.Name = "_Label2_9"
        Me._Label2_9.Size = New System.Drawing.Size(50, 17)
        Me._Label2_9.Text = "Tél. 5 :"
        '
        '_Text_tel_4
        '
        Me._Text_tel_4.Location = New System.Drawing.Point(64, 145)
        Me._Text_tel_4.Name = "_Text_tel_4"
        Me._Text_tel_4.Size = New System.Drawing.Size(150, 20)
        '
        '_Tooltip_tel_4
        '
        Me._Tooltip_tel_4.Location = New System.Drawing.Point(220, 145)
        Me._Tooltip_tel_4.Name = "_Tooltip_tel_4"
        Me._Tooltip_tel_4.Size = New System.Drawing.Size(200, 20)
        '
        '_Label2_10
        '
        Me._Label2_10.Location = New System.Drawing.Point(8, 173)
        Me._Label2_10.Name = "_Label2_10"
        Me._Label2_10.Size = New System.Drawing.Size(50, 17)
        Me._Label2_10.Text = "Tél. 6 :"
        '
        '_Text_tel_5
        '
        Me._Text_tel_5.Location = New System.Drawing.Point(64, 170)
        Me._Text_tel_5.Name = "_Text_tel_5"
        Me._Text_tel_5.Size = New System.Drawing.Size(150, 20)
        '
        '_Tooltip_tel_5
        '
        Me._Tooltip_tel_5.Location = New System.Drawing.Point(220, 170)
        Me._Tooltip_tel_5.Name = "_Tooltip_tel_5"
        Me._Tooltip_tel_5.Size = New System.Drawing.Size(200, 20)
        '
        '_Label2_12
        '
        Me._Label2_12.Location = New System.Drawing.Point(8, 198)
        Me._Label2_12.Name = "_Label2_12"
        Me._Label2_12.Size = New System.Drawing.Size(50, 17)
        Me._Label2_12.Text = "Tél. 7 :"
        '
        '_Text_tel_6
        '
        Me._Text_tel_6.Location = New System.Drawing.Point(64, 195)
        Me._Text_tel_6.Name = "_Text_tel_6"
        Me._Text_tel_6.Size = New System.Drawing.Size(150, 20)
        '
        '_Tooltip_tel_6
        '
        Me._Tooltip_tel_6.Location = New System.Drawing.Point(220, 195)
        Me._Tooltip_tel_6.Name = "_Tooltip_tel_6"
        Me._Tooltip_tel_6.Size = New System.Drawing.Size(200, 20)
        '
        '_Label2_13
        '
        Me._Label2_13.Location = New System.Drawing.Point(8, 223)
        Me._Label2_13.Name = "_Label2_13"
        Me._Label2_13.Size = New System.Drawing.Size(50, 17)
        Me._Label2_13.Text = "Tél. 8 :"
        '
        '_Text_tel_7
        '
        Me._Text_tel_7.Location = New System.Drawing.Point(64, 220)
        Me._Text_tel_7.Name = "_Text_tel_7"
        Me._Text_tel_7.Size = New System.Drawing.Size(150, 20)
        '
        '_Tooltip_tel_7
        '
        Me._Tooltip_tel_7.Location = New System.Drawing.Point(220, 220)
        Me._Tooltip_tel_7.Name = "_Tooltip_tel_7"
        Me._Tooltip_tel_7.Size = New System.Drawing.Size(200, 20)
        '
        'fraSample3
        '
        Me.fraSample3.Location = New System.Drawing.Point(434, 4)
        Me.fraSample3.Name = "fraSample3"
        Me.fraSample3.Size = New System.Drawing.Size(420, 297)
        Me.fraSample3.Text = ""
        Me.fraSample3.Controls.Add(Me.Frame2)
        Me.fraSample3.Controls.Add(Me.FrameFree)
        '
        'Frame2
        '
        Me.Frame2.Location = New System.Drawing.Point(8, 0)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(420, 130)
        Me.Frame2.Text = "Convention"
        Me.Frame2.Controls.Add(Me.SSCheck3)
        Me.Frame2.Controls.Add(Me.SSCheck7)
        Me.Frame2.Controls.Add(Me.SSCheck10)
        Me.Frame2.Controls.Add(Me._Label2_16)
        Me.Frame2.Controls.Add(Me.SSPanel4)
        '
        'SSCheck3
        '
        Me.SSCheck3.Location = New System.Drawing.Point(8, 20)
        Me.SSCheck3.Name = "SSCheck3"
        Me.SSCheck3.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck3.Text = "Gérer la convention"
        '
        'SSCheck7
        '
        Me.SSCheck7.Location = New System.Drawing.Point(8, 45)
        Me.SSCheck7.Name = "SSCheck7"
        Me.SSCheck7.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck7.Text = "Couleur selon la convention"
        '
        'SSCheck10
        '
        Me.SSCheck10.Location = New System.Drawing.Point(8, 70)
        Me.SSCheck10.Name = "SSCheck10"
        Me.SSCheck10.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck10.Text = "Afficher les non conventionnés"
        '
        '_Label2_16
        '
        Me._Label2_16.Location = New System.Drawing.Point(8, 98)
        Me._Label2_16.Name = "_Label2_16"
        Me._Label2_16.Size = New System.Drawing.Size(180, 17)
        Me._Label2_16.Text = "Couleur :"
        '
        'SSPanel4
        '
        Me.SSPanel4.Location = New System.Drawing.Point(194, 95)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(90, 24)
        Me.SSPanel4.Text = "Couleur..."
        '
        'FrameFree
        '
        Me.FrameFree.Location = New System.Drawing.Point(8, 135)
        Me.FrameFree.Name = "FrameFree"
        Me.FrameFree.Size = New System.Drawing.Size(420, 151)
        Me.FrameFree.Text = "Zones libres"
        Me.FrameFree.Controls.Add(Me._Label2_21)
        Me.FrameFree.Controls.Add(Me._Label2_22)
        Me.FrameFree.Controls.Add(Me._Text_free_0)
        Me.FrameFree.Controls.Add(Me._CheckFree_0)
        Me.FrameFree.Controls.Add(Me._Text_free_1)
        Me.FrameFree.Controls.Add(Me._CheckFree_1)
        Me.FrameFree.Controls.Add(Me._Text_free_2)
        Me.FrameFree.Controls.Add(Me._CheckFree_2)
        Me.FrameFree.Controls.Add(Me._Text_free_3)
        Me.FrameFree.Controls.Add(Me._CheckFree_3)
        '
        '_Label2_21
        '
        Me._Label2_21.Location = New System.Drawing.Point(8, 23)
        Me._Label2_21.Name = "_Label2_21"
        Me._Label2_21.Size = New System.Drawing.Size(260, 17)
        Me._Label2_21.Text = "Libellé"
        '
        '_Label2_22
        '
        Me._Label2_22.Location = New System.Drawing.Point(274, 23)
        Me._Label2_22.Name = "_Label2_22"
        Me._Label2_22.Size = New System.Drawing.Size(120, 17)
        Me._Label2_22.Text = "Affichée"
        '
        '_Text_free_0
        '
        Me._Text_free_0.Location = New System.Drawing.Point(8, 45)
        Me._Text_free_0.Name = "_Text_free_0"
        Me._Text_free_0.Size = New System.Drawing.Size(260, 20)
        '
        '_CheckFree_0
        '
        Me._CheckFree_0.Location = New System.Drawing.Point(274, 45)
        Me._CheckFree_0.Name = "_CheckFree_0"
        Me._CheckFree_0.Size = New System.Drawing.Size(120, 20)
        Me._CheckFree_0.Text = "Oui"
        '
        '_Text_free_1
        '
        Me._Text_free_1.Location = New System.Drawing.Point(8, 70)
        Me._Text_free_1.Name = "_Text_free_1"
        Me._Text_free_1.Size = New System.Drawing.Size(260, 20)
        '
        '_CheckFree_1
        '
        Me._CheckFree_1.Location = New System.Drawing.Point(274, 70)
        Me._CheckFree_1.Name = "_CheckFree_1"
        Me._CheckFree_1.Size = New System.Drawing.Size(120, 20)
        Me._CheckFree_1.Text = "Oui"
        '
        '_Text_free_2
        '
        Me._Text_free_2.Location = New System.Drawing.Point(8, 95)
        Me._Text_free_2.Name = "_Text_free_2"
        Me._Text_free_2.Size = New System.Drawing.Size(260, 20)
        '
        '_CheckFree_2
        '
        Me._CheckFree_2.Location = New System.Drawing.Point(274, 95)
        Me._CheckFree_2.Name = "_CheckFree_2"
        Me._CheckFree_2.Size = New System.Drawing.Size(120, 20)
        Me._CheckFree_2.Text = "Oui"
        '
        '_Text_free_3
        '
        Me._Text_free_3.Location = New System.Drawing.Point(8, 120)
        Me._Text_free_3.Name = "_Text_free_3"
        Me._Text_free_3.Size = New System.Drawing.Size(260, 20)
        '
        '_CheckFree_3
        '
        Me._CheckFree_3.Location = New System.Drawing.Point(274, 120)
        Me._CheckFree_3.Name = "_CheckFree_3"
        Me._CheckFree_3.Size = New System.Drawing.Size(120, 20)
        Me._CheckFree_3.Text = "Oui"
        '
        '_SSTab3_TabPage2
        '
        Me._SSTab3_TabPage2.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage2.Name = "_SSTab3_TabPage2"
        Me._SSTab3_TabPage2.Size = New System.Drawing.Size(852, 360)
        Me._SSTab3_TabPage2.Text = "Liste des patients"
        Me._SSTab3_TabPage2.Controls.Add(Me.fraSample4)
        Me._SSTab3_TabPage2.Controls.Add(Me.SSPanel6)
        '
        'fraSample4
        '
        Me.fraSample4.Location = New System.Drawing.Point(8, 4)
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Size = New System.Drawing.Size(420, 351)
        Me.fraSample4.Text = ""
        Me.fraSample4.Controls.Add(Me.SSFrame1)
        Me.fraSample4.Controls.Add(Me._Frame5_0)
        '
        'SSFrame1
        '
        Me.SSFrame1.Location = New System.Drawing.Point(8, 0)
        Me.SSFrame1.Name = "SSFrame1"
        Me.SSFrame1.Size = New System.Drawing.Size(420, 160)
        Me.SSFrame1.Text = "Export de la liste"
        Me.SSFrame1.Controls.Add(Me.Label13)
        Me.SSFrame1.Controls.Add(Me.text_export)
        Me.SSFrame1.Controls.Add(Me.Bt_FileExport)
        Me.SSFrame1.Controls.Add(Me._Label2_15)
        Me.SSFrame1.Controls.Add(Me.Text2)
        Me.SSFrame1.Controls.Add(Me._Label2_20)
        Me.SSFrame1.Controls.Add(Me.Text3)
        Me.SSFrame1.Controls.Add(Me.Label7)
        Me.SSFrame1.Controls.Add(Me.Text4)
        Me.SSFrame1.Controls.Add(Me._Label2_0)
        Me.SSFrame1.Controls.Add(Me.Combo3)
        Me.SSFrame1.Controls.Add(Me._Label2_1)
        Me.SSFrame1.Controls.Add(Me.Combo4)
        Me.SSFrame1.Controls.Add(Me._Command1_0)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 17)
        Me.Label13.Text = "Fichier d'export :"
        '
        'text_export
        '
        Me.text_export.Location = New System.Drawing.Point(164, 20)
        Me.text_export.Name = "text_export"
        Me.text_export.Size = New System.Drawing.Size(200, 20)
        '
        'Bt_FileExport
        '
        Me.Bt_FileExport.Location = New System.Drawing.Point(370, 20)
        Me.Bt_FileExport.Name = "Bt_FileExport"
        Me.Bt_FileExport.Size = New System.Drawing.Size(40, 24)
        Me.Bt_FileExport.Text = "..."
        '
        '_Label2_15
        '
        Me._Label2_15.Location = New System.Drawing.Point(8, 52)
        Me._Label2_15.Name = "_Label2_15"
        Me._Label2_15.Size = New System.Drawing.Size(150, 17)
        Me._Label2_15.Text = "Séparateur :"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(164, 49)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(60, 20)
        '
        '_Label2_20
        '
        Me._Label2_20.Location = New System.Drawing.Point(230, 52)
        Me._Label2_20.Name = "_Label2_20"
        Me._Label2_20.Size = New System.Drawing.Size(90, 17)
        Me._Label2_20.Text = "Fin de fiche :"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(326, 49)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(60, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 17)
        Me.Label7.Text = "Champs exportés :"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(164, 74)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(240, 20)
        '
        '_Label2_0
        '
        Me._Label2_0.Location = New System.Drawing.Point(8, 102)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.Size = New System.Drawing.Size(150, 17)
        Me._Label2_0.Text = "Après l'enregistrement :"
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(164, 99)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(60, 21)
        '
        '_Label2_1
        '
        Me._Label2_1.Location = New System.Drawing.Point(8, 128)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.Size = New System.Drawing.Size(150, 17)
        Me._Label2_1.Text = "3e colonne :"
        '
        'Combo4
        '
        Me.Combo4.Location = New System.Drawing.Point(164, 125)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(150, 21)
        '
        '_Command1_0
        '
        Me._Command1_0.Location = New System.Drawing.Point(320, 125)
        Me._Command1_0.Name = "_Command1_0"
        Me._Command1_0.Size = New System.Drawing.Size(80, 24)
        Me._Command1_0.Text = "Défaut"
        '
        '_Frame5_0
        '
        Me._Frame5_0.Location = New System.Drawing.Point(8, 165)
        Me._Frame5_0.Name = "_Frame5_0"
        Me._Frame5_0.Size = New System.Drawing.Size(420, 175)
        Me._Frame5_0.Text = "Impression de la liste"
        Me._Frame5_0.Controls.Add(Me.Label9)
        Me._Frame5_0.Controls.Add(Me.Text6)
        Me._Frame5_0.Controls.Add(Me.Label11)
        Me._Frame5_0.Controls.Add(Me.Text7)
        Me._Frame5_0.Controls.Add(Me._Option3_0)
        Me._Frame5_0.Controls.Add(Me._Option3_1)
        Me._Frame5_0.Controls.Add(Me.RichTextBox1)
        Me._Frame5_0.Controls.Add(Me.Command6)
        Me._Frame5_0.Controls.Add(Me.Command10)
        Me._Frame5_0.Controls.Add(Me._Command1_1)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 17)
        Me.Label9.Text = "Champs imprimés :"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(144, 20)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(260, 20)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(130, 17)
        Me.Label11.Text = "Tabulations :"
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(144, 45)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(260, 20)
        '
        '_Option3_0
        '
        Me._Option3_0.Location = New System.Drawing.Point(8, 70)
        Me._Option3_0.Name = "_Option3_0"
        Me._Option3_0.Size = New System.Drawing.Size(190, 20)
        Me._Option3_0.Text = "Modèle standard"
        '
        '_Option3_1
        '
        Me._Option3_1.Location = New System.Drawing.Point(204, 70)
        Me._Option3_1.Name = "_Option3_1"
        Me._Option3_1.Size = New System.Drawing.Size(190, 20)
        Me._Option3_1.Text = "Modèle personnalisé"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 95)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(400, 40)
        '
        'Command6
        '
        Me.Command6.Location = New System.Drawing.Point(8, 140)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(125, 24)
        Me.Command6.Text = "Modèle..."
        '
        'Command10
        '
        Me.Command10.Location = New System.Drawing.Point(139, 140)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(125, 24)
        Me.Command10.Text = "Aperçu"
        '
        '_Command1_1
        '
        Me._Command1_1.Location = New System.Drawing.Point(270, 140)
        Me._Command1_1.Name = "_Command1_1"
        Me._Command1_1.Size = New System.Drawing.Size(125, 24)
        Me._Command1_1.Text = "Défaut"
        '
        'SSPanel6
        '
        Me.SSPanel6.Location = New System.Drawing.Point(434, 4)
        Me.SSPanel6.Name = "SSPanel6"
        Me.SSPanel6.Size = New System.Drawing.Size(420, 343)
        Me.SSPanel6.Controls.Add(Me.Label10)
        Me.SSPanel6.Controls.Add(Me.Text9)
        Me.SSPanel6.Controls.Add(Me.List1)
        Me.SSPanel6.Controls.Add(Me.Command2)
        Me.SSPanel6.Controls.Add(Me.List2)
        Me.SSPanel6.Controls.Add(Me.Command3)
        Me.SSPanel6.Controls.Add(Me.Command4)
        Me.SSPanel6.Controls.Add(Me.Command5)
        Me.SSPanel6.Controls.Add(Me.Command7)
        Me.SSPanel6.Controls.Add(Me.SSCheckSuivi)
        Me.SSPanel6.Controls.Add(Me.SSCheckAltColorList)
        Me.SSPanel6.Controls.Add(Me.SSPanelcolorlist_1)
        Me.SSPanel6.Controls.Add(Me.SSPanelcolorlist_2)
        Me.SSPanel6.Controls.Add(Me.SSCheckColorItem)
        Me.SSPanel6.Controls.Add(Me.Label12)
        Me.SSPanel6.Controls.Add(Me.Combo9)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(0, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(350, 17)
        Me.Label10.Text = "Colonnes de la liste (numéro, nom) :"
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(356, 4)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(40, 20)
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(0, 29)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(170, 150)
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(176, 29)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(50, 24)
        Me.Command2.Text = ">"
        '
        'List2
        '
        Me.List2.Location = New System.Drawing.Point(232, 29)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(170, 150)
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(0, 184)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(90, 24)
        Me.Command3.Text = "Ajouter"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(96, 184)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(90, 24)
        Me.Command4.Text = "Retirer"
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(192, 184)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(90, 24)
        Me.Command5.Text = "Monter"
        '
        'Command7
        '
        Me.Command7.Location = New System.Drawing.Point(288, 184)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(90, 24)
        Me.Command7.Text = "Descendre"
        '
        'SSCheckSuivi
        '
        Me.SSCheckSuivi.Location = New System.Drawing.Point(0, 213)
        Me.SSCheckSuivi.Name = "SSCheckSuivi"
        Me.SSCheckSuivi.Size = New System.Drawing.Size(400, 20)
        Me.SSCheckSuivi.Text = "Suivre la liste"
        '
        'SSCheckAltColorList
        '
        Me.SSCheckAltColorList.Location = New System.Drawing.Point(0, 238)
        Me.SSCheckAltColorList.Name = "SSCheckAltColorList"
        Me.SSCheckAltColorList.Size = New System.Drawing.Size(400, 20)
        Me.SSCheckAltColorList.Text = "Couleurs alternées"
        '
        'SSPanelcolorlist_1
        '
        Me.SSPanelcolorlist_1.Location = New System.Drawing.Point(0, 263)
        Me.SSPanelcolorlist_1.Name = "SSPanelcolorlist_1"
        Me.SSPanelcolorlist_1.Size = New System.Drawing.Size(120, 24)
        Me.SSPanelcolorlist_1.Text = "Couleur 1..."
        '
        'SSPanelcolorlist_2
        '
        Me.SSPanelcolorlist_2.Location = New System.Drawing.Point(126, 263)
        Me.SSPanelcolorlist_2.Name = "SSPanelcolorlist_2"
        Me.SSPanelcolorlist_2.Size = New System.Drawing.Size(120, 24)
        Me.SSPanelcolorlist_2.Text = "Couleur 2..."
        '
        'SSCheckColorItem
        '
        Me.SSCheckColorItem.Location = New System.Drawing.Point(0, 292)
        Me.SSCheckColorItem.Name = "SSCheckColorItem"
        Me.SSCheckColorItem.Size = New System.Drawing.Size(400, 20)
        Me.SSCheckColorItem.Text = "Couleur par patient"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(0, 320)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 17)
        Me.Label12.Text = "Style de la liste :"
        '
        'Combo9
        '
        Me.Combo9.Location = New System.Drawing.Point(136, 317)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(120, 21)
        '
        '_SSTab3_TabPage3
        '
        Me._SSTab3_TabPage3.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage3.Name = "_SSTab3_TabPage3"
        Me._SSTab3_TabPage3.Size = New System.Drawing.Size(852, 255)
        Me._SSTab3_TabPage3.Text = "Recherche"
        Me._SSTab3_TabPage3.Controls.Add(Me._Label2_2)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text15)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label2_3)
        Me._SSTab3_TabPage3.Controls.Add(Me.Combo18)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label2_4)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text28)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck6)
        Me._SSTab3_TabPage3.Controls.Add(Me.Label_Rnom)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck_Rnomjf)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck_Rnomassu)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck_NP)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck_Accent)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck_slider)
        Me._SSTab3_TabPage3.Controls.Add(Me.Label_slider)
        '
        '_Label2_2
        '
        Me._Label2_2.Location = New System.Drawing.Point(8, 7)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.Size = New System.Drawing.Size(200, 17)
        Me._Label2_2.Text = "Critères de la liste :"
        '
        'Text15
        '
        Me.Text15.Location = New System.Drawing.Point(214, 4)
        Me.Text15.Name = "Text15"
        Me.Text15.Size = New System.Drawing.Size(200, 20)
        '
        '_Label2_3
        '
        Me._Label2_3.Location = New System.Drawing.Point(8, 32)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.Size = New System.Drawing.Size(200, 17)
        Me._Label2_3.Text = "Lettres avant recherche :"
        '
        'Combo18
        '
        Me.Combo18.Location = New System.Drawing.Point(214, 29)
        Me.Combo18.Name = "Combo18"
        Me.Combo18.Size = New System.Drawing.Size(60, 21)
        '
        '_Label2_4
        '
        Me._Label2_4.Location = New System.Drawing.Point(8, 58)
        Me._Label2_4.Name = "_Label2_4"
        Me._Label2_4.Size = New System.Drawing.Size(200, 17)
        Me._Label2_4.Text = "Délai avant recherche (ms) :"
        '
        'Text28
        '
        Me.Text28.Location = New System.Drawing.Point(214, 55)
        Me.Text28.Name = "Text28"
        Me.Text28.Size = New System.Drawing.Size(80, 20)
        '
        'SSCheck6
        '
        Me.SSCheck6.Location = New System.Drawing.Point(8, 80)
        Me.SSCheck6.Name = "SSCheck6"
        Me.SSCheck6.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck6.Text = "Recherche étendue"
        '
        'Label_Rnom
        '
        Me.Label_Rnom.Location = New System.Drawing.Point(8, 108)
        Me.Label_Rnom.Name = "Label_Rnom"
        Me.Label_Rnom.Size = New System.Drawing.Size(400, 17)
        Me.Label_Rnom.Text = "Chercher aussi dans :"
        '
        'SSCheck_Rnomjf
        '
        Me.SSCheck_Rnomjf.Location = New System.Drawing.Point(8, 130)
        Me.SSCheck_Rnomjf.Name = "SSCheck_Rnomjf"
        Me.SSCheck_Rnomjf.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck_Rnomjf.Text = "Le nom de jeune fille"
        '
        'SSCheck_Rnomassu
        '
        Me.SSCheck_Rnomassu.Location = New System.Drawing.Point(8, 155)
        Me.SSCheck_Rnomassu.Name = "SSCheck_Rnomassu"
        Me.SSCheck_Rnomassu.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck_Rnomassu.Text = "Le nom de l'assuré"
        '
        'SSCheck_NP
        '
        Me.SSCheck_NP.Location = New System.Drawing.Point(8, 180)
        Me.SSCheck_NP.Name = "SSCheck_NP"
        Me.SSCheck_NP.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck_NP.Text = "Le nom et le prénom ensemble"
        '
        'SSCheck_Accent
        '
        Me.SSCheck_Accent.Location = New System.Drawing.Point(8, 205)
        Me.SSCheck_Accent.Name = "SSCheck_Accent"
        Me.SSCheck_Accent.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck_Accent.Text = "Ignorer les accents"
        '
        'SSCheck_slider
        '
        Me.SSCheck_slider.Location = New System.Drawing.Point(8, 230)
        Me.SSCheck_slider.Name = "SSCheck_slider"
        Me.SSCheck_slider.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck_slider.Text = "Curseur de recherche"
        '
        'Label_slider
        '
        Me.Label_slider.Location = New System.Drawing.Point(414, 233)
        Me.Label_slider.Name = "Label_slider"
        Me.Label_slider.Size = New System.Drawing.Size(200, 17)
        Me.Label_slider.Text = ""
        '
        '_SSTab3_TabPage4
        '
        Me._SSTab3_TabPage4.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage4.Name = "_SSTab3_TabPage4"
        Me._SSTab3_TabPage4.Size = New System.Drawing.Size(852, 311)
        Me._SSTab3_TabPage4.Text = "Antécédents"
        Me._SSTab3_TabPage4.Controls.Add(Me.Frame1)
        '
        'Frame1
        '
        Me.Frame1.Location = New System.Drawing.Point(8, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(420, 302)
        Me.Frame1.Text = "Antécédents"
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me._Label2_14)
        Me.Frame1.Controls.Add(Me._Text12_0)
        Me.Frame1.Controls.Add(Me._SSCheck2_0)
        Me.Frame1.Controls.Add(Me._Text12_1)
        Me.Frame1.Controls.Add(Me._SSCheck2_1)
        Me.Frame1.Controls.Add(Me._Text12_2)
        Me.Frame1.Controls.Add(Me._SSCheck2_2)
        Me.Frame1.Controls.Add(Me._Text12_3)
        Me.Frame1.Controls.Add(Me._SSCheck2_3)
        Me.Frame1.Controls.Add(Me._Text12_4)
        Me.Frame1.Controls.Add(Me._SSCheck2_4)
        Me.Frame1.Controls.Add(Me._Text12_5)
        Me.Frame1.Controls.Add(Me._SSCheck2_5)
        Me.Frame1.Controls.Add(Me._Text12_6)
        Me.Frame1.Controls.Add(Me._SSCheck2_6)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Controls.Add(Me.Combo_onglet)
        Me.Frame1.Controls.Add(Me.CheckAantefocus)
        Me.Frame1.Controls.Add(Me.Checkrester)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(260, 17)
        Me.Label8.Text = "Libellés des rubriques"
        '
        '_Label2_14
        '
        Me._Label2_14.Location = New System.Drawing.Point(274, 23)
        Me._Label2_14.Name = "_Label2_14"
        Me._Label2_14.Size = New System.Drawing.Size(120, 17)
        Me._Label2_14.Text = "Avant"
        '
        '_Text12_0
        '
        Me._Text12_0.Location = New System.Drawing.Point(8, 45)
        Me._Text12_0.Name = "_Text12_0"
        Me._Text12_0.Size = New System.Drawing.Size(260, 20)
        Me._Text12_0.Tag = "Antécédents médicaux"
        '
        '_SSCheck2_0
        '
        Me._SSCheck2_0.Location = New System.Drawing.Point(274, 45)
        Me._SSCheck2_0.Name = "_SSCheck2_0"
        Me._SSCheck2_0.Size = New System.Drawing.Size(120, 20)
        Me._SSCheck2_0.Text = "Oui"
        '
        '_Text12_1
        '
        Me._Text12_1.Location = New System.Drawing.Point(8, 70)
        Me._Text12_1.Name = "_Text12_1"
        Me._Text12_1.Size = New System.Drawing.Size(260, 20)
        Me._Text12_1.Tag = "Antécédents chirurgicaux"
        '
        '_SSCheck2_1
        '
        Me._SSCheck2_1.Location = New System.Drawing.Point(274, 70)
        Me._SSCheck2_1.Name = "_SSCheck2_1"
        Me._SSCheck2_1.Size = New System.Drawing.Size(120, 20)
        Me._SSCheck2_1.Text = "Oui"
        '
        '_Text12_2
        '
        Me._Text12_2.Location = New System.Drawing.Point(8, 95)
        Me._Text12_2.Name = "_Text12_2"
        Me._Text12_2.Size = New System.Drawing.Size(260, 20)
        Me._Text12_2.Tag = "Antécédents obstétricaux"
        '
        '_SSCheck2_2
        '
        Me._SSCheck2_2.Location = New System.Drawing.Point(274, 95)
        Me._SSCheck2_2.Name = "_SSCheck2_2"
        Me._SSCheck2_2.Size = New System.Drawing.Size(120, 20)
        Me._SSCheck2_2.Text = "Oui"
        '
        '_Text12_3
        '
        Me._Text12_3.Location = New System.Drawing.Point(8, 120)
        Me._Text12_3.Name = "_Text12_3"
        Me._Text12_3.Size = New System.Drawing.Size(260, 20)
        Me._Text12_3.Tag = "Antécédents familiaux"
        '
        '_SSCheck2_3
        '
        Me._SSCheck2_3.Location = New System.Drawing.Point(274, 120)
        Me._SSCheck2_3.Name = "_SSCheck2_3"
        Me._SSCheck2_3.Size = New System.Drawing.Size(120, 20)
        Me._SSCheck2_3.Text = "Oui"
        '
        '_Text12_4
        '
        Me._Text12_4.Location = New System.Drawing.Point(8, 145)
        Me._Text12_4.Name = "_Text12_4"
        Me._Text12_4.Size = New System.Drawing.Size(260, 20)
        Me._Text12_4.Tag = "Transfusions"
        '
        '_SSCheck2_4
        '
        Me._SSCheck2_4.Location = New System.Drawing.Point(274, 145)
        Me._SSCheck2_4.Name = "_SSCheck2_4"
        Me._SSCheck2_4.Size = New System.Drawing.Size(120, 20)
        Me._SSCheck2_4.Text = "Oui"
        '
        '_Text12_5
        '
        Me._Text12_5.Location = New System.Drawing.Point(8, 170)
        Me._Text12_5.Name = "_Text12_5"
        Me._Text12_5.Size = New System.Drawing.Size(260, 20)
        Me._Text12_5.Tag = "allergies"
        '
        '_SSCheck2_5
        '
        Me._SSCheck2_5.Location = New System.Drawing.Point(274, 170)
        Me._SSCheck2_5.Name = "_SSCheck2_5"
        Me._SSCheck2_5.Size = New System.Drawing.Size(120, 20)
        Me._SSCheck2_5.Text = "Oui"
        '
        '_Text12_6
        '
        Me._Text12_6.Location = New System.Drawing.Point(8, 195)
        Me._Text12_6.Name = "_Text12_6"
        Me._Text12_6.Size = New System.Drawing.Size(260, 20)
        Me._Text12_6.Tag = "Option libre"
        '
        '_SSCheck2_6
        '
        Me._SSCheck2_6.Location = New System.Drawing.Point(274, 195)
        Me._SSCheck2_6.Name = "_SSCheck2_6"
        Me._SSCheck2_6.Size = New System.Drawing.Size(120, 20)
        Me._SSCheck2_6.Text = "Oui"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 223)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(130, 17)
        Me.Label16.Text = "Onglet à l'ouverture :"
        '
        'Combo_onglet
        '
        Me.Combo_onglet.Location = New System.Drawing.Point(144, 220)
        Me.Combo_onglet.Name = "Combo_onglet"
        Me.Combo_onglet.Size = New System.Drawing.Size(200, 21)
        '
        'CheckAantefocus
        '
        Me.CheckAantefocus.Location = New System.Drawing.Point(8, 246)
        Me.CheckAantefocus.Name = "CheckAantefocus"
        Me.CheckAantefocus.Size = New System.Drawing.Size(400, 20)
        Me.CheckAantefocus.Text = "Curseur dans les antécédents"
        '
        'Checkrester
        '
        Me.Checkrester.Location = New System.Drawing.Point(8, 271)
        Me.Checkrester.Name = "Checkrester"
        Me.Checkrester.Size = New System.Drawing.Size(400, 20)
        Me.Checkrester.Text = "Antécédents standards"
        '
        '_SSTab3_TabPage5
        '
        Me._SSTab3_TabPage5.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage5.Name = "_SSTab3_TabPage5"
        Me._SSTab3_TabPage5.Size = New System.Drawing.Size(852, 129)
        Me._SSTab3_TabPage5.Text = "Cochage"
        Me._SSTab3_TabPage5.Controls.Add(Me.Label1)
        Me._SSTab3_TabPage5.Controls.Add(Me.Text34)
        Me._SSTab3_TabPage5.Controls.Add(Me.Label3)
        Me._SSTab3_TabPage5.Controls.Add(Me.Text35)
        Me._SSTab3_TabPage5.Controls.Add(Me.Label4)
        Me._SSTab3_TabPage5.Controls.Add(Me.Text1)
        Me._SSTab3_TabPage5.Controls.Add(Me.SSCheck4)
        Me._SSTab3_TabPage5.Controls.Add(Me.SSCheck5)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 17)
        Me.Label1.Text = "Caractère de cochage :"
        '
        'Text34
        '
        Me.Text34.Location = New System.Drawing.Point(214, 4)
        Me.Text34.Name = "Text34"
        Me.Text34.Size = New System.Drawing.Size(60, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 17)
        Me.Label3.Text = "Liste de cochage :"
        '
        'Text35
        '
        Me.Text35.Location = New System.Drawing.Point(214, 29)
        Me.Text35.Name = "Text35"
        Me.Text35.Size = New System.Drawing.Size(200, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 17)
        Me.Label4.Text = "Mise en évidence :"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(214, 54)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(200, 20)
        '
        'SSCheck4
        '
        Me.SSCheck4.Location = New System.Drawing.Point(8, 79)
        Me.SSCheck4.Name = "SSCheck4"
        Me.SSCheck4.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck4.Text = "Cocher dans l'ordre"
        '
        'SSCheck5
        '
        Me.SSCheck5.Location = New System.Drawing.Point(8, 104)
        Me.SSCheck5.Name = "SSCheck5"
        Me.SSCheck5.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck5.Text = "Gérer les rendez-vous"
        '
        'TabPage1
        '
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(852, 391)
        Me.TabPage1.Text = "VSM"
        Me.TabPage1.Controls.Add(Me.lblFreqVSM)
        Me.TabPage1.Controls.Add(Me.cbFreqVSM)
        Me.TabPage1.Controls.Add(Me.lblPatientsVSM)
        Me.TabPage1.Controls.Add(Me.cbPatientsVSM)
        Me.TabPage1.Controls.Add(Me.lblAffMajAutoVSM)
        Me.TabPage1.Controls.Add(Me.cbAffMajAutoVSM)
        Me.TabPage1.Controls.Add(Me.cbProtocole)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Liste)
        Me.TabPage1.Controls.Add(Me.btAfficheListe)
        Me.TabPage1.Controls.Add(Me.btPathologies)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label19)
        '
        'lblFreqVSM
        '
        Me.lblFreqVSM.Location = New System.Drawing.Point(8, 7)
        Me.lblFreqVSM.Name = "lblFreqVSM"
        Me.lblFreqVSM.Size = New System.Drawing.Size(200, 17)
        Me.lblFreqVSM.Text = "Mise à jour du VSM :"
        '
        'cbFreqVSM
        '
        Me.cbFreqVSM.Location = New System.Drawing.Point(214, 4)
        Me.cbFreqVSM.Name = "cbFreqVSM"
        Me.cbFreqVSM.Size = New System.Drawing.Size(180, 21)
        '
        'lblPatientsVSM
        '
        Me.lblPatientsVSM.Location = New System.Drawing.Point(8, 33)
        Me.lblPatientsVSM.Name = "lblPatientsVSM"
        Me.lblPatientsVSM.Size = New System.Drawing.Size(200, 17)
        Me.lblPatientsVSM.Text = "Patients :"
        '
        'cbPatientsVSM
        '
        Me.cbPatientsVSM.Location = New System.Drawing.Point(214, 30)
        Me.cbPatientsVSM.Name = "cbPatientsVSM"
        Me.cbPatientsVSM.Size = New System.Drawing.Size(180, 21)
        '
        'lblAffMajAutoVSM
        '
        Me.lblAffMajAutoVSM.Location = New System.Drawing.Point(8, 59)
        Me.lblAffMajAutoVSM.Name = "lblAffMajAutoVSM"
        Me.lblAffMajAutoVSM.Size = New System.Drawing.Size(200, 17)
        Me.lblAffMajAutoVSM.Text = "Affichage :"
        '
        'cbAffMajAutoVSM
        '
        Me.cbAffMajAutoVSM.Location = New System.Drawing.Point(214, 56)
        Me.cbAffMajAutoVSM.Name = "cbAffMajAutoVSM"
        Me.cbAffMajAutoVSM.Size = New System.Drawing.Size(180, 21)
        '
        'cbProtocole
        '
        Me.cbProtocole.Location = New System.Drawing.Point(8, 82)
        Me.cbProtocole.Name = "cbProtocole"
        Me.cbProtocole.Size = New System.Drawing.Size(400, 20)
        Me.cbProtocole.Text = "Avec le protocole de soins"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 110)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(400, 17)
        Me.Label18.Text = "Catégories mises à jour :"
        '
        'Liste
        '
        Me.Liste.Location = New System.Drawing.Point(8, 132)
        Me.Liste.Name = "Liste"
        Me.Liste.Size = New System.Drawing.Size(400, 200)
        '
        'btAfficheListe
        '
        Me.btAfficheListe.Location = New System.Drawing.Point(8, 337)
        Me.btAfficheListe.Name = "btAfficheListe"
        Me.btAfficheListe.Size = New System.Drawing.Size(195, 24)
        Me.btAfficheListe.Text = "Afficher la liste"
        '
        'btPathologies
        '
        Me.btPathologies.Location = New System.Drawing.Point(209, 337)
        Me.btPathologies.Name = "btPathologies"
        Me.btPathologies.Size = New System.Drawing.Size(195, 24)
        Me.btPathologies.Text = "Pathologies..."
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 369)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(400, 17)
        Me.Label17.Text = ""
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(414, 369)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(200, 17)
        Me.Label19.Text = ""
        '
        '_picOptions_2
        '
        Me._picOptions_2.Location = New System.Drawing.Point(8, 574)
        Me._picOptions_2.Name = "_picOptions_2"
        Me._picOptions_2.Size = New System.Drawing.Size(868, 33)
        Me._picOptions_2.Controls.Add(Me.btOK)
        Me._picOptions_2.Controls.Add(Me.cmdCancel)
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(600, 4)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(125, 24)
        Me.btOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(731, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(125, 24)
        Me.cmdCancel.Text = "Annuler"
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.Visible = False
        Me.Text8.Name = "Text8"
        Me.Text8.Visible = False
        Me.Command8.Name = "Command8"
        Me.Command8.Visible = False
        Me.Command11.Name = "Command11"
        Me.Command11.Visible = False
        Me.btsupprimer.Name = "btsupprimer"
        Me.btsupprimer.Visible = False
        Me._Label2_17.Name = "_Label2_17"
        Me._Label2_17.Visible = False
        Me.Text9.Visible = False
        Me.Command1.SetIndex(Me._Command1_0, CType(0, Short))
        Me.Command1.SetIndex(Me._Command1_1, CType(1, Short))
        Me.Frame5.SetIndex(Me._Frame5_0, CType(0, Short))
        Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
        Me.Label2.SetIndex(Me._Label2_1, CType(1, Short))
        Me.Label2.SetIndex(Me._Label2_2, CType(2, Short))
        Me.Label2.SetIndex(Me._Label2_3, CType(3, Short))
        Me.Label2.SetIndex(Me._Label2_4, CType(4, Short))
        Me.Label2.SetIndex(Me._Label2_5, CType(5, Short))
        Me.Label2.SetIndex(Me._Label2_6, CType(6, Short))
        Me.Label2.SetIndex(Me._Label2_7, CType(7, Short))
        Me.Label2.SetIndex(Me._Label2_8, CType(8, Short))
        Me.Label2.SetIndex(Me._Label2_9, CType(9, Short))
        Me.Label2.SetIndex(Me._Label2_10, CType(10, Short))
        Me.Label2.SetIndex(Me._Label2_11, CType(11, Short))
        Me.Label2.SetIndex(Me._Label2_12, CType(12, Short))
        Me.Label2.SetIndex(Me._Label2_13, CType(13, Short))
        Me.Label2.SetIndex(Me._Label2_14, CType(14, Short))
        Me.Label2.SetIndex(Me._Label2_15, CType(15, Short))
        Me.Label2.SetIndex(Me._Label2_16, CType(16, Short))
        Me.Label2.SetIndex(Me._Label2_17, CType(17, Short))
        Me.Label2.SetIndex(Me._Label2_18, CType(18, Short))
        Me.Label2.SetIndex(Me._Label2_19, CType(19, Short))
        Me.Label2.SetIndex(Me._Label2_20, CType(20, Short))
        Me.Label2.SetIndex(Me._Label2_21, CType(21, Short))
        Me.Label2.SetIndex(Me._Label2_22, CType(22, Short))
        Me.Label2.SetIndex(Me._Label2_23, CType(23, Short))
        Me.Labelder.SetIndex(Me._Labelder_0, CType(0, Short))
        Me.Labelder.SetIndex(Me._Labelder_1, CType(1, Short))
        Me.Option3.SetIndex(Me._Option3_0, CType(0, Short))
        Me.Option3.SetIndex(Me._Option3_1, CType(1, Short))
        Me.SSCheck2.SetIndex(Me._SSCheck2_0, CType(0, Short))
        Me.SSCheck2.SetIndex(Me._SSCheck2_1, CType(1, Short))
        Me.SSCheck2.SetIndex(Me._SSCheck2_2, CType(2, Short))
        Me.SSCheck2.SetIndex(Me._SSCheck2_3, CType(3, Short))
        Me.SSCheck2.SetIndex(Me._SSCheck2_4, CType(4, Short))
        Me.SSCheck2.SetIndex(Me._SSCheck2_5, CType(5, Short))
        Me.SSCheck2.SetIndex(Me._SSCheck2_6, CType(6, Short))
        Me.Text12.SetIndex(Me._Text12_0, CType(0, Short))
        Me.Text12.SetIndex(Me._Text12_1, CType(1, Short))
        Me.Text12.SetIndex(Me._Text12_2, CType(2, Short))
        Me.Text12.SetIndex(Me._Text12_3, CType(3, Short))
        Me.Text12.SetIndex(Me._Text12_4, CType(4, Short))
        Me.Text12.SetIndex(Me._Text12_5, CType(5, Short))
        Me.Text12.SetIndex(Me._Text12_6, CType(6, Short))
        Me.Text_free.SetIndex(Me._Text_free_0, CType(0, Short))
        Me.Text_free.SetIndex(Me._Text_free_1, CType(1, Short))
        Me.Text_free.SetIndex(Me._Text_free_2, CType(2, Short))
        Me.Text_free.SetIndex(Me._Text_free_3, CType(3, Short))
        Me.Text_tel.SetIndex(Me._Text_tel_0, CType(0, Short))
        Me.Text_tel.SetIndex(Me._Text_tel_1, CType(1, Short))
        Me.Text_tel.SetIndex(Me._Text_tel_2, CType(2, Short))
        Me.Text_tel.SetIndex(Me._Text_tel_3, CType(3, Short))
        Me.Text_tel.SetIndex(Me._Text_tel_4, CType(4, Short))
        Me.Text_tel.SetIndex(Me._Text_tel_5, CType(5, Short))
        Me.Text_tel.SetIndex(Me._Text_tel_6, CType(6, Short))
        Me.Text_tel.SetIndex(Me._Text_tel_7, CType(7, Short))
        Me.Tooltip_tel.SetIndex(Me._Tooltip_tel_0, CType(0, Short))
        Me.Tooltip_tel.SetIndex(Me._Tooltip_tel_1, CType(1, Short))
        Me.Tooltip_tel.SetIndex(Me._Tooltip_tel_2, CType(2, Short))
        Me.Tooltip_tel.SetIndex(Me._Tooltip_tel_3, CType(3, Short))
        Me.Tooltip_tel.SetIndex(Me._Tooltip_tel_4, CType(4, Short))
        Me.Tooltip_tel.SetIndex(Me._Tooltip_tel_5, CType(5, Short))
        Me.Tooltip_tel.SetIndex(Me._Tooltip_tel_6, CType(6, Short))
        Me.Tooltip_tel.SetIndex(Me._Tooltip_tel_7, CType(7, Short))
        Me.picOptions.SetIndex(Me._picOptions_1, CType(1, Short))
        Me.picOptions.SetIndex(Me._picOptions_2, CType(2, Short))
        Me.picOptions.SetIndex(Me._picOptions_3, CType(3, Short))
        Me.Combo_onglet.Items.AddRange(New Object() {"Antécédents", "Assuré", "Trait. Longue durée", "Données Physiologiques"})
        Me.Combo2.Items.AddRange(New Object() {"0"})
        Me.Combo9.Items.AddRange(New Object() {"Normal", "Gras"})
        Me.Combo3.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8"})
        Me.Combo4.Items.AddRange(New Object() {FlashScreen.ChargerRessource(347), FlashScreen.ChargerRessource(343), FlashScreen.ChargerRessource(348), FlashScreen.ChargerRessource(346), FlashScreen.ChargerRessource(345), FlashScreen.ChargerRessource(344)})
        Me.Combo18.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cbFreqVSM.Items.AddRange(New Object() {"Jamais", "Toutes les semaines", "Tous les mois", "Tous les 6 mois", "Tous les ans"})
        Me.cbPatientsVSM.Items.AddRange(New Object() {"Patients en ALD", "Tous les patients"})
        Me.cbAffMajAutoVSM.Items.AddRange(New Object() {"0"})
        '
        'form
        '
        Me.ClientSize = New System.Drawing.Size(884, 608)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "formparamDossier"
        Me.Controls.Add(Me.SSTab3)
        Me.Controls.Add(Me._picOptions_2)
        Me._picOptions_2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me._SSTab3_TabPage5.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me._SSTab3_TabPage4.ResumeLayout(False)
        Me._SSTab3_TabPage3.ResumeLayout(False)
        Me.SSPanel6.ResumeLayout(False)
        Me._Frame5_0.ResumeLayout(False)
        Me.SSFrame1.ResumeLayout(False)
        Me.fraSample4.ResumeLayout(False)
        Me._SSTab3_TabPage2.ResumeLayout(False)
        Me.FrameFree.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.fraSample3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me._SSTab3_TabPage1.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me.fraSample2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me._SSTab3_TabPage0.ResumeLayout(False)
        Me.SSTab3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
