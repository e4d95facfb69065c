Partial Class Formparamfliens

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Check_ordo_BCB = New CheckBox()
        Me.Check_Ante_BCB = New CheckBox()
        Me.CheckBoitage = New CheckBox()
        Me.CheckPrixBCB = New CheckBox()
        Me.Combo1 = New ComboBox()
        Me.BTpathBCB = New Button()
        Me.TextPathBCB = New TextBox()
        Me.CheckActiverBCB = New CheckBox()
        Me._CheckAlertes_4 = New CheckBox()
        Me._CheckAlertes_3 = New CheckBox()
        Me._CheckAlertes_2 = New CheckBox()
        Me._CheckAlertes_1 = New CheckBox()
        Me._CheckAlertes_0 = New CheckBox()
        Me.SSPanelAlertesBCB = New Panel()
        Me.Label25 = New Label()
        Me.Label24 = New Label()
        Me.Image2 = New PictureBox()
        Me.FrameBCB = New GroupBox()
        Me.cmdApply = New Button()
        Me.cmdCancel = New Button()
        Me.cmdOK = New Button()
        Me.Command1 = New Button()
        Me.ref_compteur = New TextBox()
        Me.ref_sufixe = New TextBox()
        Me.Textsuf = New TextBox()
        Me.Textcptrecette = New TextBox()
        Me.Checkddeag = New CheckBox()
        Me.Comboacte2035 = New ComboBox()
        Me.Textcptmut = New TextBox()
        Me.Textcptamo = New TextBox()
        Me.Textrecette = New TextBox()
        Me.btparcourir2 = New Button()
        Me.btparcourir1 = New Button()
        Me.Textchemin = New TextBox()
        Me.Textbanque = New TextBox()
        Me.CheckActiver = New CheckBox()
        Me.btvaleurdef = New Button()
        Me.btvaleurdef7 = New Button()
        Me.Label23 = New Label()
        Me.Image5 = New PictureBox()
        Me.SSPanel4 = New Panel()
        Me.Label17 = New Label()
        Me.Label16 = New Label()
        Me.Label8 = New Label()
        Me.Label11 = New Label()
        Me.Label10 = New Label()
        Me.Label9 = New Label()
        Me.Label4 = New Label()
        Me.Label3 = New Label()
        Me.frameag2035 = New GroupBox()
        Me.fraSample4 = New GroupBox()
        Me._picOptions_3 = New Panel()
        Me.fraSample3 = New GroupBox()
        Me._picOptions_2 = New System.Windows.Forms.Panel()
        Me.fraSample2 = New System.Windows.Forms.GroupBox()
        Me._picOptions_1 = New System.Windows.Forms.Panel()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Text_AdUti = New System.Windows.Forms.TextBox()
        Me.btsupprimer = New System.Windows.Forms.Button()
        Me.Btpurger = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SSPanel1 = New System.Windows.Forms.Panel()
        Me.CheckActividal = New System.Windows.Forms.CheckBox()
        Me.Checkvidal1 = New System.Windows.Forms.CheckBox()
        Me.Combovidal = New System.Windows.Forms.ComboBox()
        Me.Optionmanuvidal = New System.Windows.Forms.RadioButton()
        Me.Optionautovidal = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Labelvidal1 = New System.Windows.Forms.Label()
        Me.panelintervidal = New System.Windows.Forms.Panel()
        Me.Checkcloseafter = New System.Windows.Forms.CheckBox()
        Me.Checkmemovidal = New System.Windows.Forms.CheckBox()
        Me.ComboCARvidal = New System.Windows.Forms.ComboBox()
        Me.Combotab = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SSPanel2 = New System.Windows.Forms.Panel()
        Me.Labelvidal2 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Labelvidal3 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.framevidal = New System.Windows.Forms.GroupBox()
        Me.Checkz1 = New System.Windows.Forms.CheckBox()
        Me.Drive_desti = New System.Windows.Forms.ComboBox()
        Me.Drive_desti2 = New System.Windows.Forms.ComboBox()
        Me.Check_save = New System.Windows.Forms.CheckBox()
        Me.text_exesave = New System.Windows.Forms.TextBox()
        Me.Text_def = New System.Windows.Forms.TextBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command_def = New System.Windows.Forms.Button()
        Me.Text_dest = New System.Windows.Forms.TextBox()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.framesave = New System.Windows.Forms.GroupBox()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Command_option = New System.Windows.Forms.Button()
        Me.Combo_Copies = New System.Windows.Forms.ComboBox()
        Me._OptionComp_1 = New System.Windows.Forms.RadioButton()
        Me._OptionComp_0 = New System.Windows.Forms.RadioButton()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Command_def1 = New System.Windows.Forms.Button()
        Me.Text_dest2 = New System.Windows.Forms.TextBox()
        Me.Command_def2 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Text_def2 = New System.Windows.Forms.TextBox()
        Me.Check_save2 = New System.Windows.Forms.CheckBox()
        Me.Text_def3 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.framesave2 = New System.Windows.Forms.GroupBox()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.Label()
        Me.StatusBar1 = New System.Windows.Forms.Label()
        Me.Alertes = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.text_exesave2 = New System.Windows.Forms.TextBox()
        Me.Checkdcispe = New System.Windows.Forms.CheckBox()
        Me.Panel_libelle = New System.Windows.Forms.Panel()
        Me.LBLPRODUITSEUL = New System.Windows.Forms.RadioButton()
        Me.LBLCOMMEVIDAL = New System.Windows.Forms.RadioButton()
        Me.LBLCOMMEBCB = New System.Windows.Forms.RadioButton()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label_drive2 = New System.Windows.Forms.TextBox()
        Me.Label_drive = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.CheckPrixBCB_U = New System.Windows.Forms.CheckBox()
        Me.ComboBox_temps_init = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.CheckBox_init = New System.Windows.Forms.CheckBox()
        Me.Check_epres_envoyer = New System.Windows.Forms.CheckBox()
        Me.Check_epres_traces = New System.Windows.Forms.CheckBox()
        Me.Check_epres_DMP = New System.Windows.Forms.CheckBox()
        Me.Check_eprescription = New System.Windows.Forms.CheckBox()
        Me.CheckSAM = New System.Windows.Forms.CheckBox()
        Me.LabelSam = New Label()
        Me.tbSAM = New TextBox()
        Me.CheckBoxCommentaire = New CheckBox()
        Me.CheckBoxMaxPrise = New CheckBox()
        Me.CheckBoxModePrise = New CheckBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckAlertes = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.OptionComp = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.SSPanelAlertesBCB.SuspendLayout()
        Me.FrameBCB.SuspendLayout()
        Me.SSPanel4.SuspendLayout()
        Me.frameag2035.SuspendLayout()
        Me.fraSample4.SuspendLayout()
        Me._picOptions_3.SuspendLayout()
        Me.fraSample3.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me.fraSample2.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me.SSPanel1.SuspendLayout()
        Me.panelintervidal.SuspendLayout()
        Me.SSPanel2.SuspendLayout()
        Me.framevidal.SuspendLayout()
        Me.framesave.SuspendLayout()
        Me.framesave2.SuspendLayout()
        Me.Panel_libelle.SuspendLayout()
        Me.SuspendLayout()
        '
        'Check_ordo_BCB
        '
        Me.Check_ordo_BCB.Location = New System.Drawing.Point(6, 4)
        Me.Check_ordo_BCB.Name = "Check_ordo_BCB"
        Me.Check_ordo_BCB.Size = New System.Drawing.Size(230, 20)
        Me.Check_ordo_BCB.Text = "Check_ordo_BCB"
        '
        'Check_Ante_BCB
        '
        Me.Check_Ante_BCB.Location = New System.Drawing.Point(6, 28)
        Me.Check_Ante_BCB.Name = "Check_Ante_BCB"
        Me.Check_Ante_BCB.Size = New System.Drawing.Size(230, 20)
        Me.Check_Ante_BCB.Text = "Check_Ante_BCB"
        '
        'CheckBoitage
        '
        Me.CheckBoitage.Location = New System.Drawing.Point(6, 52)
        Me.CheckBoitage.Name = "CheckBoitage"
        Me.CheckBoitage.Size = New System.Drawing.Size(230, 20)
        Me.CheckBoitage.Text = "CheckBoitage"
        '
        'CheckPrixBCB
        '
        Me.CheckPrixBCB.Location = New System.Drawing.Point(6, 76)
        Me.CheckPrixBCB.Name = "CheckPrixBCB"
        Me.CheckPrixBCB.Size = New System.Drawing.Size(230, 20)
        Me.CheckPrixBCB.Text = "CheckPrixBCB"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(6, 100)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(170, 21)
        '
        'BTpathBCB
        '
        Me.BTpathBCB.Location = New System.Drawing.Point(6, 125)
        Me.BTpathBCB.Name = "BTpathBCB"
        Me.BTpathBCB.Size = New System.Drawing.Size(110, 25)
        Me.BTpathBCB.Text = "BTpathBCB"
        '
        'TextPathBCB
        '
        Me.TextPathBCB.Location = New System.Drawing.Point(6, 154)
        Me.TextPathBCB.Name = "TextPathBCB"
        Me.TextPathBCB.Size = New System.Drawing.Size(170, 20)
        '
        'CheckActiverBCB
        '
        Me.CheckActiverBCB.Location = New System.Drawing.Point(6, 178)
        Me.CheckActiverBCB.Name = "CheckActiverBCB"
        Me.CheckActiverBCB.Size = New System.Drawing.Size(230, 20)
        Me.CheckActiverBCB.Text = "CheckActiverBCB"
        '
        '_CheckAlertes_4
        '
        Me._CheckAlertes_4.Location = New System.Drawing.Point(6, 202)
        Me._CheckAlertes_4.Name = "_CheckAlertes_4"
        Me._CheckAlertes_4.Size = New System.Drawing.Size(230, 20)
        Me._CheckAlertes_4.Text = "CheckAlertes_4"
        '
        '_CheckAlertes_3
        '
        Me._CheckAlertes_3.Location = New System.Drawing.Point(6, 226)
        Me._CheckAlertes_3.Name = "_CheckAlertes_3"
        Me._CheckAlertes_3.Size = New System.Drawing.Size(230, 20)
        Me._CheckAlertes_3.Text = "CheckAlertes_3"
        '
        '_CheckAlertes_2
        '
        Me._CheckAlertes_2.Location = New System.Drawing.Point(6, 250)
        Me._CheckAlertes_2.Name = "_CheckAlertes_2"
        Me._CheckAlertes_2.Size = New System.Drawing.Size(230, 20)
        Me._CheckAlertes_2.Text = "CheckAlertes_2"
        '
        '_CheckAlertes_1
        '
        Me._CheckAlertes_1.Location = New System.Drawing.Point(6, 274)
        Me._CheckAlertes_1.Name = "_CheckAlertes_1"
        Me._CheckAlertes_1.Size = New System.Drawing.Size(230, 20)
        Me._CheckAlertes_1.Text = "CheckAlertes_1"
        '
        '_CheckAlertes_0
        '
        Me._CheckAlertes_0.Location = New System.Drawing.Point(6, 298)
        Me._CheckAlertes_0.Name = "_CheckAlertes_0"
        Me._CheckAlertes_0.Size = New System.Drawing.Size(230, 20)
        Me._CheckAlertes_0.Text = "CheckAlertes_0"
        '
        'SSPanelAlertesBCB
        '
        Me.SSPanelAlertesBCB.Controls.Add(Me.Check_ordo_BCB)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Check_Ante_BCB)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckBoitage)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckPrixBCB)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Combo1)
        Me.SSPanelAlertesBCB.Controls.Add(Me.BTpathBCB)
        Me.SSPanelAlertesBCB.Controls.Add(Me.TextPathBCB)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckActiverBCB)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_4)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_3)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_2)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_1)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_0)
        Me.SSPanelAlertesBCB.Location = New System.Drawing.Point(8, 8)
        Me.SSPanelAlertesBCB.Name = "SSPanelAlertesBCB"
        Me.SSPanelAlertesBCB.Size = New System.Drawing.Size(244, 328)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(6, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(170, 17)
        Me.Label25.Text = "Label25"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(6, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(170, 17)
        Me.Label24.Text = "Label24"
        '
        'Image2
        '
        Me.Image2.Location = New System.Drawing.Point(6, 62)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(64, 48)
        '
        'FrameBCB
        '
        Me.FrameBCB.Controls.Add(Me.Label25)
        Me.FrameBCB.Controls.Add(Me.Label24)
        Me.FrameBCB.Controls.Add(Me.Image2)
        Me.FrameBCB.Location = New System.Drawing.Point(8, 340)
        Me.FrameBCB.Name = "FrameBCB"
        Me.FrameBCB.Size = New System.Drawing.Size(184, 120)
        Me.FrameBCB.Text = "FrameBCB"
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(6, 4)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(110, 25)
        Me.cmdApply.Text = "cmdApply"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(6, 33)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 25)
        Me.cmdCancel.Text = "cmdCancel"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(6, 62)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(110, 25)
        Me.cmdOK.Text = "cmdOK"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(6, 91)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(110, 25)
        Me.Command1.Text = "Command1"
        '
        'ref_compteur
        '
        Me.ref_compteur.Location = New System.Drawing.Point(6, 120)
        Me.ref_compteur.Name = "ref_compteur"
        Me.ref_compteur.Size = New System.Drawing.Size(170, 20)
        '
        'ref_sufixe
        '
        Me.ref_sufixe.Location = New System.Drawing.Point(6, 144)
        Me.ref_sufixe.Name = "ref_sufixe"
        Me.ref_sufixe.Size = New System.Drawing.Size(170, 20)
        '
        'Textsuf
        '
        Me.Textsuf.Location = New System.Drawing.Point(6, 168)
        Me.Textsuf.Name = "Textsuf"
        Me.Textsuf.Size = New System.Drawing.Size(170, 20)
        '
        'Textcptrecette
        '
        Me.Textcptrecette.Location = New System.Drawing.Point(6, 192)
        Me.Textcptrecette.Name = "Textcptrecette"
        Me.Textcptrecette.Size = New System.Drawing.Size(170, 20)
        '
        'Checkddeag
        '
        Me.Checkddeag.Location = New System.Drawing.Point(6, 216)
        Me.Checkddeag.Name = "Checkddeag"
        Me.Checkddeag.Size = New System.Drawing.Size(230, 20)
        Me.Checkddeag.Text = "Checkddeag"
        '
        'Comboacte2035
        '
        Me.Comboacte2035.Location = New System.Drawing.Point(6, 240)
        Me.Comboacte2035.Name = "Comboacte2035"
        Me.Comboacte2035.Size = New System.Drawing.Size(170, 21)
        '
        'Textcptmut
        '
        Me.Textcptmut.Location = New System.Drawing.Point(6, 265)
        Me.Textcptmut.Name = "Textcptmut"
        Me.Textcptmut.Size = New System.Drawing.Size(170, 20)
        '
        'Textcptamo
        '
        Me.Textcptamo.Location = New System.Drawing.Point(6, 289)
        Me.Textcptamo.Name = "Textcptamo"
        Me.Textcptamo.Size = New System.Drawing.Size(170, 20)
        '
        'Textrecette
        '
        Me.Textrecette.Location = New System.Drawing.Point(6, 313)
        Me.Textrecette.Name = "Textrecette"
        Me.Textrecette.Size = New System.Drawing.Size(170, 20)
        '
        'btparcourir2
        '
        Me.btparcourir2.Location = New System.Drawing.Point(6, 337)
        Me.btparcourir2.Name = "btparcourir2"
        Me.btparcourir2.Size = New System.Drawing.Size(110, 25)
        Me.btparcourir2.Text = "btparcourir2"
        '
        'btparcourir1
        '
        Me.btparcourir1.Location = New System.Drawing.Point(6, 366)
        Me.btparcourir1.Name = "btparcourir1"
        Me.btparcourir1.Size = New System.Drawing.Size(110, 25)
        Me.btparcourir1.Text = "btparcourir1"
        '
        'Textchemin
        '
        Me.Textchemin.Location = New System.Drawing.Point(6, 395)
        Me.Textchemin.Name = "Textchemin"
        Me.Textchemin.Size = New System.Drawing.Size(170, 20)
        '
        'Textbanque
        '
        Me.Textbanque.Location = New System.Drawing.Point(244, 4)
        Me.Textbanque.Name = "Textbanque"
        Me.Textbanque.Size = New System.Drawing.Size(170, 20)
        '
        'CheckActiver
        '
        Me.CheckActiver.Location = New System.Drawing.Point(244, 28)
        Me.CheckActiver.Name = "CheckActiver"
        Me.CheckActiver.Size = New System.Drawing.Size(230, 20)
        Me.CheckActiver.Text = "CheckActiver"
        '
        'btvaleurdef
        '
        Me.btvaleurdef.Location = New System.Drawing.Point(244, 52)
        Me.btvaleurdef.Name = "btvaleurdef"
        Me.btvaleurdef.Size = New System.Drawing.Size(110, 25)
        Me.btvaleurdef.Text = "btvaleurdef"
        '
        'btvaleurdef7
        '
        Me.btvaleurdef7.Location = New System.Drawing.Point(244, 81)
        Me.btvaleurdef7.Name = "btvaleurdef7"
        Me.btvaleurdef7.Size = New System.Drawing.Size(110, 25)
        Me.btvaleurdef7.Text = "btvaleurdef7"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(244, 110)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(170, 17)
        Me.Label23.Text = "Label23"
        '
        'Image5
        '
        Me.Image5.Location = New System.Drawing.Point(244, 131)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(64, 48)
        '
        'SSPanel4
        '
        Me.SSPanel4.Controls.Add(Me.cmdApply)
        Me.SSPanel4.Controls.Add(Me.cmdCancel)
        Me.SSPanel4.Controls.Add(Me.cmdOK)
        Me.SSPanel4.Controls.Add(Me.Command1)
        Me.SSPanel4.Controls.Add(Me.ref_compteur)
        Me.SSPanel4.Controls.Add(Me.ref_sufixe)
        Me.SSPanel4.Controls.Add(Me.Textsuf)
        Me.SSPanel4.Controls.Add(Me.Textcptrecette)
        Me.SSPanel4.Controls.Add(Me.Checkddeag)
        Me.SSPanel4.Controls.Add(Me.Comboacte2035)
        Me.SSPanel4.Controls.Add(Me.Textcptmut)
        Me.SSPanel4.Controls.Add(Me.Textcptamo)
        Me.SSPanel4.Controls.Add(Me.Textrecette)
        Me.SSPanel4.Controls.Add(Me.btparcourir2)
        Me.SSPanel4.Controls.Add(Me.btparcourir1)
        Me.SSPanel4.Controls.Add(Me.Textchemin)
        Me.SSPanel4.Controls.Add(Me.Textbanque)
        Me.SSPanel4.Controls.Add(Me.CheckActiver)
        Me.SSPanel4.Controls.Add(Me.btvaleurdef)
        Me.SSPanel4.Controls.Add(Me.btvaleurdef7)
        Me.SSPanel4.Controls.Add(Me.Label23)
        Me.SSPanel4.Controls.Add(Me.Image5)
        Me.SSPanel4.Location = New System.Drawing.Point(260, 8)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(482, 425)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 17)
        Me.Label17.Text = "Label17"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(170, 17)
        Me.Label16.Text = "Label16"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 17)
        Me.Label8.Text = "Label8"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 17)
        Me.Label11.Text = "Label11"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 17)
        Me.Label10.Text = "Label10"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 17)
        Me.Label9.Text = "Label9"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 17)
        Me.Label4.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 17)
        Me.Label3.Text = "Label3"
        '
        'frameag2035
        '
        Me.frameag2035.Controls.Add(Me.Label17)
        Me.frameag2035.Controls.Add(Me.Label16)
        Me.frameag2035.Controls.Add(Me.Label8)
        Me.frameag2035.Controls.Add(Me.Label11)
        Me.frameag2035.Controls.Add(Me.Label10)
        Me.frameag2035.Controls.Add(Me.Label9)
        Me.frameag2035.Controls.Add(Me.Label4)
        Me.frameag2035.Controls.Add(Me.Label3)
        Me.frameag2035.Location = New System.Drawing.Point(750, 8)
        Me.frameag2035.Name = "frameag2035"
        Me.frameag2035.Size = New System.Drawing.Size(184, 194)
        Me.frameag2035.Text = "frameag2035"
        '
        'fraSample4
        '
        Me.fraSample4.Location = New System.Drawing.Point(750, 206)
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Size = New System.Drawing.Size(200, 60)
        Me.fraSample4.Text = "fraSample4"
        '
        '_picOptions_3
        '
        Me._picOptions_3.Location = New System.Drawing.Point(750, 270)
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.Size = New System.Drawing.Size(200, 60)
        '
        'fraSample3
        '
        Me.fraSample3.Location = New System.Drawing.Point(750, 334)
        Me.fraSample3.Name = "fraSample3"
        Me.fraSample3.Size = New System.Drawing.Size(200, 60)
        Me.fraSample3.Text = "fraSample3"
        '
        '_picOptions_2
        '
        Me._picOptions_2.Location = New System.Drawing.Point(750, 398)
        Me._picOptions_2.Name = "_picOptions_2"
        Me._picOptions_2.Size = New System.Drawing.Size(200, 60)
        '
        'fraSample2
        '
        Me.fraSample2.Location = New System.Drawing.Point(750, 462)
        Me.fraSample2.Name = "fraSample2"
        Me.fraSample2.Size = New System.Drawing.Size(200, 60)
        Me.fraSample2.Text = "fraSample2"
        '
        '_picOptions_1
        '
        Me._picOptions_1.Location = New System.Drawing.Point(958, 8)
        Me._picOptions_1.Name = "_picOptions_1"
        Me._picOptions_1.Size = New System.Drawing.Size(200, 60)
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(6, 4)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(110, 25)
        Me.Command4.Text = "Command4"
        '
        'Text_AdUti
        '
        Me.Text_AdUti.Location = New System.Drawing.Point(6, 33)
        Me.Text_AdUti.Name = "Text_AdUti"
        Me.Text_AdUti.Size = New System.Drawing.Size(170, 20)
        '
        'btsupprimer
        '
        Me.btsupprimer.Location = New System.Drawing.Point(6, 57)
        Me.btsupprimer.Name = "btsupprimer"
        Me.btsupprimer.Size = New System.Drawing.Size(110, 25)
        Me.btsupprimer.Text = "btsupprimer"
        '
        'Btpurger
        '
        Me.Btpurger.Location = New System.Drawing.Point(6, 86)
        Me.Btpurger.Name = "Btpurger"
        Me.Btpurger.Size = New System.Drawing.Size(110, 25)
        Me.Btpurger.Text = "Btpurger"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 115)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(170, 17)
        Me.Label18.Text = "Label18"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 136)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(170, 17)
        Me.Label15.Text = "Label15"
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(6, 157)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(230, 20)
        Me.Check3.Text = "Check3"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(6, 181)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(230, 20)
        Me.Check2.Text = "Check2"
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(6, 205)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(230, 20)
        Me.Check1.Text = "Check1"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 229)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 17)
        Me.Label14.Text = "Label14"
        '
        'SSPanel1
        '
        Me.SSPanel1.Controls.Add(Me.Command4)
        Me.SSPanel1.Controls.Add(Me.Text_AdUti)
        Me.SSPanel1.Controls.Add(Me.btsupprimer)
        Me.SSPanel1.Controls.Add(Me.Btpurger)
        Me.SSPanel1.Controls.Add(Me.Label18)
        Me.SSPanel1.Controls.Add(Me.Label15)
        Me.SSPanel1.Controls.Add(Me.Check3)
        Me.SSPanel1.Controls.Add(Me.Check2)
        Me.SSPanel1.Controls.Add(Me.Check1)
        Me.SSPanel1.Controls.Add(Me.Label14)
        Me.SSPanel1.Location = New System.Drawing.Point(958, 72)
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Size = New System.Drawing.Size(244, 256)
        '
        'CheckActividal
        '
        Me.CheckActividal.Location = New System.Drawing.Point(6, 4)
        Me.CheckActividal.Name = "CheckActividal"
        Me.CheckActividal.Size = New System.Drawing.Size(230, 20)
        Me.CheckActividal.Text = "CheckActividal"
        '
        'Checkvidal1
        '
        Me.Checkvidal1.Location = New System.Drawing.Point(6, 28)
        Me.Checkvidal1.Name = "Checkvidal1"
        Me.Checkvidal1.Size = New System.Drawing.Size(230, 20)
        Me.Checkvidal1.Text = "Checkvidal1"
        '
        'Combovidal
        '
        Me.Combovidal.Location = New System.Drawing.Point(6, 52)
        Me.Combovidal.Name = "Combovidal"
        Me.Combovidal.Size = New System.Drawing.Size(170, 21)
        '
        'Optionmanuvidal
        '
        Me.Optionmanuvidal.Location = New System.Drawing.Point(6, 77)
        Me.Optionmanuvidal.Name = "Optionmanuvidal"
        Me.Optionmanuvidal.Size = New System.Drawing.Size(210, 20)
        Me.Optionmanuvidal.Text = "Optionmanuvidal"
        '
        'Optionautovidal
        '
        Me.Optionautovidal.Location = New System.Drawing.Point(6, 101)
        Me.Optionautovidal.Name = "Optionautovidal"
        Me.Optionautovidal.Size = New System.Drawing.Size(210, 20)
        Me.Optionautovidal.Text = "Optionautovidal"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 17)
        Me.Label5.Text = "Label5"
        '
        'Labelvidal1
        '
        Me.Labelvidal1.Location = New System.Drawing.Point(6, 146)
        Me.Labelvidal1.Name = "Labelvidal1"
        Me.Labelvidal1.Size = New System.Drawing.Size(170, 17)
        Me.Labelvidal1.Text = "Labelvidal1"
        '
        'panelintervidal
        '
        Me.panelintervidal.Controls.Add(Me.CheckActividal)
        Me.panelintervidal.Controls.Add(Me.Checkvidal1)
        Me.panelintervidal.Controls.Add(Me.Combovidal)
        Me.panelintervidal.Controls.Add(Me.Optionmanuvidal)
        Me.panelintervidal.Controls.Add(Me.Optionautovidal)
        Me.panelintervidal.Controls.Add(Me.Label5)
        Me.panelintervidal.Controls.Add(Me.Labelvidal1)
        Me.panelintervidal.Location = New System.Drawing.Point(958, 332)
        Me.panelintervidal.Name = "panelintervidal"
        Me.panelintervidal.Size = New System.Drawing.Size(244, 173)
        '
        'Checkcloseafter
        '
        Me.Checkcloseafter.Location = New System.Drawing.Point(6, 4)
        Me.Checkcloseafter.Name = "Checkcloseafter"
        Me.Checkcloseafter.Size = New System.Drawing.Size(230, 20)
        Me.Checkcloseafter.Text = "Checkcloseafter"
        '
        'Checkmemovidal
        '
        Me.Checkmemovidal.Location = New System.Drawing.Point(6, 28)
        Me.Checkmemovidal.Name = "Checkmemovidal"
        Me.Checkmemovidal.Size = New System.Drawing.Size(230, 20)
        Me.Checkmemovidal.Text = "Checkmemovidal"
        '
        'ComboCARvidal
        '
        Me.ComboCARvidal.Location = New System.Drawing.Point(6, 52)
        Me.ComboCARvidal.Name = "ComboCARvidal"
        Me.ComboCARvidal.Size = New System.Drawing.Size(170, 21)
        '
        'Combotab
        '
        Me.Combotab.Location = New System.Drawing.Point(6, 77)
        Me.Combotab.Name = "Combotab"
        Me.Combotab.Size = New System.Drawing.Size(170, 21)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 17)
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 17)
        Me.Label2.Text = "Label2"
        '
        'SSPanel2
        '
        Me.SSPanel2.Controls.Add(Me.Checkcloseafter)
        Me.SSPanel2.Controls.Add(Me.Checkmemovidal)
        Me.SSPanel2.Controls.Add(Me.ComboCARvidal)
        Me.SSPanel2.Controls.Add(Me.Combotab)
        Me.SSPanel2.Controls.Add(Me.Label1)
        Me.SSPanel2.Controls.Add(Me.Label2)
        Me.SSPanel2.Location = New System.Drawing.Point(1210, 8)
        Me.SSPanel2.Name = "SSPanel2"
        Me.SSPanel2.Size = New System.Drawing.Size(244, 150)
        '
        'Labelvidal2
        '
        Me.Labelvidal2.Location = New System.Drawing.Point(6, 20)
        Me.Labelvidal2.Name = "Labelvidal2"
        Me.Labelvidal2.Size = New System.Drawing.Size(170, 17)
        Me.Labelvidal2.Text = "Labelvidal2"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(6, 41)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(170, 17)
        Me.Label26.Text = "Label26"
        '
        'Labelvidal3
        '
        Me.Labelvidal3.Location = New System.Drawing.Point(6, 62)
        Me.Labelvidal3.Name = "Labelvidal3"
        Me.Labelvidal3.Size = New System.Drawing.Size(170, 17)
        Me.Labelvidal3.Text = "Labelvidal3"
        '
        'Image1
        '
        Me.Image1.Location = New System.Drawing.Point(6, 83)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(64, 48)
        '
        'framevidal
        '
        Me.framevidal.Controls.Add(Me.Labelvidal2)
        Me.framevidal.Controls.Add(Me.Label26)
        Me.framevidal.Controls.Add(Me.Labelvidal3)
        Me.framevidal.Controls.Add(Me.Image1)
        Me.framevidal.Location = New System.Drawing.Point(1210, 162)
        Me.framevidal.Name = "framevidal"
        Me.framevidal.Size = New System.Drawing.Size(184, 141)
        Me.framevidal.Text = "framevidal"
        '
        'Checkz1
        '
        Me.Checkz1.Location = New System.Drawing.Point(6, 20)
        Me.Checkz1.Name = "Checkz1"
        Me.Checkz1.Size = New System.Drawing.Size(230, 20)
        Me.Checkz1.Text = "Checkz1"
        '
        'Drive_desti
        '
        Me.Drive_desti.Location = New System.Drawing.Point(6, 44)
        Me.Drive_desti.Name = "Drive_desti"
        Me.Drive_desti.Size = New System.Drawing.Size(170, 21)
        '
        'Drive_desti2
        '
        Me.Drive_desti2.Location = New System.Drawing.Point(6, 69)
        Me.Drive_desti2.Name = "Drive_desti2"
        Me.Drive_desti2.Size = New System.Drawing.Size(170, 21)
        '
        'Check_save
        '
        Me.Check_save.Location = New System.Drawing.Point(6, 94)
        Me.Check_save.Name = "Check_save"
        Me.Check_save.Size = New System.Drawing.Size(230, 20)
        Me.Check_save.Text = "Check_save"
        '
        'text_exesave
        '
        Me.text_exesave.Location = New System.Drawing.Point(6, 118)
        Me.text_exesave.Name = "text_exesave"
        Me.text_exesave.Size = New System.Drawing.Size(170, 20)
        '
        'Text_def
        '
        Me.Text_def.Location = New System.Drawing.Point(6, 142)
        Me.Text_def.Name = "Text_def"
        Me.Text_def.Size = New System.Drawing.Size(170, 20)
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(6, 166)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(110, 25)
        Me.Command3.Text = "Command3"
        '
        'Command_def
        '
        Me.Command_def.Location = New System.Drawing.Point(6, 195)
        Me.Command_def.Name = "Command_def"
        Me.Command_def.Size = New System.Drawing.Size(110, 25)
        Me.Command_def.Text = "Command_def"
        '
        'Text_dest
        '
        Me.Text_dest.Location = New System.Drawing.Point(6, 224)
        Me.Text_dest.Name = "Text_dest"
        Me.Text_dest.Size = New System.Drawing.Size(170, 20)
        '
        'Image3
        '
        Me.Image3.Location = New System.Drawing.Point(6, 248)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(64, 48)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 300)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 17)
        Me.Label13.Text = "Label13"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 321)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 17)
        Me.Label12.Text = "Label12"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 342)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 17)
        Me.Label7.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 363)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 17)
        Me.Label6.Text = "Label6"
        '
        'framesave
        '
        Me.framesave.Controls.Add(Me.Checkz1)
        Me.framesave.Controls.Add(Me.Drive_desti)
        Me.framesave.Controls.Add(Me.Drive_desti2)
        Me.framesave.Controls.Add(Me.Check_save)
        Me.framesave.Controls.Add(Me.text_exesave)
        Me.framesave.Controls.Add(Me.Text_def)
        Me.framesave.Controls.Add(Me.Command3)
        Me.framesave.Controls.Add(Me.Command_def)
        Me.framesave.Controls.Add(Me.Text_dest)
        Me.framesave.Controls.Add(Me.Image3)
        Me.framesave.Controls.Add(Me.Label13)
        Me.framesave.Controls.Add(Me.Label12)
        Me.framesave.Controls.Add(Me.Label7)
        Me.framesave.Controls.Add(Me.Label6)
        Me.framesave.Location = New System.Drawing.Point(1462, 8)
        Me.framesave.Name = "framesave"
        Me.framesave.Size = New System.Drawing.Size(244, 390)
        Me.framesave.Text = "framesave"
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(6, 20)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(110, 25)
        Me.Command5.Text = "Command5"
        '
        'Command_option
        '
        Me.Command_option.Location = New System.Drawing.Point(6, 49)
        Me.Command_option.Name = "Command_option"
        Me.Command_option.Size = New System.Drawing.Size(110, 25)
        Me.Command_option.Text = "Command_option"
        '
        'Combo_Copies
        '
        Me.Combo_Copies.Location = New System.Drawing.Point(6, 78)
        Me.Combo_Copies.Name = "Combo_Copies"
        Me.Combo_Copies.Size = New System.Drawing.Size(170, 21)
        '
        '_OptionComp_1
        '
        Me._OptionComp_1.Location = New System.Drawing.Point(6, 103)
        Me._OptionComp_1.Name = "_OptionComp_1"
        Me._OptionComp_1.Size = New System.Drawing.Size(210, 20)
        Me._OptionComp_1.Text = "OptionComp_1"
        '
        '_OptionComp_0
        '
        Me._OptionComp_0.Location = New System.Drawing.Point(6, 127)
        Me._OptionComp_0.Name = "_OptionComp_0"
        Me._OptionComp_0.Size = New System.Drawing.Size(210, 20)
        Me._OptionComp_0.Text = "OptionComp_0"
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(6, 151)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(230, 20)
        Me.Check4.Text = "Check4"
        '
        'Command_def1
        '
        Me.Command_def1.Location = New System.Drawing.Point(6, 175)
        Me.Command_def1.Name = "Command_def1"
        Me.Command_def1.Size = New System.Drawing.Size(110, 25)
        Me.Command_def1.Text = "Command_def1"
        '
        'Text_dest2
        '
        Me.Text_dest2.Location = New System.Drawing.Point(6, 204)
        Me.Text_dest2.Name = "Text_dest2"
        Me.Text_dest2.Size = New System.Drawing.Size(170, 20)
        '
        'Command_def2
        '
        Me.Command_def2.Location = New System.Drawing.Point(6, 228)
        Me.Command_def2.Name = "Command_def2"
        Me.Command_def2.Size = New System.Drawing.Size(110, 25)
        Me.Command_def2.Text = "Command_def2"
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(6, 257)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(110, 25)
        Me.Command2.Text = "Command2"
        '
        'Text_def2
        '
        Me.Text_def2.Location = New System.Drawing.Point(6, 286)
        Me.Text_def2.Name = "Text_def2"
        Me.Text_def2.Size = New System.Drawing.Size(170, 20)
        '
        'Check_save2
        '
        Me.Check_save2.Location = New System.Drawing.Point(6, 310)
        Me.Check_save2.Name = "Check_save2"
        Me.Check_save2.Size = New System.Drawing.Size(230, 20)
        Me.Check_save2.Text = "Check_save2"
        '
        'Text_def3
        '
        Me.Text_def3.Location = New System.Drawing.Point(6, 334)
        Me.Text_def3.Name = "Text_def3"
        Me.Text_def3.Size = New System.Drawing.Size(170, 20)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(6, 358)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(170, 17)
        Me.Label28.Text = "Label28"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(6, 379)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(170, 17)
        Me.Label27.Text = "Label27"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(6, 400)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(170, 17)
        Me.Label22.Text = "Label22"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(244, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(170, 17)
        Me.Label21.Text = "Label21"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(244, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(170, 17)
        Me.Label20.Text = "Label20"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(244, 62)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(170, 17)
        Me.Label19.Text = "Label19"
        '
        'Image4
        '
        Me.Image4.Location = New System.Drawing.Point(244, 83)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(64, 48)
        '
        'framesave2
        '
        Me.framesave2.Controls.Add(Me.Command5)
        Me.framesave2.Controls.Add(Me.Command_option)
        Me.framesave2.Controls.Add(Me.Combo_Copies)
        Me.framesave2.Controls.Add(Me._OptionComp_1)
        Me.framesave2.Controls.Add(Me._OptionComp_0)
        Me.framesave2.Controls.Add(Me.Check4)
        Me.framesave2.Controls.Add(Me.Command_def1)
        Me.framesave2.Controls.Add(Me.Text_dest2)
        Me.framesave2.Controls.Add(Me.Command_def2)
        Me.framesave2.Controls.Add(Me.Command2)
        Me.framesave2.Controls.Add(Me.Text_def2)
        Me.framesave2.Controls.Add(Me.Check_save2)
        Me.framesave2.Controls.Add(Me.Text_def3)
        Me.framesave2.Controls.Add(Me.Label28)
        Me.framesave2.Controls.Add(Me.Label27)
        Me.framesave2.Controls.Add(Me.Label22)
        Me.framesave2.Controls.Add(Me.Label21)
        Me.framesave2.Controls.Add(Me.Label20)
        Me.framesave2.Controls.Add(Me.Label19)
        Me.framesave2.Controls.Add(Me.Image4)
        Me.framesave2.Location = New System.Drawing.Point(1714, 8)
        Me.framesave2.Name = "framesave2"
        Me.framesave2.Size = New System.Drawing.Size(422, 427)
        Me.framesave2.Text = "framesave2"
        '
        '_StatusBar1_Panel1
        '
        Me._StatusBar1_Panel1.Location = New System.Drawing.Point(6, 4)
        Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(170, 17)
        Me._StatusBar1_Panel1.Text = "StatusBar1_Panel1"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(6, 25)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(170, 17)
        Me.StatusBar1.Text = "StatusBar1"
        '
        'Alertes
        '
        Me.Alertes.Location = New System.Drawing.Point(6, 46)
        Me.Alertes.Name = "Alertes"
        Me.Alertes.Size = New System.Drawing.Size(170, 17)
        Me.Alertes.Text = "Alertes"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(6, 67)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(170, 17)
        Me.Label29.Text = "Label29"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(6, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(170, 17)
        Me.Label31.Text = "Label31"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(6, 109)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(170, 17)
        Me.Label30.Text = "Label30"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(6, 130)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(170, 17)
        Me.Label32.Text = "Label32"
        '
        'text_exesave2
        '
        Me.text_exesave2.Location = New System.Drawing.Point(6, 151)
        Me.text_exesave2.Name = "text_exesave2"
        Me.text_exesave2.Size = New System.Drawing.Size(170, 20)
        '
        'Checkdcispe
        '
        Me.Checkdcispe.Location = New System.Drawing.Point(6, 175)
        Me.Checkdcispe.Name = "Checkdcispe"
        Me.Checkdcispe.Size = New System.Drawing.Size(230, 20)
        Me.Checkdcispe.Text = "Checkdcispe"
        '
        'Panel_libelle
        '
        Me.Panel_libelle.Controls.Add(Me._StatusBar1_Panel1)
        Me.Panel_libelle.Controls.Add(Me.StatusBar1)
        Me.Panel_libelle.Controls.Add(Me.Alertes)
        Me.Panel_libelle.Controls.Add(Me.Label29)
        Me.Panel_libelle.Controls.Add(Me.Label31)
        Me.Panel_libelle.Controls.Add(Me.Label30)
        Me.Panel_libelle.Controls.Add(Me.Label32)
        Me.Panel_libelle.Controls.Add(Me.text_exesave2)
        Me.Panel_libelle.Controls.Add(Me.Checkdcispe)
        Me.Panel_libelle.Location = New System.Drawing.Point(2144, 8)
        Me.Panel_libelle.Name = "Panel_libelle"
        Me.Panel_libelle.Size = New System.Drawing.Size(244, 205)
        '
        'LBLPRODUITSEUL
        '
        Me.LBLPRODUITSEUL.Location = New System.Drawing.Point(2144, 217)
        Me.LBLPRODUITSEUL.Name = "LBLPRODUITSEUL"
        Me.LBLPRODUITSEUL.Size = New System.Drawing.Size(210, 20)
        Me.LBLPRODUITSEUL.Text = "LBLPRODUITSEUL"
        '
        'LBLCOMMEVIDAL
        '
        Me.LBLCOMMEVIDAL.Location = New System.Drawing.Point(2144, 241)
        Me.LBLCOMMEVIDAL.Name = "LBLCOMMEVIDAL"
        Me.LBLCOMMEVIDAL.Size = New System.Drawing.Size(210, 20)
        Me.LBLCOMMEVIDAL.Text = "LBLCOMMEVIDAL"
        '
        'LBLCOMMEBCB
        '
        Me.LBLCOMMEBCB.Location = New System.Drawing.Point(2144, 265)
        Me.LBLCOMMEBCB.Name = "LBLCOMMEBCB"
        Me.LBLCOMMEBCB.Size = New System.Drawing.Size(210, 20)
        Me.LBLCOMMEBCB.Text = "LBLCOMMEBCB"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(2144, 289)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(170, 17)
        Me.Label33.Text = "Label33"
        '
        'Label_drive2
        '
        Me.Label_drive2.Location = New System.Drawing.Point(2144, 310)
        Me.Label_drive2.Name = "Label_drive2"
        Me.Label_drive2.Size = New System.Drawing.Size(170, 20)
        '
        'Label_drive
        '
        Me.Label_drive.Location = New System.Drawing.Point(2144, 334)
        Me.Label_drive.Name = "Label_drive"
        Me.Label_drive.Size = New System.Drawing.Size(170, 20)
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(2144, 358)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(170, 17)
        Me.Label34.Text = "Label34"
        '
        'CheckPrixBCB_U
        '
        Me.CheckPrixBCB_U.Location = New System.Drawing.Point(2144, 379)
        Me.CheckPrixBCB_U.Name = "CheckPrixBCB_U"
        Me.CheckPrixBCB_U.Size = New System.Drawing.Size(230, 20)
        Me.CheckPrixBCB_U.Text = "CheckPrixBCB_U"
        '
        'ComboBox_temps_init
        '
        Me.ComboBox_temps_init.Location = New System.Drawing.Point(2144, 403)
        Me.ComboBox_temps_init.Name = "ComboBox_temps_init"
        Me.ComboBox_temps_init.Size = New System.Drawing.Size(170, 21)
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(2144, 428)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(170, 17)
        Me.Label35.Text = "Label35"
        '
        'CheckBox_init
        '
        Me.CheckBox_init.Location = New System.Drawing.Point(2144, 449)
        Me.CheckBox_init.Name = "CheckBox_init"
        Me.CheckBox_init.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox_init.Text = "CheckBox_init"
        '
        'Check_epres_envoyer
        '
        Me.Check_epres_envoyer.Location = New System.Drawing.Point(2144, 473)
        Me.Check_epres_envoyer.Name = "Check_epres_envoyer"
        Me.Check_epres_envoyer.Size = New System.Drawing.Size(230, 20)
        Me.Check_epres_envoyer.Text = "Check_epres_envoyer"
        '
        'Check_epres_traces
        '
        Me.Check_epres_traces.Location = New System.Drawing.Point(2144, 497)
        Me.Check_epres_traces.Name = "Check_epres_traces"
        Me.Check_epres_traces.Size = New System.Drawing.Size(230, 20)
        Me.Check_epres_traces.Text = "Check_epres_traces"
        '
        'Check_epres_DMP
        '
        Me.Check_epres_DMP.Location = New System.Drawing.Point(2396, 8)
        Me.Check_epres_DMP.Name = "Check_epres_DMP"
        Me.Check_epres_DMP.Size = New System.Drawing.Size(230, 20)
        Me.Check_epres_DMP.Text = "Check_epres_DMP"
        '
        'Check_eprescription
        '
        Me.Check_eprescription.Location = New System.Drawing.Point(2396, 32)
        Me.Check_eprescription.Name = "Check_eprescription"
        Me.Check_eprescription.Size = New System.Drawing.Size(230, 20)
        Me.Check_eprescription.Text = "Check_eprescription"
        '
        'CheckSAM
        '
        Me.CheckSAM.Location = New System.Drawing.Point(2396, 56)
        Me.CheckSAM.Name = "CheckSAM"
        Me.CheckSAM.Size = New System.Drawing.Size(230, 20)
        Me.CheckSAM.Text = "CheckSAM"
        '
        'LabelSam
        '
        Me.LabelSam.Location = New System.Drawing.Point(2396, 80)
        Me.LabelSam.Name = "LabelSam"
        Me.LabelSam.Size = New System.Drawing.Size(170, 17)
        Me.LabelSam.Text = "LabelSam"
        '
        'tbSAM
        '
        Me.tbSAM.Location = New System.Drawing.Point(2396, 101)
        Me.tbSAM.Name = "tbSAM"
        Me.tbSAM.Size = New System.Drawing.Size(170, 20)
        '
        'CheckBoxCommentaire
        '
        Me.CheckBoxCommentaire.Location = New System.Drawing.Point(2396, 125)
        Me.CheckBoxCommentaire.Name = "CheckBoxCommentaire"
        Me.CheckBoxCommentaire.Size = New System.Drawing.Size(230, 20)
        Me.CheckBoxCommentaire.Text = "CheckBoxCommentaire"
        '
        'CheckBoxMaxPrise
        '
        Me.CheckBoxMaxPrise.Location = New System.Drawing.Point(2396, 149)
        Me.CheckBoxMaxPrise.Name = "CheckBoxMaxPrise"
        Me.CheckBoxMaxPrise.Size = New System.Drawing.Size(230, 20)
        Me.CheckBoxMaxPrise.Text = "CheckBoxMaxPrise"
        '
        'CheckBoxModePrise
        '
        Me.CheckBoxModePrise.Location = New System.Drawing.Point(2396, 173)
        Me.CheckBoxModePrise.Name = "CheckBoxModePrise"
        Me.CheckBoxModePrise.Size = New System.Drawing.Size(230, 20)
        Me.CheckBoxModePrise.Text = "CheckBoxModePrise"
        Me.CheckAlertes.SetIndex(Me._CheckAlertes_0, CType(0, Short))
        Me.CheckAlertes.SetIndex(Me._CheckAlertes_1, CType(1, Short))
        Me.CheckAlertes.SetIndex(Me._CheckAlertes_2, CType(2, Short))
        Me.CheckAlertes.SetIndex(Me._CheckAlertes_3, CType(3, Short))
        Me.CheckAlertes.SetIndex(Me._CheckAlertes_4, CType(4, Short))
        Me.OptionComp.SetIndex(Me._OptionComp_0, CType(0, Short))
        Me.OptionComp.SetIndex(Me._OptionComp_1, CType(1, Short))
        Me.picOptions.SetIndex(Me._picOptions_1, CType(1, Short))
        Me.picOptions.SetIndex(Me._picOptions_2, CType(2, Short))
        Me.picOptions.SetIndex(Me._picOptions_3, CType(3, Short))
        '
        'Formparamfliens
        '
        ' Wider than a screen: the window keeps a screen's width and scrolls to the rest.
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1260, 534)
        Me.Controls.Add(Me.SSPanelAlertesBCB)
        Me.Controls.Add(Me.FrameBCB)
        Me.Controls.Add(Me.SSPanel4)
        Me.Controls.Add(Me.frameag2035)
        Me.Controls.Add(Me.fraSample4)
        Me.Controls.Add(Me._picOptions_3)
        Me.Controls.Add(Me.fraSample3)
        Me.Controls.Add(Me._picOptions_2)
        Me.Controls.Add(Me.fraSample2)
        Me.Controls.Add(Me._picOptions_1)
        Me.Controls.Add(Me.SSPanel1)
        Me.Controls.Add(Me.panelintervidal)
        Me.Controls.Add(Me.SSPanel2)
        Me.Controls.Add(Me.framevidal)
        Me.Controls.Add(Me.framesave)
        Me.Controls.Add(Me.framesave2)
        Me.Controls.Add(Me.Panel_libelle)
        Me.Controls.Add(Me.LBLPRODUITSEUL)
        Me.Controls.Add(Me.LBLCOMMEVIDAL)
        Me.Controls.Add(Me.LBLCOMMEBCB)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label_drive2)
        Me.Controls.Add(Me.Label_drive)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.CheckPrixBCB_U)
        Me.Controls.Add(Me.ComboBox_temps_init)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.CheckBox_init)
        Me.Controls.Add(Me.Check_epres_envoyer)
        Me.Controls.Add(Me.Check_epres_traces)
        Me.Controls.Add(Me.Check_epres_DMP)
        Me.Controls.Add(Me.Check_eprescription)
        Me.Controls.Add(Me.CheckSAM)
        Me.Controls.Add(Me.LabelSam)
        Me.Controls.Add(Me.tbSAM)
        Me.Controls.Add(Me.CheckBoxCommentaire)
        Me.Controls.Add(Me.CheckBoxMaxPrise)
        Me.Controls.Add(Me.CheckBoxModePrise)
        Me.Name = "Formparamfliens"
        Me.Panel_libelle.ResumeLayout(False)
        Me.framesave2.ResumeLayout(False)
        Me.framesave.ResumeLayout(False)
        Me.framevidal.ResumeLayout(False)
        Me.SSPanel2.ResumeLayout(False)
        Me.panelintervidal.ResumeLayout(False)
        Me.SSPanel1.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me.fraSample2.ResumeLayout(False)
        Me._picOptions_2.ResumeLayout(False)
        Me.fraSample3.ResumeLayout(False)
        Me._picOptions_3.ResumeLayout(False)
        Me.fraSample4.ResumeLayout(False)
        Me.frameag2035.ResumeLayout(False)
        Me.SSPanel4.ResumeLayout(False)
        Me.FrameBCB.ResumeLayout(False)
        Me.SSPanelAlertesBCB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
