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
        Me.fraSample4.SuspendLayout()
        Me._picOptions_3.SuspendLayout()
        Me.fraSample3.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me.fraSample2.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._SSTab3_TabPage0.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.FrameFree.SuspendLayout()
        Me._SSTab3_TabPage1.SuspendLayout()
        Me.SSPanel6.SuspendLayout()
        Me._Frame5_0.SuspendLayout()
        Me.SSFrame1.SuspendLayout()
        Me._SSTab3_TabPage2.SuspendLayout()
        Me._SSTab3_TabPage3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me._SSTab3_TabPage4.SuspendLayout()
        Me._SSTab3_TabPage5.SuspendLayout()
        Me.SSTab3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSample4
        '
        Me.fraSample4.Location = New System.Drawing.Point(8, 8)
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Size = New System.Drawing.Size(200, 60)
        Me.fraSample4.Text = "fraSample4"
        '
        '_picOptions_3
        '
        Me._picOptions_3.Location = New System.Drawing.Point(8, 72)
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.Size = New System.Drawing.Size(200, 60)
        '
        'fraSample3
        '
        Me.fraSample3.Location = New System.Drawing.Point(8, 136)
        Me.fraSample3.Name = "fraSample3"
        Me.fraSample3.Size = New System.Drawing.Size(200, 60)
        Me.fraSample3.Text = "fraSample3"
        '
        '_picOptions_2
        '
        Me._picOptions_2.Location = New System.Drawing.Point(8, 200)
        Me._picOptions_2.Name = "_picOptions_2"
        Me._picOptions_2.Size = New System.Drawing.Size(200, 60)
        '
        'fraSample2
        '
        Me.fraSample2.Location = New System.Drawing.Point(8, 264)
        Me.fraSample2.Name = "fraSample2"
        Me.fraSample2.Size = New System.Drawing.Size(200, 60)
        Me.fraSample2.Text = "fraSample2"
        '
        '_picOptions_1
        '
        Me._picOptions_1.Location = New System.Drawing.Point(8, 328)
        Me._picOptions_1.Name = "_picOptions_1"
        Me._picOptions_1.Size = New System.Drawing.Size(200, 60)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(6, 20)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 25)
        Me.cmdCancel.Text = "cmdCancel"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(6, 49)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(110, 25)
        Me.btOK.Text = "btOK"
        '
        '_Label2_11
        '
        Me._Label2_11.Location = New System.Drawing.Point(6, 78)
        Me._Label2_11.Name = "_Label2_11"
        Me._Label2_11.Size = New System.Drawing.Size(170, 17)
        Me._Label2_11.Text = "Label2_11"
        '
        '_Label2_18
        '
        Me._Label2_18.Location = New System.Drawing.Point(6, 99)
        Me._Label2_18.Name = "_Label2_18"
        Me._Label2_18.Size = New System.Drawing.Size(170, 17)
        Me._Label2_18.Text = "Label2_18"
        '
        '_Label2_19
        '
        Me._Label2_19.Location = New System.Drawing.Point(6, 120)
        Me._Label2_19.Name = "_Label2_19"
        Me._Label2_19.Size = New System.Drawing.Size(170, 17)
        Me._Label2_19.Text = "Label2_19"
        '
        '_Label2_23
        '
        Me._Label2_23.Location = New System.Drawing.Point(6, 141)
        Me._Label2_23.Name = "_Label2_23"
        Me._Label2_23.Size = New System.Drawing.Size(170, 17)
        Me._Label2_23.Text = "Label2_23"
        '
        '_Labelder_0
        '
        Me._Labelder_0.Location = New System.Drawing.Point(6, 162)
        Me._Labelder_0.Name = "_Labelder_0"
        Me._Labelder_0.Size = New System.Drawing.Size(170, 17)
        Me._Labelder_0.Text = "Labelder_0"
        '
        '_Labelder_1
        '
        Me._Labelder_1.Location = New System.Drawing.Point(6, 183)
        Me._Labelder_1.Name = "_Labelder_1"
        Me._Labelder_1.Size = New System.Drawing.Size(170, 17)
        Me._Labelder_1.Text = "Labelder_1"
        '
        'SSCheckAcc
        '
        Me.SSCheckAcc.Location = New System.Drawing.Point(6, 204)
        Me.SSCheckAcc.Name = "SSCheckAcc"
        Me.SSCheckAcc.Size = New System.Drawing.Size(230, 20)
        Me.SSCheckAcc.Text = "SSCheckAcc"
        '
        'SSCheck_cpville
        '
        Me.SSCheck_cpville.Location = New System.Drawing.Point(6, 228)
        Me.SSCheck_cpville.Name = "SSCheck_cpville"
        Me.SSCheck_cpville.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck_cpville.Text = "SSCheck_cpville"
        '
        'SSCheck8
        '
        Me.SSCheck8.Location = New System.Drawing.Point(6, 252)
        Me.SSCheck8.Name = "SSCheck8"
        Me.SSCheck8.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck8.Text = "SSCheck8"
        '
        'SSCheckder
        '
        Me.SSCheckder.Location = New System.Drawing.Point(6, 276)
        Me.SSCheckder.Name = "SSCheckder"
        Me.SSCheckder.Size = New System.Drawing.Size(230, 20)
        Me.SSCheckder.Text = "SSCheckder"
        '
        'SSCheck9
        '
        Me.SSCheck9.Location = New System.Drawing.Point(6, 300)
        Me.SSCheck9.Name = "SSCheck9"
        Me.SSCheck9.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck9.Text = "SSCheck9"
        '
        'SSPaneldeces
        '
        Me.SSPaneldeces.Location = New System.Drawing.Point(6, 324)
        Me.SSPaneldeces.Name = "SSPaneldeces"
        Me.SSPaneldeces.Size = New System.Drawing.Size(110, 25)
        Me.SSPaneldeces.Text = "SSPaneldeces"
        '
        'SSCheck1
        '
        Me.SSCheck1.Location = New System.Drawing.Point(6, 353)
        Me.SSCheck1.Name = "SSCheck1"
        Me.SSCheck1.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck1.Text = "SSCheck1"
        '
        'SSCheck14
        '
        Me.SSCheck14.Location = New System.Drawing.Point(6, 377)
        Me.SSCheck14.Name = "SSCheck14"
        Me.SSCheck14.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck14.Text = "SSCheck14"
        '
        'SSCheck13
        '
        Me.SSCheck13.Location = New System.Drawing.Point(6, 401)
        Me.SSCheck13.Name = "SSCheck13"
        Me.SSCheck13.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck13.Text = "SSCheck13"
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(244, 20)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(170, 21)
        '
        'Text13
        '
        Me.Text13.Location = New System.Drawing.Point(244, 45)
        Me.Text13.Name = "Text13"
        Me.Text13.Size = New System.Drawing.Size(170, 20)
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(244, 69)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(210, 20)
        Me.Option1.Text = "Option1"
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(244, 93)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(210, 20)
        Me.Option2.Text = "Option2"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.cmdCancel)
        Me.Frame3.Controls.Add(Me.btOK)
        Me.Frame3.Controls.Add(Me._Label2_11)
        Me.Frame3.Controls.Add(Me._Label2_18)
        Me.Frame3.Controls.Add(Me._Label2_19)
        Me.Frame3.Controls.Add(Me._Label2_23)
        Me.Frame3.Controls.Add(Me._Labelder_0)
        Me.Frame3.Controls.Add(Me._Labelder_1)
        Me.Frame3.Controls.Add(Me.SSCheckAcc)
        Me.Frame3.Controls.Add(Me.SSCheck_cpville)
        Me.Frame3.Controls.Add(Me.SSCheck8)
        Me.Frame3.Controls.Add(Me.SSCheckder)
        Me.Frame3.Controls.Add(Me.SSCheck9)
        Me.Frame3.Controls.Add(Me.SSPaneldeces)
        Me.Frame3.Controls.Add(Me.SSCheck1)
        Me.Frame3.Controls.Add(Me.SSCheck14)
        Me.Frame3.Controls.Add(Me.SSCheck13)
        Me.Frame3.Controls.Add(Me.Combo2)
        Me.Frame3.Controls.Add(Me.Text13)
        Me.Frame3.Controls.Add(Me.Option1)
        Me.Frame3.Controls.Add(Me.Option2)
        Me.Frame3.Location = New System.Drawing.Point(216, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(462, 431)
        Me.Frame3.Text = "Frame3"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(216, 443)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(170, 20)
        '
        'Comboder
        '
        Me.Comboder.Location = New System.Drawing.Point(686, 8)
        Me.Comboder.Name = "Comboder"
        Me.Comboder.Size = New System.Drawing.Size(170, 21)
        '
        '_SSTab3_TabPage0
        '
        Me._SSTab3_TabPage0.Controls.Add(Me.fraSample4)
        Me._SSTab3_TabPage0.Controls.Add(Me._picOptions_3)
        Me._SSTab3_TabPage0.Controls.Add(Me.fraSample3)
        Me._SSTab3_TabPage0.Controls.Add(Me._picOptions_2)
        Me._SSTab3_TabPage0.Controls.Add(Me.fraSample2)
        Me._SSTab3_TabPage0.Controls.Add(Me._picOptions_1)
        Me._SSTab3_TabPage0.Controls.Add(Me.Frame3)
        Me._SSTab3_TabPage0.Controls.Add(Me.Text5)
        Me._SSTab3_TabPage0.Controls.Add(Me.Comboder)
        Me._SSTab3_TabPage0.Name = "_SSTab3_TabPage0"
        Me._SSTab3_TabPage0.Size = New System.Drawing.Size(864, 475)
        Me._SSTab3_TabPage0.Text = "SSTab3_TabPage0"
        '
        '_Text_tel_7
        '
        Me._Text_tel_7.Location = New System.Drawing.Point(6, 20)
        Me._Text_tel_7.Name = "_Text_tel_7"
        Me._Text_tel_7.Size = New System.Drawing.Size(170, 20)
        '
        '_Tooltip_tel_7
        '
        Me._Tooltip_tel_7.Location = New System.Drawing.Point(6, 44)
        Me._Tooltip_tel_7.Name = "_Tooltip_tel_7"
        Me._Tooltip_tel_7.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_tel_6
        '
        Me._Text_tel_6.Location = New System.Drawing.Point(6, 68)
        Me._Text_tel_6.Name = "_Text_tel_6"
        Me._Text_tel_6.Size = New System.Drawing.Size(170, 20)
        '
        '_Tooltip_tel_6
        '
        Me._Tooltip_tel_6.Location = New System.Drawing.Point(6, 92)
        Me._Tooltip_tel_6.Name = "_Tooltip_tel_6"
        Me._Tooltip_tel_6.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_tel_5
        '
        Me._Text_tel_5.Location = New System.Drawing.Point(6, 116)
        Me._Text_tel_5.Name = "_Text_tel_5"
        Me._Text_tel_5.Size = New System.Drawing.Size(170, 20)
        '
        '_Tooltip_tel_5
        '
        Me._Tooltip_tel_5.Location = New System.Drawing.Point(6, 140)
        Me._Tooltip_tel_5.Name = "_Tooltip_tel_5"
        Me._Tooltip_tel_5.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_tel_4
        '
        Me._Text_tel_4.Location = New System.Drawing.Point(6, 164)
        Me._Text_tel_4.Name = "_Text_tel_4"
        Me._Text_tel_4.Size = New System.Drawing.Size(170, 20)
        '
        '_Tooltip_tel_4
        '
        Me._Tooltip_tel_4.Location = New System.Drawing.Point(6, 188)
        Me._Tooltip_tel_4.Name = "_Tooltip_tel_4"
        Me._Tooltip_tel_4.Size = New System.Drawing.Size(170, 20)
        '
        '_Tooltip_tel_3
        '
        Me._Tooltip_tel_3.Location = New System.Drawing.Point(6, 212)
        Me._Tooltip_tel_3.Name = "_Tooltip_tel_3"
        Me._Tooltip_tel_3.Size = New System.Drawing.Size(170, 20)
        '
        '_Tooltip_tel_2
        '
        Me._Tooltip_tel_2.Location = New System.Drawing.Point(6, 236)
        Me._Tooltip_tel_2.Name = "_Tooltip_tel_2"
        Me._Tooltip_tel_2.Size = New System.Drawing.Size(170, 20)
        '
        '_Tooltip_tel_1
        '
        Me._Tooltip_tel_1.Location = New System.Drawing.Point(6, 260)
        Me._Tooltip_tel_1.Name = "_Tooltip_tel_1"
        Me._Tooltip_tel_1.Size = New System.Drawing.Size(170, 20)
        '
        '_Tooltip_tel_0
        '
        Me._Tooltip_tel_0.Location = New System.Drawing.Point(6, 284)
        Me._Tooltip_tel_0.Name = "_Tooltip_tel_0"
        Me._Tooltip_tel_0.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_tel_3
        '
        Me._Text_tel_3.Location = New System.Drawing.Point(6, 308)
        Me._Text_tel_3.Name = "_Text_tel_3"
        Me._Text_tel_3.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_tel_2
        '
        Me._Text_tel_2.Location = New System.Drawing.Point(6, 332)
        Me._Text_tel_2.Name = "_Text_tel_2"
        Me._Text_tel_2.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_tel_1
        '
        Me._Text_tel_1.Location = New System.Drawing.Point(6, 356)
        Me._Text_tel_1.Name = "_Text_tel_1"
        Me._Text_tel_1.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_tel_0
        '
        Me._Text_tel_0.Location = New System.Drawing.Point(6, 380)
        Me._Text_tel_0.Name = "_Text_tel_0"
        Me._Text_tel_0.Size = New System.Drawing.Size(170, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 404)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 17)
        Me.Label6.Text = "Label6"
        '
        '_Label2_17
        '
        Me._Label2_17.Location = New System.Drawing.Point(184, 20)
        Me._Label2_17.Name = "_Label2_17"
        Me._Label2_17.Size = New System.Drawing.Size(170, 17)
        Me._Label2_17.Text = "Label2_17"
        '
        '_Label2_16
        '
        Me._Label2_16.Location = New System.Drawing.Point(184, 41)
        Me._Label2_16.Name = "_Label2_16"
        Me._Label2_16.Size = New System.Drawing.Size(170, 17)
        Me._Label2_16.Text = "Label2_16"
        '
        '_Label2_13
        '
        Me._Label2_13.Location = New System.Drawing.Point(184, 62)
        Me._Label2_13.Name = "_Label2_13"
        Me._Label2_13.Size = New System.Drawing.Size(170, 17)
        Me._Label2_13.Text = "Label2_13"
        '
        '_Label2_12
        '
        Me._Label2_12.Location = New System.Drawing.Point(184, 83)
        Me._Label2_12.Name = "_Label2_12"
        Me._Label2_12.Size = New System.Drawing.Size(170, 17)
        Me._Label2_12.Text = "Label2_12"
        '
        '_Label2_10
        '
        Me._Label2_10.Location = New System.Drawing.Point(184, 104)
        Me._Label2_10.Name = "_Label2_10"
        Me._Label2_10.Size = New System.Drawing.Size(170, 17)
        Me._Label2_10.Text = "Label2_10"
        '
        '_Label2_6
        '
        Me._Label2_6.Location = New System.Drawing.Point(184, 125)
        Me._Label2_6.Name = "_Label2_6"
        Me._Label2_6.Size = New System.Drawing.Size(170, 17)
        Me._Label2_6.Text = "Label2_6"
        '
        '_Label2_9
        '
        Me._Label2_9.Location = New System.Drawing.Point(184, 146)
        Me._Label2_9.Name = "_Label2_9"
        Me._Label2_9.Size = New System.Drawing.Size(170, 17)
        Me._Label2_9.Text = "Label2_9"
        '
        '_Label2_8
        '
        Me._Label2_8.Location = New System.Drawing.Point(184, 167)
        Me._Label2_8.Name = "_Label2_8"
        Me._Label2_8.Size = New System.Drawing.Size(170, 17)
        Me._Label2_8.Text = "Label2_8"
        '
        '_Label2_7
        '
        Me._Label2_7.Location = New System.Drawing.Point(184, 188)
        Me._Label2_7.Name = "_Label2_7"
        Me._Label2_7.Size = New System.Drawing.Size(170, 17)
        Me._Label2_7.Text = "Label2_7"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(184, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 17)
        Me.Label5.Text = "Label5"
        '
        '_Label2_5
        '
        Me._Label2_5.Location = New System.Drawing.Point(184, 230)
        Me._Label2_5.Name = "_Label2_5"
        Me._Label2_5.Size = New System.Drawing.Size(170, 17)
        Me._Label2_5.Text = "Label2_5"
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me._Text_tel_7)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_7)
        Me.Frame4.Controls.Add(Me._Text_tel_6)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_6)
        Me.Frame4.Controls.Add(Me._Text_tel_5)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_5)
        Me.Frame4.Controls.Add(Me._Text_tel_4)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_4)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_3)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_2)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_1)
        Me.Frame4.Controls.Add(Me._Tooltip_tel_0)
        Me.Frame4.Controls.Add(Me._Text_tel_3)
        Me.Frame4.Controls.Add(Me._Text_tel_2)
        Me.Frame4.Controls.Add(Me._Text_tel_1)
        Me.Frame4.Controls.Add(Me._Text_tel_0)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.Controls.Add(Me._Label2_17)
        Me.Frame4.Controls.Add(Me._Label2_16)
        Me.Frame4.Controls.Add(Me._Label2_13)
        Me.Frame4.Controls.Add(Me._Label2_12)
        Me.Frame4.Controls.Add(Me._Label2_10)
        Me.Frame4.Controls.Add(Me._Label2_6)
        Me.Frame4.Controls.Add(Me._Label2_9)
        Me.Frame4.Controls.Add(Me._Label2_8)
        Me.Frame4.Controls.Add(Me._Label2_7)
        Me.Frame4.Controls.Add(Me.Label5)
        Me.Frame4.Controls.Add(Me._Label2_5)
        Me.Frame4.Location = New System.Drawing.Point(8, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(362, 431)
        Me.Frame4.Text = "Frame4"
        '
        'SSPanel4
        '
        Me.SSPanel4.Location = New System.Drawing.Point(6, 20)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(110, 25)
        Me.SSPanel4.Text = "SSPanel4"
        '
        'SSCheck7
        '
        Me.SSCheck7.Location = New System.Drawing.Point(6, 49)
        Me.SSCheck7.Name = "SSCheck7"
        Me.SSCheck7.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck7.Text = "SSCheck7"
        '
        'SSCheck3
        '
        Me.SSCheck3.Location = New System.Drawing.Point(6, 73)
        Me.SSCheck3.Name = "SSCheck3"
        Me.SSCheck3.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck3.Text = "SSCheck3"
        '
        'SSCheck10
        '
        Me.SSCheck10.Location = New System.Drawing.Point(6, 97)
        Me.SSCheck10.Name = "SSCheck10"
        Me.SSCheck10.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck10.Text = "SSCheck10"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.SSPanel4)
        Me.Frame2.Controls.Add(Me.SSCheck7)
        Me.Frame2.Controls.Add(Me.SSCheck3)
        Me.Frame2.Controls.Add(Me.SSCheck10)
        Me.Frame2.Location = New System.Drawing.Point(378, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(244, 127)
        Me.Frame2.Text = "Frame2"
        '
        '_Text_free_3
        '
        Me._Text_free_3.Location = New System.Drawing.Point(6, 20)
        Me._Text_free_3.Name = "_Text_free_3"
        Me._Text_free_3.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_free_2
        '
        Me._Text_free_2.Location = New System.Drawing.Point(6, 44)
        Me._Text_free_2.Name = "_Text_free_2"
        Me._Text_free_2.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_free_1
        '
        Me._Text_free_1.Location = New System.Drawing.Point(6, 68)
        Me._Text_free_1.Name = "_Text_free_1"
        Me._Text_free_1.Size = New System.Drawing.Size(170, 20)
        '
        '_Text_free_0
        '
        Me._Text_free_0.Location = New System.Drawing.Point(6, 92)
        Me._Text_free_0.Name = "_Text_free_0"
        Me._Text_free_0.Size = New System.Drawing.Size(170, 20)
        '
        '_CheckFree_0
        '
        Me._CheckFree_0.Location = New System.Drawing.Point(6, 116)
        Me._CheckFree_0.Name = "_CheckFree_0"
        Me._CheckFree_0.Size = New System.Drawing.Size(230, 20)
        Me._CheckFree_0.Text = "CheckFree_0"
        '
        '_CheckFree_1
        '
        Me._CheckFree_1.Location = New System.Drawing.Point(6, 140)
        Me._CheckFree_1.Name = "_CheckFree_1"
        Me._CheckFree_1.Size = New System.Drawing.Size(230, 20)
        Me._CheckFree_1.Text = "CheckFree_1"
        '
        '_CheckFree_2
        '
        Me._CheckFree_2.Location = New System.Drawing.Point(6, 164)
        Me._CheckFree_2.Name = "_CheckFree_2"
        Me._CheckFree_2.Size = New System.Drawing.Size(230, 20)
        Me._CheckFree_2.Text = "CheckFree_2"
        '
        '_CheckFree_3
        '
        Me._CheckFree_3.Location = New System.Drawing.Point(6, 188)
        Me._CheckFree_3.Name = "_CheckFree_3"
        Me._CheckFree_3.Size = New System.Drawing.Size(230, 20)
        Me._CheckFree_3.Text = "CheckFree_3"
        '
        '_Label2_21
        '
        Me._Label2_21.Location = New System.Drawing.Point(6, 212)
        Me._Label2_21.Name = "_Label2_21"
        Me._Label2_21.Size = New System.Drawing.Size(170, 17)
        Me._Label2_21.Text = "Label2_21"
        '
        '_Label2_22
        '
        Me._Label2_22.Location = New System.Drawing.Point(6, 233)
        Me._Label2_22.Name = "_Label2_22"
        Me._Label2_22.Size = New System.Drawing.Size(170, 17)
        Me._Label2_22.Text = "Label2_22"
        '
        'FrameFree
        '
        Me.FrameFree.Controls.Add(Me._Text_free_3)
        Me.FrameFree.Controls.Add(Me._Text_free_2)
        Me.FrameFree.Controls.Add(Me._Text_free_1)
        Me.FrameFree.Controls.Add(Me._Text_free_0)
        Me.FrameFree.Controls.Add(Me._CheckFree_0)
        Me.FrameFree.Controls.Add(Me._CheckFree_1)
        Me.FrameFree.Controls.Add(Me._CheckFree_2)
        Me.FrameFree.Controls.Add(Me._CheckFree_3)
        Me.FrameFree.Controls.Add(Me._Label2_21)
        Me.FrameFree.Controls.Add(Me._Label2_22)
        Me.FrameFree.Location = New System.Drawing.Point(378, 139)
        Me.FrameFree.Name = "FrameFree"
        Me.FrameFree.Size = New System.Drawing.Size(244, 260)
        Me.FrameFree.Text = "FrameFree"
        '
        '_SSTab3_TabPage1
        '
        Me._SSTab3_TabPage1.Controls.Add(Me.Frame4)
        Me._SSTab3_TabPage1.Controls.Add(Me.Frame2)
        Me._SSTab3_TabPage1.Controls.Add(Me.FrameFree)
        Me._SSTab3_TabPage1.Name = "_SSTab3_TabPage1"
        Me._SSTab3_TabPage1.Size = New System.Drawing.Size(630, 451)
        Me._SSTab3_TabPage1.Text = "SSTab3_TabPage1"
        '
        'Command11
        '
        Me.Command11.Location = New System.Drawing.Point(6, 4)
        Me.Command11.Name = "Command11"
        Me.Command11.Size = New System.Drawing.Size(110, 25)
        Me.Command11.Text = "Command11"
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(6, 33)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(170, 20)
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(6, 57)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(170, 20)
        '
        'Command8
        '
        Me.Command8.Location = New System.Drawing.Point(6, 81)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(110, 25)
        Me.Command8.Text = "Command8"
        '
        'Command7
        '
        Me.Command7.Location = New System.Drawing.Point(6, 110)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(110, 25)
        Me.Command7.Text = "Command7"
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(6, 139)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(200, 95)
        '
        'List2
        '
        Me.List2.Location = New System.Drawing.Point(6, 238)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(200, 95)
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(6, 337)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(110, 25)
        Me.Command2.Text = "Command2"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(6, 366)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(110, 25)
        Me.Command3.Text = "Command3"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(6, 395)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(110, 25)
        Me.Command4.Text = "Command4"
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(214, 4)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(110, 25)
        Me.Command5.Text = "Command5"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(214, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 17)
        Me.Label10.Text = "Label10"
        '
        'SSPanel6
        '
        Me.SSPanel6.Controls.Add(Me.Command11)
        Me.SSPanel6.Controls.Add(Me.Text9)
        Me.SSPanel6.Controls.Add(Me.Text8)
        Me.SSPanel6.Controls.Add(Me.Command8)
        Me.SSPanel6.Controls.Add(Me.Command7)
        Me.SSPanel6.Controls.Add(Me.List1)
        Me.SSPanel6.Controls.Add(Me.List2)
        Me.SSPanel6.Controls.Add(Me.Command2)
        Me.SSPanel6.Controls.Add(Me.Command3)
        Me.SSPanel6.Controls.Add(Me.Command4)
        Me.SSPanel6.Controls.Add(Me.Command5)
        Me.SSPanel6.Controls.Add(Me.Label10)
        Me.SSPanel6.Location = New System.Drawing.Point(8, 8)
        Me.SSPanel6.Name = "SSPanel6"
        Me.SSPanel6.Size = New System.Drawing.Size(392, 430)
        '
        'Command10
        '
        Me.Command10.Location = New System.Drawing.Point(6, 20)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(110, 25)
        Me.Command10.Text = "Command10"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 49)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(260, 90)
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(6, 143)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(170, 20)
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(6, 167)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(170, 20)
        '
        '_Command1_1
        '
        Me._Command1_1.Location = New System.Drawing.Point(6, 191)
        Me._Command1_1.Name = "_Command1_1"
        Me._Command1_1.Size = New System.Drawing.Size(110, 25)
        Me._Command1_1.Text = "Command1_1"
        '
        'Command6
        '
        Me.Command6.Location = New System.Drawing.Point(6, 220)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(110, 25)
        Me.Command6.Text = "Command6"
        '
        '_Option3_1
        '
        Me._Option3_1.Location = New System.Drawing.Point(6, 249)
        Me._Option3_1.Name = "_Option3_1"
        Me._Option3_1.Size = New System.Drawing.Size(210, 20)
        Me._Option3_1.Text = "Option3_1"
        '
        '_Option3_0
        '
        Me._Option3_0.Location = New System.Drawing.Point(6, 273)
        Me._Option3_0.Name = "_Option3_0"
        Me._Option3_0.Size = New System.Drawing.Size(210, 20)
        Me._Option3_0.Text = "Option3_0"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 297)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 17)
        Me.Label11.Text = "Label11"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 318)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 17)
        Me.Label9.Text = "Label9"
        '
        '_Frame5_0
        '
        Me._Frame5_0.Controls.Add(Me.Command10)
        Me._Frame5_0.Controls.Add(Me.RichTextBox1)
        Me._Frame5_0.Controls.Add(Me.Text7)
        Me._Frame5_0.Controls.Add(Me.Text6)
        Me._Frame5_0.Controls.Add(Me._Command1_1)
        Me._Frame5_0.Controls.Add(Me.Command6)
        Me._Frame5_0.Controls.Add(Me._Option3_1)
        Me._Frame5_0.Controls.Add(Me._Option3_0)
        Me._Frame5_0.Controls.Add(Me.Label11)
        Me._Frame5_0.Controls.Add(Me.Label9)
        Me._Frame5_0.Location = New System.Drawing.Point(408, 8)
        Me._Frame5_0.Name = "_Frame5_0"
        Me._Frame5_0.Size = New System.Drawing.Size(274, 345)
        Me._Frame5_0.Text = "Frame5_0"
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(6, 20)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(170, 21)
        '
        'Combo4
        '
        Me.Combo4.Location = New System.Drawing.Point(6, 45)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(170, 21)
        '
        'Bt_FileExport
        '
        Me.Bt_FileExport.Location = New System.Drawing.Point(6, 70)
        Me.Bt_FileExport.Name = "Bt_FileExport"
        Me.Bt_FileExport.Size = New System.Drawing.Size(110, 25)
        Me.Bt_FileExport.Text = "Bt_FileExport"
        '
        'text_export
        '
        Me.text_export.Location = New System.Drawing.Point(6, 99)
        Me.text_export.Name = "text_export"
        Me.text_export.Size = New System.Drawing.Size(170, 20)
        '
        '_Command1_0
        '
        Me._Command1_0.Location = New System.Drawing.Point(6, 123)
        Me._Command1_0.Name = "_Command1_0"
        Me._Command1_0.Size = New System.Drawing.Size(110, 25)
        Me._Command1_0.Text = "Command1_0"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(6, 152)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(170, 20)
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(6, 176)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(170, 20)
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(6, 200)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(170, 20)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 224)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 17)
        Me.Label13.Text = "Label13"
        '
        '_Label2_15
        '
        Me._Label2_15.Location = New System.Drawing.Point(6, 245)
        Me._Label2_15.Name = "_Label2_15"
        Me._Label2_15.Size = New System.Drawing.Size(170, 17)
        Me._Label2_15.Text = "Label2_15"
        '
        '_Label2_20
        '
        Me._Label2_20.Location = New System.Drawing.Point(6, 266)
        Me._Label2_20.Name = "_Label2_20"
        Me._Label2_20.Size = New System.Drawing.Size(170, 17)
        Me._Label2_20.Text = "Label2_20"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 287)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 17)
        Me.Label7.Text = "Label7"
        '
        'SSFrame1
        '
        Me.SSFrame1.Controls.Add(Me.Combo3)
        Me.SSFrame1.Controls.Add(Me.Combo4)
        Me.SSFrame1.Controls.Add(Me.Bt_FileExport)
        Me.SSFrame1.Controls.Add(Me.text_export)
        Me.SSFrame1.Controls.Add(Me._Command1_0)
        Me.SSFrame1.Controls.Add(Me.Text2)
        Me.SSFrame1.Controls.Add(Me.Text3)
        Me.SSFrame1.Controls.Add(Me.Text4)
        Me.SSFrame1.Controls.Add(Me.Label13)
        Me.SSFrame1.Controls.Add(Me._Label2_15)
        Me.SSFrame1.Controls.Add(Me._Label2_20)
        Me.SSFrame1.Controls.Add(Me.Label7)
        Me.SSFrame1.Location = New System.Drawing.Point(690, 8)
        Me.SSFrame1.Name = "SSFrame1"
        Me.SSFrame1.Size = New System.Drawing.Size(184, 314)
        Me.SSFrame1.Text = "SSFrame1"
        '
        'SSCheckSuivi
        '
        Me.SSCheckSuivi.Location = New System.Drawing.Point(690, 326)
        Me.SSCheckSuivi.Name = "SSCheckSuivi"
        Me.SSCheckSuivi.Size = New System.Drawing.Size(230, 20)
        Me.SSCheckSuivi.Text = "SSCheckSuivi"
        '
        'SSCheckAltColorList
        '
        Me.SSCheckAltColorList.Location = New System.Drawing.Point(690, 350)
        Me.SSCheckAltColorList.Name = "SSCheckAltColorList"
        Me.SSCheckAltColorList.Size = New System.Drawing.Size(230, 20)
        Me.SSCheckAltColorList.Text = "SSCheckAltColorList"
        '
        'SSCheckColorItem
        '
        Me.SSCheckColorItem.Location = New System.Drawing.Point(690, 374)
        Me.SSCheckColorItem.Name = "SSCheckColorItem"
        Me.SSCheckColorItem.Size = New System.Drawing.Size(230, 20)
        Me.SSCheckColorItem.Text = "SSCheckColorItem"
        '
        '_Label2_0
        '
        Me._Label2_0.Location = New System.Drawing.Point(690, 398)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.Size = New System.Drawing.Size(170, 17)
        Me._Label2_0.Text = "Label2_0"
        '
        '_Label2_1
        '
        Me._Label2_1.Location = New System.Drawing.Point(690, 419)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.Size = New System.Drawing.Size(170, 17)
        Me._Label2_1.Text = "Label2_1"
        '
        '_SSTab3_TabPage2
        '
        Me._SSTab3_TabPage2.Controls.Add(Me.SSPanel6)
        Me._SSTab3_TabPage2.Controls.Add(Me._Frame5_0)
        Me._SSTab3_TabPage2.Controls.Add(Me.SSFrame1)
        Me._SSTab3_TabPage2.Controls.Add(Me.SSCheckSuivi)
        Me._SSTab3_TabPage2.Controls.Add(Me.SSCheckAltColorList)
        Me._SSTab3_TabPage2.Controls.Add(Me.SSCheckColorItem)
        Me._SSTab3_TabPage2.Controls.Add(Me._Label2_0)
        Me._SSTab3_TabPage2.Controls.Add(Me._Label2_1)
        Me._SSTab3_TabPage2.Name = "_SSTab3_TabPage2"
        Me._SSTab3_TabPage2.Size = New System.Drawing.Size(928, 450)
        Me._SSTab3_TabPage2.Text = "SSTab3_TabPage2"
        '
        'Label_Rnom
        '
        Me.Label_Rnom.Location = New System.Drawing.Point(8, 8)
        Me.Label_Rnom.Name = "Label_Rnom"
        Me.Label_Rnom.Size = New System.Drawing.Size(170, 17)
        Me.Label_Rnom.Text = "Label_Rnom"
        '
        '_Label2_2
        '
        Me._Label2_2.Location = New System.Drawing.Point(8, 29)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.Size = New System.Drawing.Size(170, 17)
        Me._Label2_2.Text = "Label2_2"
        '
        '_Label2_3
        '
        Me._Label2_3.Location = New System.Drawing.Point(8, 50)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.Size = New System.Drawing.Size(170, 17)
        Me._Label2_3.Text = "Label2_3"
        '
        '_Label2_4
        '
        Me._Label2_4.Location = New System.Drawing.Point(8, 71)
        Me._Label2_4.Name = "_Label2_4"
        Me._Label2_4.Size = New System.Drawing.Size(170, 17)
        Me._Label2_4.Text = "Label2_4"
        '
        'Label_slider
        '
        Me.Label_slider.Location = New System.Drawing.Point(8, 92)
        Me.Label_slider.Name = "Label_slider"
        Me.Label_slider.Size = New System.Drawing.Size(170, 17)
        Me.Label_slider.Text = "Label_slider"
        '
        'SSCheck_slider
        '
        Me.SSCheck_slider.Location = New System.Drawing.Point(8, 113)
        Me.SSCheck_slider.Name = "SSCheck_slider"
        Me.SSCheck_slider.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck_slider.Text = "SSCheck_slider"
        '
        'SSCheck_NP
        '
        Me.SSCheck_NP.Location = New System.Drawing.Point(8, 137)
        Me.SSCheck_NP.Name = "SSCheck_NP"
        Me.SSCheck_NP.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck_NP.Text = "SSCheck_NP"
        '
        'SSCheck6
        '
        Me.SSCheck6.Location = New System.Drawing.Point(8, 161)
        Me.SSCheck6.Name = "SSCheck6"
        Me.SSCheck6.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck6.Text = "SSCheck6"
        '
        'SSCheck_Rnomassu
        '
        Me.SSCheck_Rnomassu.Location = New System.Drawing.Point(8, 185)
        Me.SSCheck_Rnomassu.Name = "SSCheck_Rnomassu"
        Me.SSCheck_Rnomassu.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck_Rnomassu.Text = "SSCheck_Rnomassu"
        '
        'SSCheck_Rnomjf
        '
        Me.SSCheck_Rnomjf.Location = New System.Drawing.Point(8, 209)
        Me.SSCheck_Rnomjf.Name = "SSCheck_Rnomjf"
        Me.SSCheck_Rnomjf.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck_Rnomjf.Text = "SSCheck_Rnomjf"
        '
        'Text15
        '
        Me.Text15.Location = New System.Drawing.Point(8, 233)
        Me.Text15.Name = "Text15"
        Me.Text15.Size = New System.Drawing.Size(170, 20)
        '
        'Combo18
        '
        Me.Combo18.Location = New System.Drawing.Point(8, 257)
        Me.Combo18.Name = "Combo18"
        Me.Combo18.Size = New System.Drawing.Size(170, 21)
        '
        'Text28
        '
        Me.Text28.Location = New System.Drawing.Point(8, 282)
        Me.Text28.Name = "Text28"
        Me.Text28.Size = New System.Drawing.Size(170, 20)
        '
        '_SSTab3_TabPage3
        '
        Me._SSTab3_TabPage3.Controls.Add(Me.Label_Rnom)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label2_2)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label2_3)
        Me._SSTab3_TabPage3.Controls.Add(Me._Label2_4)
        Me._SSTab3_TabPage3.Controls.Add(Me.Label_slider)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck_slider)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck_NP)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck6)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck_Rnomassu)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSCheck_Rnomjf)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text15)
        Me._SSTab3_TabPage3.Controls.Add(Me.Combo18)
        Me._SSTab3_TabPage3.Controls.Add(Me.Text28)
        Me._SSTab3_TabPage3.Name = "_SSTab3_TabPage3"
        Me._SSTab3_TabPage3.Size = New System.Drawing.Size(246, 314)
        Me._SSTab3_TabPage3.Text = "SSTab3_TabPage3"
        '
        '_Label2_14
        '
        Me._Label2_14.Location = New System.Drawing.Point(6, 20)
        Me._Label2_14.Name = "_Label2_14"
        Me._Label2_14.Size = New System.Drawing.Size(170, 17)
        Me._Label2_14.Text = "Label2_14"
        '
        'Combo_onglet
        '
        Me.Combo_onglet.Location = New System.Drawing.Point(6, 41)
        Me.Combo_onglet.Name = "Combo_onglet"
        Me.Combo_onglet.Size = New System.Drawing.Size(170, 21)
        '
        'Checkrester
        '
        Me.Checkrester.Location = New System.Drawing.Point(6, 66)
        Me.Checkrester.Name = "Checkrester"
        Me.Checkrester.Size = New System.Drawing.Size(230, 20)
        Me.Checkrester.Text = "Checkrester"
        '
        '_Text12_0
        '
        Me._Text12_0.Location = New System.Drawing.Point(6, 90)
        Me._Text12_0.Name = "_Text12_0"
        Me._Text12_0.Size = New System.Drawing.Size(170, 20)
        '
        '_Text12_1
        '
        Me._Text12_1.Location = New System.Drawing.Point(6, 114)
        Me._Text12_1.Name = "_Text12_1"
        Me._Text12_1.Size = New System.Drawing.Size(170, 20)
        '
        '_Text12_2
        '
        Me._Text12_2.Location = New System.Drawing.Point(6, 138)
        Me._Text12_2.Name = "_Text12_2"
        Me._Text12_2.Size = New System.Drawing.Size(170, 20)
        '
        '_Text12_3
        '
        Me._Text12_3.Location = New System.Drawing.Point(6, 162)
        Me._Text12_3.Name = "_Text12_3"
        Me._Text12_3.Size = New System.Drawing.Size(170, 20)
        '
        '_Text12_4
        '
        Me._Text12_4.Location = New System.Drawing.Point(6, 186)
        Me._Text12_4.Name = "_Text12_4"
        Me._Text12_4.Size = New System.Drawing.Size(170, 20)
        '
        '_Text12_6
        '
        Me._Text12_6.Location = New System.Drawing.Point(6, 210)
        Me._Text12_6.Name = "_Text12_6"
        Me._Text12_6.Size = New System.Drawing.Size(170, 20)
        '
        '_Text12_5
        '
        Me._Text12_5.Location = New System.Drawing.Point(6, 234)
        Me._Text12_5.Name = "_Text12_5"
        Me._Text12_5.Size = New System.Drawing.Size(170, 20)
        '
        'CheckAantefocus
        '
        Me.CheckAantefocus.Location = New System.Drawing.Point(6, 258)
        Me.CheckAantefocus.Name = "CheckAantefocus"
        Me.CheckAantefocus.Size = New System.Drawing.Size(230, 20)
        Me.CheckAantefocus.Text = "CheckAantefocus"
        '
        '_SSCheck2_6
        '
        Me._SSCheck2_6.Location = New System.Drawing.Point(6, 282)
        Me._SSCheck2_6.Name = "_SSCheck2_6"
        Me._SSCheck2_6.Size = New System.Drawing.Size(230, 20)
        Me._SSCheck2_6.Text = "SSCheck2_6"
        '
        '_SSCheck2_5
        '
        Me._SSCheck2_5.Location = New System.Drawing.Point(6, 306)
        Me._SSCheck2_5.Name = "_SSCheck2_5"
        Me._SSCheck2_5.Size = New System.Drawing.Size(230, 20)
        Me._SSCheck2_5.Text = "SSCheck2_5"
        '
        '_SSCheck2_4
        '
        Me._SSCheck2_4.Location = New System.Drawing.Point(6, 330)
        Me._SSCheck2_4.Name = "_SSCheck2_4"
        Me._SSCheck2_4.Size = New System.Drawing.Size(230, 20)
        Me._SSCheck2_4.Text = "SSCheck2_4"
        '
        '_SSCheck2_3
        '
        Me._SSCheck2_3.Location = New System.Drawing.Point(6, 354)
        Me._SSCheck2_3.Name = "_SSCheck2_3"
        Me._SSCheck2_3.Size = New System.Drawing.Size(230, 20)
        Me._SSCheck2_3.Text = "SSCheck2_3"
        '
        '_SSCheck2_2
        '
        Me._SSCheck2_2.Location = New System.Drawing.Point(6, 378)
        Me._SSCheck2_2.Name = "_SSCheck2_2"
        Me._SSCheck2_2.Size = New System.Drawing.Size(230, 20)
        Me._SSCheck2_2.Text = "SSCheck2_2"
        '
        '_SSCheck2_1
        '
        Me._SSCheck2_1.Location = New System.Drawing.Point(6, 402)
        Me._SSCheck2_1.Name = "_SSCheck2_1"
        Me._SSCheck2_1.Size = New System.Drawing.Size(230, 20)
        Me._SSCheck2_1.Text = "SSCheck2_1"
        '
        '_SSCheck2_0
        '
        Me._SSCheck2_0.Location = New System.Drawing.Point(244, 20)
        Me._SSCheck2_0.Name = "_SSCheck2_0"
        Me._SSCheck2_0.Size = New System.Drawing.Size(230, 20)
        Me._SSCheck2_0.Text = "SSCheck2_0"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(244, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 17)
        Me.Label8.Text = "Label8"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me._Label2_14)
        Me.Frame1.Controls.Add(Me.Combo_onglet)
        Me.Frame1.Controls.Add(Me.Checkrester)
        Me.Frame1.Controls.Add(Me._Text12_0)
        Me.Frame1.Controls.Add(Me._Text12_1)
        Me.Frame1.Controls.Add(Me._Text12_2)
        Me.Frame1.Controls.Add(Me._Text12_3)
        Me.Frame1.Controls.Add(Me._Text12_4)
        Me.Frame1.Controls.Add(Me._Text12_6)
        Me.Frame1.Controls.Add(Me._Text12_5)
        Me.Frame1.Controls.Add(Me.CheckAantefocus)
        Me.Frame1.Controls.Add(Me._SSCheck2_6)
        Me.Frame1.Controls.Add(Me._SSCheck2_5)
        Me.Frame1.Controls.Add(Me._SSCheck2_4)
        Me.Frame1.Controls.Add(Me._SSCheck2_3)
        Me.Frame1.Controls.Add(Me._SSCheck2_2)
        Me.Frame1.Controls.Add(Me._SSCheck2_1)
        Me.Frame1.Controls.Add(Me._SSCheck2_0)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(482, 432)
        Me.Frame1.Text = "Frame1"
        '
        '_SSTab3_TabPage4
        '
        Me._SSTab3_TabPage4.Controls.Add(Me.Frame1)
        Me._SSTab3_TabPage4.Name = "_SSTab3_TabPage4"
        Me._SSTab3_TabPage4.Size = New System.Drawing.Size(498, 452)
        Me._SSTab3_TabPage4.Text = "SSTab3_TabPage4"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 17)
        Me.Label1.Text = "Label1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 17)
        Me.Label3.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 17)
        Me.Label4.Text = "Label4"
        '
        'SSCheck5
        '
        Me.SSCheck5.Location = New System.Drawing.Point(8, 71)
        Me.SSCheck5.Name = "SSCheck5"
        Me.SSCheck5.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck5.Text = "SSCheck5"
        '
        'SSCheck4
        '
        Me.SSCheck4.Location = New System.Drawing.Point(8, 95)
        Me.SSCheck4.Name = "SSCheck4"
        Me.SSCheck4.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck4.Text = "SSCheck4"
        '
        'Text35
        '
        Me.Text35.Location = New System.Drawing.Point(8, 119)
        Me.Text35.Name = "Text35"
        Me.Text35.Size = New System.Drawing.Size(170, 20)
        '
        'Text34
        '
        Me.Text34.Location = New System.Drawing.Point(8, 143)
        Me.Text34.Name = "Text34"
        Me.Text34.Size = New System.Drawing.Size(170, 20)
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(8, 167)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(170, 20)
        '
        '_SSTab3_TabPage5
        '
        Me._SSTab3_TabPage5.Controls.Add(Me.Label1)
        Me._SSTab3_TabPage5.Controls.Add(Me.Label3)
        Me._SSTab3_TabPage5.Controls.Add(Me.Label4)
        Me._SSTab3_TabPage5.Controls.Add(Me.SSCheck5)
        Me._SSTab3_TabPage5.Controls.Add(Me.SSCheck4)
        Me._SSTab3_TabPage5.Controls.Add(Me.Text35)
        Me._SSTab3_TabPage5.Controls.Add(Me.Text34)
        Me._SSTab3_TabPage5.Controls.Add(Me.Text1)
        Me._SSTab3_TabPage5.Name = "_SSTab3_TabPage5"
        Me._SSTab3_TabPage5.Size = New System.Drawing.Size(246, 199)
        Me._SSTab3_TabPage5.Text = "SSTab3_TabPage5"
        '
        'SSTab3
        '
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage0)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage1)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage2)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage3)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage4)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage5)
        Me.SSTab3.Controls.Add(Me.TabPage1)
        Me.SSTab3.Location = New System.Drawing.Point(8, 8)
        Me.SSTab3.Name = "SSTab3"
        Me.SSTab3.Size = New System.Drawing.Size(936, 501)
        '
        'SSPanelcolorlist_2
        '
        Me.SSPanelcolorlist_2.Location = New System.Drawing.Point(8, 8)
        Me.SSPanelcolorlist_2.Name = "SSPanelcolorlist_2"
        Me.SSPanelcolorlist_2.Size = New System.Drawing.Size(110, 25)
        Me.SSPanelcolorlist_2.Text = "SSPanelcolorlist_2"
        '
        'SSPanelcolorlist_1
        '
        Me.SSPanelcolorlist_1.Location = New System.Drawing.Point(8, 37)
        Me.SSPanelcolorlist_1.Name = "SSPanelcolorlist_1"
        Me.SSPanelcolorlist_1.Size = New System.Drawing.Size(110, 25)
        Me.SSPanelcolorlist_1.Text = "SSPanelcolorlist_1"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 17)
        Me.Label12.Text = "Label12"
        '
        'Combo9
        '
        Me.Combo9.Location = New System.Drawing.Point(8, 87)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(170, 21)
        '
        'SSCheck_Accent
        '
        Me.SSCheck_Accent.Location = New System.Drawing.Point(8, 112)
        Me.SSCheck_Accent.Name = "SSCheck_Accent"
        Me.SSCheck_Accent.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck_Accent.Text = "SSCheck_Accent"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 17)
        Me.Label14.Text = "Label14"
        '
        'ComboTitre
        '
        Me.ComboTitre.Location = New System.Drawing.Point(8, 157)
        Me.ComboTitre.Name = "ComboTitre"
        Me.ComboTitre.Size = New System.Drawing.Size(170, 21)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 182)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(170, 17)
        Me.Label15.Text = "Label15"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 203)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(170, 17)
        Me.Label16.Text = "Label16"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 224)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 17)
        Me.Label17.Text = "Label17"
        '
        'Option0
        '
        Me.Option0.Location = New System.Drawing.Point(8, 245)
        Me.Option0.Name = "Option0"
        Me.Option0.Size = New System.Drawing.Size(210, 20)
        Me.Option0.Text = "Option0"
        '
        'CheckAge
        '
        Me.CheckAge.Location = New System.Drawing.Point(8, 269)
        Me.CheckAge.Name = "CheckAge"
        Me.CheckAge.Size = New System.Drawing.Size(230, 20)
        Me.CheckAge.Text = "CheckAge"
        '
        'btsupprimer
        '
        Me.btsupprimer.Location = New System.Drawing.Point(8, 293)
        Me.btsupprimer.Name = "btsupprimer"
        Me.btsupprimer.Size = New System.Drawing.Size(110, 25)
        Me.btsupprimer.Text = "btsupprimer"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SSPanelcolorlist_2)
        Me.TabPage1.Controls.Add(Me.SSPanelcolorlist_1)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Combo9)
        Me.TabPage1.Controls.Add(Me.SSCheck_Accent)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.ComboTitre)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Option0)
        Me.TabPage1.Controls.Add(Me.CheckAge)
        Me.TabPage1.Controls.Add(Me.btsupprimer)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(246, 330)
        Me.TabPage1.Text = "TabPage1"
        '
        'cbAffMajAutoVSM
        '
        Me.cbAffMajAutoVSM.Location = New System.Drawing.Point(952, 8)
        Me.cbAffMajAutoVSM.Name = "cbAffMajAutoVSM"
        Me.cbAffMajAutoVSM.Size = New System.Drawing.Size(170, 21)
        '
        'lblAffMajAutoVSM
        '
        Me.lblAffMajAutoVSM.Location = New System.Drawing.Point(952, 33)
        Me.lblAffMajAutoVSM.Name = "lblAffMajAutoVSM"
        Me.lblAffMajAutoVSM.Size = New System.Drawing.Size(170, 17)
        Me.lblAffMajAutoVSM.Text = "lblAffMajAutoVSM"
        '
        'cbPatientsVSM
        '
        Me.cbPatientsVSM.Location = New System.Drawing.Point(952, 54)
        Me.cbPatientsVSM.Name = "cbPatientsVSM"
        Me.cbPatientsVSM.Size = New System.Drawing.Size(170, 21)
        '
        'lblPatientsVSM
        '
        Me.lblPatientsVSM.Location = New System.Drawing.Point(952, 79)
        Me.lblPatientsVSM.Name = "lblPatientsVSM"
        Me.lblPatientsVSM.Size = New System.Drawing.Size(170, 17)
        Me.lblPatientsVSM.Text = "lblPatientsVSM"
        '
        'lblFreqVSM
        '
        Me.lblFreqVSM.Location = New System.Drawing.Point(952, 100)
        Me.lblFreqVSM.Name = "lblFreqVSM"
        Me.lblFreqVSM.Size = New System.Drawing.Size(170, 17)
        Me.lblFreqVSM.Text = "lblFreqVSM"
        '
        'cbFreqVSM
        '
        Me.cbFreqVSM.Location = New System.Drawing.Point(952, 121)
        Me.cbFreqVSM.Name = "cbFreqVSM"
        Me.cbFreqVSM.Size = New System.Drawing.Size(170, 21)
        '
        'SSCheck_actualiser
        '
        Me.SSCheck_actualiser.Location = New System.Drawing.Point(952, 146)
        Me.SSCheck_actualiser.Name = "SSCheck_actualiser"
        Me.SSCheck_actualiser.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck_actualiser.Text = "SSCheck_actualiser"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(952, 170)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(170, 17)
        Me.Label18.Text = "Label18"
        '
        'btAfficheListe
        '
        Me.btAfficheListe.Location = New System.Drawing.Point(952, 191)
        Me.btAfficheListe.Name = "btAfficheListe"
        Me.btAfficheListe.Size = New System.Drawing.Size(110, 25)
        Me.btAfficheListe.Text = "btAfficheListe"
        '
        'btPathologies
        '
        Me.btPathologies.Location = New System.Drawing.Point(952, 220)
        Me.btPathologies.Name = "btPathologies"
        Me.btPathologies.Size = New System.Drawing.Size(110, 25)
        Me.btPathologies.Text = "btPathologies"
        '
        'Liste
        '
        Me.Liste.Location = New System.Drawing.Point(952, 249)
        Me.Liste.Name = "Liste"
        Me.Liste.Size = New System.Drawing.Size(220, 150)
        '
        'cbProtocole
        '
        Me.cbProtocole.Location = New System.Drawing.Point(952, 403)
        Me.cbProtocole.Name = "cbProtocole"
        Me.cbProtocole.Size = New System.Drawing.Size(230, 20)
        Me.cbProtocole.Text = "cbProtocole"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(952, 427)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(170, 17)
        Me.Label19.Text = "Label19"
        '
        'CB_formaTEL
        '
        Me.CB_formaTEL.Location = New System.Drawing.Point(952, 448)
        Me.CB_formaTEL.Name = "CB_formaTEL"
        Me.CB_formaTEL.Size = New System.Drawing.Size(230, 20)
        Me.CB_formaTEL.Text = "CB_formaTEL"
        '
        'Option3I
        '
        Me.Option3I.Location = New System.Drawing.Point(952, 472)
        Me.Option3I.Name = "Option3I"
        Me.Option3I.Size = New System.Drawing.Size(210, 20)
        Me.Option3I.Text = "Option3I"
        '
        'CheckLieuNaissMaj
        '
        Me.CheckLieuNaissMaj.Location = New System.Drawing.Point(952, 496)
        Me.CheckLieuNaissMaj.Name = "CheckLieuNaissMaj"
        Me.CheckLieuNaissMaj.Size = New System.Drawing.Size(230, 20)
        Me.CheckLieuNaissMaj.Text = "CheckLieuNaissMaj"
        '
        'CheckLieuNaissNew
        '
        Me.CheckLieuNaissNew.Location = New System.Drawing.Point(1190, 8)
        Me.CheckLieuNaissNew.Name = "CheckLieuNaissNew"
        Me.CheckLieuNaissNew.Size = New System.Drawing.Size(230, 20)
        Me.CheckLieuNaissNew.Text = "CheckLieuNaissNew"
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
        '
        'formparamDossier
        '
        ' Wider than a screen: the window keeps a screen's width and scrolls to the rest.
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1260, 528)
        Me.Controls.Add(Me.SSTab3)
        Me.Controls.Add(Me.cbAffMajAutoVSM)
        Me.Controls.Add(Me.lblAffMajAutoVSM)
        Me.Controls.Add(Me.cbPatientsVSM)
        Me.Controls.Add(Me.lblPatientsVSM)
        Me.Controls.Add(Me.lblFreqVSM)
        Me.Controls.Add(Me.cbFreqVSM)
        Me.Controls.Add(Me.SSCheck_actualiser)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.btAfficheListe)
        Me.Controls.Add(Me.btPathologies)
        Me.Controls.Add(Me.Liste)
        Me.Controls.Add(Me.cbProtocole)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.CB_formaTEL)
        Me.Controls.Add(Me.Option3I)
        Me.Controls.Add(Me.CheckLieuNaissMaj)
        Me.Controls.Add(Me.CheckLieuNaissNew)
        Me.Name = "formparamDossier"
        ' The items of the lists loadini selects in (by index, as stored in the ini).
        ' Tab of the patient screen shown at its opening (Form2 restores tabs 0 to 3).
        Me.Combo_onglet.Items.AddRange(New Object() {"Antécédents", "Assuré", "Trait. Longue durée", "Données Physiologiques"})
        Me.Combo2.Items.AddRange(New Object() {"0"})
        ' The patient lists in normal or bold characters ([option] stylelist).
        Me.Combo9.Items.AddRange(New Object() {"Normal", "Gras"})
        ' What follows a record's save ([option] aftersave, modes 0 to 8 of savedel).
        Me.Combo3.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8"})
        ' Third column of the patient list, in the order of loadini's resources (347, 343, 348, 346, 345, 344).
        Me.Combo4.Items.AddRange(New Object() {FlashScreen.ChargerRessource(347), FlashScreen.ChargerRessource(343), FlashScreen.ChargerRessource(348), FlashScreen.ChargerRessource(346), FlashScreen.ChargerRessource(345), FlashScreen.ChargerRessource(344)})
        ' Characters typed before the patient list is searched ([option] nbrmovelist, from 1).
        Me.Combo18.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        ' Automatic VSM update: every 0 (never), 7, 30, 183 or 365 days; ALD patients or all; display.
        Me.cbFreqVSM.Items.AddRange(New Object() {"Jamais", "Toutes les semaines", "Tous les mois", "Tous les 6 mois", "Tous les ans"})
        Me.cbPatientsVSM.Items.AddRange(New Object() {"Patients en ALD", "Tous les patients"})
        Me.cbAffMajAutoVSM.Items.AddRange(New Object() {"0"})
        Me.TabPage1.ResumeLayout(False)
        Me.SSTab3.ResumeLayout(False)
        Me._SSTab3_TabPage5.ResumeLayout(False)
        Me._SSTab3_TabPage4.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me._SSTab3_TabPage3.ResumeLayout(False)
        Me._SSTab3_TabPage2.ResumeLayout(False)
        Me.SSFrame1.ResumeLayout(False)
        Me._Frame5_0.ResumeLayout(False)
        Me.SSPanel6.ResumeLayout(False)
        Me._SSTab3_TabPage1.ResumeLayout(False)
        Me.FrameFree.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me._SSTab3_TabPage0.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me.fraSample2.ResumeLayout(False)
        Me._picOptions_2.ResumeLayout(False)
        Me.fraSample3.ResumeLayout(False)
        Me._picOptions_3.ResumeLayout(False)
        Me.fraSample4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
